' Lays out one parameter-table DataGridView on the device controller dialog, picked by which Ready
' routine is called. Each routine hides the grids it lists, shows its own grid and clears its old
' cell values. It then sets the grid's position, size and column and row counts, using the mark
' type fields and Mode_PGCHIT as they stand at call time. Some layouts also resize the dialog and
' move FrameMSHosei, FrameInterval and the OK and Cancel buttons. Column 0 holds band labels,
' column 1 holds parameter names and row 0 holds axis titles; Language picks literal Japanese text
' or resource strings, and row 0 and columns 0–1 end read-only.
Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

#End Region 

    ''' <summary>
    ''' Builds FGridMS with 18 rows and 3 to 10 columns depending on d_MarkType; rows 1–5, 6–9 and
    ''' 10–17 form three colored bands, and columns 2 onward hold one axis each.
    ''' </summary>
    Private Sub ReadyFGridMS()

        ' i walks rows and j columns in the clearing loop, but later loops swap these roles, so
        ' check which index is the column (always the first) in each FGridMS(x, y) call.
        Dim i, j As Short

        ' Hides the grids listed here and shows FGridMS; the other Ready routines follow the same
        ' pattern with their own grid made visible.
        With FGridMINI
            .Visible = False
        End With
        With FGridCSG
            .Visible = False
        End With
        With FGrid102
            .Visible = False
        End With
        With FGrid2XX
            .Visible = False
        End With
        With FGridMS
            .Visible = True
        End With
        With FGridOMEC
            .Visible = False
        End With
        With FGridECC
            .Visible = False
        End With
        With FGridRMC
            .Visible = False
        End With
        With FGridFC
            .Visible = False
        End With

        ' Values are cleared while the grid still has the counts from any earlier layout; cells
        ' kept through the ColumnCount and RowCount changes below keep these empty values, and
        ' cells added later start with no value.
        With FGridMS
            'GRID 初期化
            For i = 0 To FGridMS.RowCount - 1
                For j = 0 To FGridMS.ColumnCount - 1
                    FGridMS(j, i).Value = ""
                Next j
            Next i

            ' Every layout starts from this base position and a 379 x 345 grid, and the cases
            ' below widen from it; for example Case Else gives 379 + 310 = 689.
            .Location = New System.Drawing.Point(3, 3)
            .Size = New System.Drawing.Size(379, 345)

            ' d_MarkType selects the column count: 12, 33 and 75 give 5; 13, 31 and 34 give 3; 14,
            ' 32, 60 and 78 give 4; 73 is handled after this Select; any other value gives 6.
            Select Case d_MarkType
                Case 12, 33, 75 '歯車速度6
                    .ColumnCount = 5
                    '2軸分増やす
                    .Size = New System.Drawing.Size(.Size.Width + 180, .Size.Height)
                    '右に2軸分
                    Me.Size = New System.Drawing.Size(Me.Size.Width + 180, Me.Size.Height)
                    ' Here the grid gains 180 pixels but the buttons move only 150, and the dialog
                    ' width is added to its current width, so the result depends on the form's
                    ' size when this runs.
                    OKButton.Location = New System.Drawing.Point(OKButton.Location.X + 150, OKButton.Location.Y)
                    CancelButton_Renamed.Location = New System.Drawing.Point(CancelButton_Renamed.Location.X + 150, CancelButton_Renamed.Location.Y)
                Case 13, 31, 34 '歯車速度8
                    .ColumnCount = 3
                Case 14, 32, 60, 78 ' ''代表速度なし、固有パラメータなし (9軸以上存在)
                    .ColumnCount = 4
                    ''固有パラメータない場合 マーク固有パラメータ、操作用パラメータ、計測用パラメータのｸﾞﾘｯﾄﾞ間を詰める
                    If d_MarkType = 60 Then
                        .Size = New System.Drawing.Size(.Size.Width + 210, 345)
                        Me.Size = New System.Drawing.Size(Me.Size.Width + 210, 530)
                        ' FrameInterval must be moved before the OK button reads its X, so OK
                        ' lands at x = 385 and Cancel 90 to its right at 475, both 7 pixels below
                        ' FrameGraphic's top.
                        FrameMSHosei.Location = New System.Drawing.Point(385, FrameIOMode.Location.Y)
                        FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                        OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                        CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
                    End If
                    ''op1~8,com1~3
                Case 73 ''8軸
                ' Reached by any value not listed above; 73 has an empty case so it skips this
                ' branch and is laid out by the If block below.
                Case Else
                    .ColumnCount = 6     ''mark1~10 固有パラメータ、operation1~8、computation1~3
                    .Size = New System.Drawing.Size(.Size.Width + 310, 345)
                    Me.Size = New System.Drawing.Size(Me.Size.Width + 310, 530)
                    FrameMSHosei.Location = New System.Drawing.Point(385, FrameIOMode.Location.Y)
                    FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                    OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                    CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
            End Select
            ' For 73 the grid is still 379 wide because its case did nothing, so Mode_PGCHIT =
            ' True gives 379 + 310 = 689, otherwise an absolute 1210; in both the dialog width is
            ' set to the grid width plus 20 rather than added to.
            If d_MarkType = 73 Then ''8軸
                If Mode_PGCHIT = True Then
                    .ColumnCount = 6     ''mark1~10 固有パラメータ、operation1~8、computation1~3
                    .Size = New System.Drawing.Size(.Size.Width + 310, 345)
                    Me.Size = New System.Drawing.Size(FGridMS.Size.Width + 20, 530)
                Else
                    ' Ten columns hold eight axes in columns 2 to 9: 50 + 110 + 8 x 130 = 1200,
                    ' which fits the 1210-pixel grid.
                    .ColumnCount = 10     ''mark1~10 固有パラメータ、operation1~8、computation1~3
                    .Size = New System.Drawing.Size(1210, 345)
                    Me.Size = New System.Drawing.Size(FGridMS.Size.Width + 20, 530)
                End If
                FrameMSHosei.Location = New System.Drawing.Point(385, FrameIOMode.Location.Y)
                FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
            End If

            ' Eighteen rows: row 0 for titles, rows 1–16 for named parameters, and row 17 inside
            ' the last color band with no name.
            .RowCount = 18

            'Column Width設定
            .Columns(0).Width = 50
            .Columns(1).Width = 110 'パラメータ名称 90 > 110 追加
            ' Axis columns are 130 pixels each; with 6 columns the total is 50 + 110 + 4 x 130 =
            ' 680, inside the 689-pixel grid.
            For j = 2 To FGridMS.ColumnCount - 1
                .Columns(j).Width = 130
            Next j

            'row高さ指定
            For i = 0 To FGridMS.RowCount - 1
                .Rows(i).Height = 20
            Next
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            ' Both branches fill the same cells, the first with literal Japanese text and the
            ' second with resource strings, so a new label has to be added to both.
            If Language = True Then
                ' タイトルセット ポイント名設定
                'タイトルセット ポイント名設定
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                ' Column 0 of rows 1–5 is replaced by new BorderBottomNone cells before the band
                ' label is written, since a replaced cell loses the old value; each label sits in
                ' a middle row of its band (3, 7, 13).
                For j = 1 To 5
                    FGridMS(0, j) = New BorderBottomNone
                Next j
                .Item(0, 3).Value = "固有"
                For j = 6 To 9
                    FGridMS(0, j) = New BorderBottomNone
                Next j
                .Item(0, 7).Value = "操作用"
                For j = 10 To 16
                    FGridMS(0, j) = New BorderBottomNone
                Next j
                .Item(0, 13).Value = "計測用"
            Else
                ' タイトルセット ポイント名設定
                'タイトルセット ポイント名設定
                .Item(0, 0).Value = My.Resources.str539
                For j = 1 To 5
                    FGridMS(0, j) = New BorderBottomNone
                Next j
                .Item(0, 3).Value = My.Resources.str540
                For j = 6 To 9
                    FGridMS(0, j) = New BorderBottomNone
                Next j
                .Item(0, 7).Value = My.Resources.str541
                For j = 10 To 16
                    FGridMS(0, j) = New BorderBottomNone
                Next j
                .Item(0, 13).Value = My.Resources.str542
            End If

            ' The first index is the column here, so columns 0 and 1 are colored: rows 1–5
            ' KOYUU_COL, 6–9 SOUSA_COL, and 10 through the last row KEISOKU_COL.
            For i = 0 To 1 'オペマニ 5 > 1
                For j = 1 To 5
                    FGridMS(i, j).Style.BackColor = KOYUU_COL
                Next j
                For j = 6 To 9
                    FGridMS(i, j).Style.BackColor = SOUSA_COL
                Next j
                For j = 10 To FGridMS.RowCount - 1
                    FGridMS(i, j).Style.BackColor = KEISOKU_COL
                Next j
            Next i

            'タイトルセット ポイント名設定
            If Language = True Then
                For j = 2 To FGridMS.ColumnCount - 1
                    ' In VB & binds looser than subtraction, so j - 1 is computed first: column 2
                    ' reads 第1軸 and column 9 reads 第8軸.
                    FGridMS(j, 0).Value = "第" & j - 1 & "軸"
                Next j
                'オペマニ 行名称追加
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "制御方法"
                .Item(1, 4).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 5).Value = "単位"
                .Item(1, 6).Value = "駆動速度1(SFR)"
                .Item(1, 7).Value = "駆動速度2(SFR)"
                .Item(1, 8).Value = "駆動速度3(SFR)"
                .Item(1, 9).Value = "駆動速度4(SFR)"
                .Item(1, 10).Value = "最小速度"
                .Item(1, 11).Value = "最大速度"
                .Item(1, 12).Value = "加速時間"
                .Item(1, 13).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 14).Value = "移動距離"
                .Item(1, 15).Value = "順番"
                .Item(1, 16).Value = "移動後の復帰"
            Else
                For j = 2 To FGridMS.ColumnCount - 1
                    ' Same axis numbering as the Japanese branch, with the number appended to the
                    ' str560 text.
                    FGridMS(j, 0).Value = My.Resources.str560 & j - 1
                Next j
                'オペマニ 行名称追加
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str563
                .Item(1, 4).Value = My.Resources.str546
                .Item(1, 5).Value = My.Resources.str547
                .Item(1, 6).Value = My.Resources.str549
                .Item(1, 7).Value = My.Resources.str550
                .Item(1, 8).Value = My.Resources.str551
                .Item(1, 9).Value = My.Resources.str552
                .Item(1, 10).Value = My.Resources.str553
                .Item(1, 11).Value = My.Resources.str554
                .Item(1, 12).Value = My.Resources.str555
                .Item(1, 13).Value = My.Resources.str556
                .Item(1, 14).Value = My.Resources.str557
                .Item(1, 15).Value = My.Resources.str558
                .Item(1, 16).Value = My.Resources.str559
            End If

            ' Set after all labels are written; only the axis cells in rows 1 and below stay
            ' editable.
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' Builds FGridOMEC with 15 rows and 4 or 6 columns; rows 1–4, 5–8 and 9–13 are the three
    ''' bands, labeled in rows 2, 6 and 11.
    ''' </summary>
    Private Sub ReadyFGridOMEC()

        Dim i, j As Short

        With FGridMINI
            .Visible = False
        End With
        With FGridCSG
            .Visible = False
        End With
        With FGrid102
            .Visible = False
        End With
        With FGrid2XX
            .Visible = False
        End With
        With FGridMS
            .Visible = False
        End With
        With FGridOMEC
            .Visible = True
        End With
        With FGridECC
            .Visible = False
        End With
        With FGridRMC
            .Visible = False
        End With
        With FGridFC
            .Visible = False
        End With

        With FGridOMEC
            'GRID 初期化
            For i = 0 To FGridOMEC.RowCount - 1
                For j = 0 To FGridOMEC.ColumnCount - 1
                    FGridOMEC(j, i).Value = ""
                Next j
            Next i

            .Location = New System.Drawing.Point(3, 3)
            .Size = New System.Drawing.Size(379, 345)
            ' Tests MarkType, not d_MarkType as ReadyFGridMS does; 50 and 51 keep the 379 x 345
            ' grid with two axis columns, and any other value widens it.
            If MarkType = 50 Or MarkType = 51 Then
                .ColumnCount = 4
            Else
                .ColumnCount = 6     ''mark1~10 固有パラメータ、operation1~8、computation1~3
                ' The grid becomes 589 x 330 and the dialog grows by 210 from its current width to
                ' 530 high; frames and buttons then move as in ReadyFGridMS, FrameInterval first
                ' so OK can take its X.
                .Size = New System.Drawing.Size(.Size.Width + 210, 330)
                Me.Size = New System.Drawing.Size(Me.Size.Width + 210, 530)
                FrameMSHosei.Location = New System.Drawing.Point(385, FrameIOMode.Location.Y)
                FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
            End If
            ' Fifteen rows: row 0 for titles, rows 1–13 for named parameters, and row 14 outside
            ' every color band, because the band loops below end at a fixed row 13.
            .RowCount = 15
            'Column Width設定
            .Columns(0).Width = 50
            .Columns(1).Width = 110 'パラメータ名称 90 > 110 追加
            ' With 100-pixel axis columns the total is 50 + 110 + 4 x 100 = 560 for six columns,
            ' inside 589, and 360 for four, inside 379.
            For j = 2 To FGridOMEC.ColumnCount - 1
                .Columns(j).Width = 100
            Next j

            'row高さ指定
            For i = 0 To FGridOMEC.RowCount - 1
                .Rows(i).Height = 20
            Next
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            If Language = True Then
                ' タイトルセット ポイント名設定
                'タイトルセット ポイント名設定
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                For j = 1 To 4
                    FGridOMEC(0, j) = New BorderBottomNone
                Next j
                .Item(0, 2).Value = "固有"
                For j = 5 To 8
                    FGridOMEC(0, j) = New BorderBottomNone
                Next j
                .Item(0, 6).Value = "操作用"
                For j = 9 To 13
                    FGridOMEC(0, j) = New BorderBottomNone
                Next j
                .Item(0, 11).Value = "計測用"
            Else
                ' タイトルセット ポイント名設定
                'タイトルセット ポイント名設定
                .Item(0, 0).Value = My.Resources.str539
                For j = 1 To 4
                    FGridOMEC(0, j) = New BorderBottomNone
                Next j
                .Item(0, 2).Value = My.Resources.str540
                For j = 5 To 8
                    FGridOMEC(0, j) = New BorderBottomNone
                Next j
                .Item(0, 6).Value = My.Resources.str541
                For j = 9 To 13
                    FGridOMEC(0, j) = New BorderBottomNone
                Next j
                .Item(0, 11).Value = My.Resources.str542
            End If

            ' Columns 0 and 1 get the band colors; unlike ReadyFGridMS, the last band ends at a
            ' fixed row 13 instead of the grid's last row.
            For i = 0 To 1 'オペマニ 5 > 1
                For j = 1 To 4
                    FGridOMEC(i, j).Style.BackColor = KOYUU_COL
                Next j
                For j = 5 To 8
                    FGridOMEC(i, j).Style.BackColor = SOUSA_COL
                Next j
                For j = 9 To 13
                    FGridOMEC(i, j).Style.BackColor = KEISOKU_COL
                Next j
            Next i

            'タイトルセット ポイント名設定
            If Language = True Then
                For j = 2 To FGridOMEC.ColumnCount - 1
                    FGridOMEC(j, 0).Value = "第" & j - 1 & "軸"
                Next j
                'オペマニ 行名称追加
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 4).Value = "単位"
                .Item(1, 5).Value = "駆動速度1"
                .Item(1, 6).Value = "駆動速度2"
                .Item(1, 7).Value = "駆動速度3"
                .Item(1, 8).Value = "駆動速度4"
                .Item(1, 9).Value = "速度"
                .Item(1, 10).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 11).Value = "移動距離"
                .Item(1, 12).Value = "順番"
                .Item(1, 13).Value = "移動後の復帰"
            Else
                For j = 2 To FGridOMEC.ColumnCount - 1
                    FGridOMEC(j, 0).Value = My.Resources.str560 & j - 1
                Next j
                'オペマニ 行名称追加
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str546
                .Item(1, 4).Value = My.Resources.str547
                .Item(1, 5).Value = My.Resources.str549
                .Item(1, 6).Value = My.Resources.str550
                .Item(1, 7).Value = My.Resources.str551
                .Item(1, 8).Value = My.Resources.str552
                ' Row 9's name is a literal English word rather than a resource string, unlike
                ' every other name in this branch.
                .Item(1, 9).Value = "Speed"
                .Item(1, 10).Value = My.Resources.str556
                .Item(1, 11).Value = My.Resources.str557
                .Item(1, 12).Value = My.Resources.str558
                .Item(1, 13).Value = My.Resources.str559
            End If

            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With
    End Sub
    ''' <summary>
    ''' Builds FGridPKA with a fixed 4 columns (two axes) and 10 rows in two bands, rows 1–4 and
    ''' 5–9, and leaves the dialog size, frames and buttons where they are.
    ''' </summary>
    Private Sub ReadyFGridPKA()
        Dim i, j As Short

        With FGridMINI
            .Visible = False
        End With
        With FGridCSG
            .Visible = False
        End With
        With FGrid102
            .Visible = False
        End With
        With FGrid2XX
            .Visible = False
        End With
        With FGridMS
            .Visible = False
        End With
        With FGridOMEC
            .Visible = False
        End With
        With FGridPKA
            .Visible = True
        End With
        With FGridECC
            .Visible = False
        End With
        With FGridRMC
            .Visible = False
        End With
        With FGridFC
            .Visible = False
        End With
        With FGridPKA
            'GRID 初期化
            For i = 0 To FGridPKA.RowCount - 1
                For j = 0 To FGridPKA.ColumnCount - 1
                    FGridPKA(j, i).Value = ""
                Next j
            Next i

            .Location = New System.Drawing.Point(3, 3)
            .Size = New System.Drawing.Size(379, 345)

            .ColumnCount = 4     ''mark1~10 固有パラメータ、operation1~8、computation1~3

            .RowCount = 10

            'Column Width設定
            .Columns(0).Width = 50
            .Columns(1).Width = 110 'パラメータ名称 90 > 110 追加
            ' Column widths total 50 + 110 + 2 x 100 = 360, inside the 379-pixel grid.
            For j = 2 To FGridPKA.ColumnCount - 1
                .Columns(j).Width = 100
            Next j

            'row高さ指定
            For i = 0 To FGridPKA.RowCount - 1
                .Rows(i).Height = 20
            Next
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            If Language = True Then
                ' タイトルセット ポイント名設定
                'タイトルセット ポイント名設定
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                ' Band labels sit in row 2 for rows 1–4 and row 6 for rows 5–8; there is no
                ' SOUSA_COL band, so the second label takes the last-band text used by the other
                ' grids.
                For j = 1 To 4
                    FGridPKA(0, j) = New BorderBottomNone
                Next j
                .Item(0, 2).Value = "固有"
                For j = 5 To 8
                    FGridPKA(0, j) = New BorderBottomNone
                Next j
                .Item(0, 6).Value = "計測用"
            Else
                ' タイトルセット ポイント名設定
                'タイトルセット ポイント名設定
                .Item(0, 0).Value = My.Resources.str539
                For j = 1 To 4
                    FGridPKA(0, j) = New BorderBottomNone
                Next j
                .Item(0, 2).Value = My.Resources.str540
                For j = 5 To 8
                    FGridPKA(0, j) = New BorderBottomNone
                Next j
                .Item(0, 6).Value = My.Resources.str542
            End If

            For i = 0 To 1 'オペマニ 5 > 1
                For j = 1 To 4
                    FGridPKA(i, j).Style.BackColor = KOYUU_COL
                Next j
                ' The KEISOKU_COL band runs to RowCount - 1, so row 9 is colored although no
                ' parameter name is written there.
                For j = 5 To FGridPKA.RowCount - 1
                    FGridPKA(i, j).Style.BackColor = KEISOKU_COL
                Next j
            Next i

            'タイトルセット ポイント名設定
            If Language = True Then
                ' Two axis columns give the titles 第1軸 and 第2軸, or str560 followed by 1 and 2.
                For j = 2 To FGridPKA.ColumnCount - 1
                    FGridPKA(j, 0).Value = "第" & j - 1 & "軸"
                Next j
                'オペマニ 行名称追加
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 4).Value = "単位"
                .Item(1, 5).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 6).Value = "移動距離"
                .Item(1, 7).Value = "順番"
                .Item(1, 8).Value = "移動後の復帰"
            Else
                For j = 2 To FGridPKA.ColumnCount - 1
                    FGridPKA(j, 0).Value = My.Resources.str560 & j - 1
                Next j
                'オペマニ 行名称追加
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str546
                .Item(1, 4).Value = My.Resources.str547
                .Item(1, 5).Value = My.Resources.str556
                .Item(1, 6).Value = My.Resources.str557
                .Item(1, 7).Value = My.Resources.str558
                .Item(1, 8).Value = My.Resources.str559
            End If

            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With
    End Sub
End Class
