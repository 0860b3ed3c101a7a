' Prepares the parameter grids for the ECC, RMC and FC controller types and fills the mini-type
' grid from the per-axis setting arrays. Each Ready routine hides the other controller grids and
' sizes one DataGridView. It groups that grid's parameter rows in column 0 under three colored
' bands and writes the captions either as Japanese literals or from resources, depending on
' Language. DispFGrid picks a fill routine from d_GridType. DispFGridMINI writes the values, then
' calls RedAtNotUse to color and lock unused axes and SetNotUseProperty to set read-only per cell;
' that order matters because the second routine reads the colors the first one sets.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.ComponentModel

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
#End Region

    '---コントローラのタイプ

    Private Sub ReadyFGridECC()
        ' Of the ten controller grids assigned here, only FGridECC is left visible.
        FGridMINI.Visible = False
        FGridCSG.Visible = False
        FGrid102.Visible = False
        FGrid2XX.Visible = False
        FGridMS.Visible = False
        FGridOMEC.Visible = False
        FGridPKA.Visible = False
        FGridRMC.Visible = False
        FGridECC.Visible = True    'サイズの調整･グリッド表示のため
        FGridFC.Visible = False

        '---内容のクリア
        With FGridECC
            ' The clearing pass uses the dimensions the grid had before this call, because it runs
            ' ahead of the resize below; a grid with no rows or columns yet simply skips it.
            Dim i As Short
            Dim j As Short
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next j
            Next i

            '---グリッドの高さ･幅･COLUMN数･ROW数の設定
            .Location = New Point(3, 3)      'コントロール内の位置
            .Size = New Size(379, 290)       'サイズ
            ' Five columns: column 0 holds the group labels, column 1 the parameter captions, and
            ' columns 2 to 4 axes 1 to 3.
            .ColumnCount = 5                 'COLUMN数
            ' The grid width is added to the 379 set just above, so the grid always ends 559 wide.
            ' The form width and the button positions are offset from their current values
            ' instead, so each call adds another 180 to the form and moves OK and Cancel another
            ' 150 to the right.
            .Size = New Size(.Size.Width + 180, .Size.Height)
            Me.Size = New Size(Me.Size.Width + 180, Me.Size.Height)
            OKButton.Location = New Point(OKButton.Location.X + 150, OKButton.Location.Y)
            CancelButton_Renamed.Location = New Point(CancelButton_Renamed.Location.X + 150, CancelButton_Renamed.Location.Y)
            ' Row 0 carries the axis headers, and rows 1 to 13 each get a parameter caption
            ' further down.
            .RowCount = 15                   'ROW数

            '---幅･高さの設定
            .Columns(0).Width = 50            '幅(この幅を合わせてROW:0の広さ取る)
            .Columns(1).Width = 110           '幅
            ' The three axis columns are 130 each, so the columns total 50 + 110 + 3 × 130 = 550,
            ' inside the 559-wide grid.
            For i = 2 To .ColumnCount - 1
                .Columns(i).Width = 130        '幅
            Next i
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20          '高さ
            Next i

            '---その他設定
            .RowHeadersVisible = False       'ROW行のﾍｯﾀﾞｰ部の表示をしない
            .ColumnHeadersVisible = False    'COLUMN列のﾍｯﾀﾞｰ部の表示をしない
            .AllowUserToAddRows = False      'ｴﾝﾄﾞﾕｰｻﾞｰのROW追加を禁止
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            ' Column 0 works as a merged group label. Each band's cells are replaced with
            ' BorderBottomNone cells, and the caption goes on a middle row: rows 1 to 3 are
            ' labelled at row 2, rows 4 to 7 at row 5, and rows 8 to 13 at row 10. Each caption is
            ' written after its band's loop, because assigning a new cell object replaces the cell
            ' that would otherwise have held it.
            If Language Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                For i = 1 To 3
                    Me.FGridECC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 2).Value = "固有"
                For i = 4 To 7
                    Me.FGridECC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 5).Value = "操作用"
                For i = 8 To 13
                    Me.FGridECC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 10).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 3
                    Me.FGridECC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 2).Value = My.Resources.str540
                For i = 4 To 7
                    Me.FGridECC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 5).Value = My.Resources.str541
                For i = 8 To 13
                    Me.FGridECC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 10).Value = My.Resources.str542
            End If

            '---色分け
            For i = 0 To 1
                For j = 1 To 3
                    .Item(i, j).Style.BackColor = KOYUU_COL    'RGB(255, 200, 200)
                Next j
                For j = 4 To 7
                    .Item(i, j).Style.BackColor = SOUSA_COL    'RGB(200, 255, 200)
                Next j
                For j = 8 To .RowCount - 1
                    .Item(i, j).Style.BackColor = KEISOKU_COL  'RGB(200, 200, 255)
                Next j
            Next i

            ' Row 0 headers are built from the column index, so columns 2, 3 and 4 show axis
            ' numbers 1, 2 and 3 (i - 1). Column 1 then receives one caption per parameter row.
            If Language Then
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = "第" & (i - 1) & "軸"
                Next i
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "Actorﾀｲﾌﾟ"
                .Item(1, 4).Value = "速度1(Hz)"
                .Item(1, 5).Value = "速度2(Hz)"
                .Item(1, 6).Value = "速度3(Hz)"
                .Item(1, 7).Value = "速度4(Hz)"
                .Item(1, 8).Value = "速度(Hz)"
                .Item(1, 9).Value = "電圧(V)"
                .Item(1, 10).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 11).Value = "移動距離"
                .Item(1, 12).Value = "順番"
                .Item(1, 13).Value = "移動後の復帰"
            Else
                ' Same layout as the Japanese branch, with resource text where the code uses it
                ' and literal English captions for the speed and voltage rows.
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = My.Resources.str560 & (i - 1)
                Next i
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = "Actor type"
                .Item(1, 4).Value = "Speed1(Hz)"
                .Item(1, 5).Value = "Speed2(Hz)"
                .Item(1, 6).Value = "Speed3(Hz)"
                .Item(1, 7).Value = "Speed4(Hz)"
                .Item(1, 8).Value = "Speed(Hz)"
                .Item(1, 9).Value = "Volt(V)"
                .Item(1, 10).Value = My.Resources.str556
                .Item(1, 11).Value = My.Resources.str557
                .Item(1, 12).Value = My.Resources.str558
                .Item(1, 13).Value = My.Resources.str559
            End If
            ' The header row and both caption columns are locked, while the axis cells in columns
            ' 2 onward stay editable at this point.
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' Follows the same steps as ReadyFGridECC, but with two axis columns, 13 rows and a fixed
    ''' 379×345 grid, and it leaves the form size and the OK and Cancel positions unchanged.
    ''' </summary>
    Private Sub ReadyFGridRMC()
        FGridMINI.Visible = False
        FGridCSG.Visible = False
        FGrid102.Visible = False
        FGrid2XX.Visible = False
        FGridMS.Visible = False
        FGridOMEC.Visible = False
        FGridPKA.Visible = False
        FGridECC.Visible = False
        FGridRMC.Visible = True    'サイズの調整･グリッド表示のため
        FGridFC.Visible = False

        '---内容のクリア
        With FGridRMC
            Dim i As Short
            Dim j As Short
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next j
            Next i

            '---グリッドの高さ･幅･COLUMN数･ROW数の設定
            .Location = New Point(3, 3)      'コントロール内の位置
            .Size = New Size(379, 345)       'サイズ
            ' Four columns: the group label column, the caption column, and axes 1 and 2 in
            ' columns 2 and 3.
            .ColumnCount = 4                 'COLUMN数
            .RowCount = 13                   'ROW数

            '---幅･高さの設定
            .Columns(0).Width = 50            '幅(この幅を合わせてROW:0の広さ取る)
            .Columns(1).Width = 110           '幅
            ' The column widths total 50 + 110 + 2 × 100 = 360, which fits the 379-wide grid.
            For i = 2 To .ColumnCount - 1
                .Columns(i).Width = 100        '幅
            Next i
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20          '高さ
            Next i

            '---その他設定
            .RowHeadersVisible = False       'ROW行のﾍｯﾀﾞｰ部の表示をしない
            .ColumnHeadersVisible = False    'COLUMN列のﾍｯﾀﾞｰ部の表示をしない
            .AllowUserToAddRows = False      'ｴﾝﾄﾞﾕｰｻﾞｰのROW追加を禁止
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            ' The bands here are rows 1 to 2 labelled at row 1, rows 3 to 6 at row 4, and rows 7
            ' to 11 at row 9. Each label is again written after the cells of its band are
            ' replaced.
            If Language Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                For i = 1 To 2
                    Me.FGridRMC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 1).Value = "固有"
                For i = 3 To 6
                    Me.FGridRMC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 4).Value = "操作用"
                For i = 7 To 11
                    Me.FGridRMC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 9).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 2
                    Me.FGridRMC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 1).Value = My.Resources.str540
                For i = 3 To 6
                    Me.FGridRMC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 4).Value = My.Resources.str541
                For i = 7 To 11
                    Me.FGridRMC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 9).Value = My.Resources.str542
            End If


            '---色分け
            For i = 0 To 1
                For j = 1 To 2
                    .Item(i, j).Style.BackColor = KOYUU_COL    'RGB(255, 200, 200)
                Next j
                For j = 3 To 6
                    .Item(i, j).Style.BackColor = SOUSA_COL    'RGB(200, 255, 200)
                Next j
                ' The third band runs to RowCount - 1, so rows 7 to 12 get the measurement color.
                For j = 7 To .RowCount - 1
                    .Item(i, j).Style.BackColor = KEISOKU_COL  'RGB(200, 200, 255)
                Next j
            Next i

            ' Captions fill rows 0 to 11 of column 1, and the axis headers come out as axis 1 and
            ' axis 2.
            If Language Then
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = "第" & (i - 1) & "軸"
                Next i
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "速度1"
                .Item(1, 4).Value = "速度2"
                .Item(1, 5).Value = "速度3"
                .Item(1, 6).Value = "速度4"
                .Item(1, 7).Value = "速度"
                .Item(1, 8).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 9).Value = "移動距離"
                .Item(1, 10).Value = "順番"
                .Item(1, 11).Value = "移動後の復帰"
            Else
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = My.Resources.str560 & (i - 1)
                Next i
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = "Speed1"
                .Item(1, 4).Value = "Speed2"
                .Item(1, 5).Value = "Speed3"
                .Item(1, 6).Value = "Speed4"
                .Item(1, 7).Value = "Speed"
                .Item(1, 8).Value = My.Resources.str556
                .Item(1, 9).Value = My.Resources.str557
                .Item(1, 10).Value = My.Resources.str558
                .Item(1, 11).Value = My.Resources.str559
            End If
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' Unlike the ECC and RMC routines, this one does not clear old cell values, and it sets
    ''' RowCount before ColumnCount.
    ''' </summary>
    Private Sub ReadyFGridFC()
        ' Both FGridMS and FGridFC end up visible here, and FGridPKA's visibility is not assigned
        ' by this routine.
        FGridMINI.Visible = False
        FGridCSG.Visible = False
        FGrid102.Visible = False
        FGrid2XX.Visible = False
        FGridMS.Visible = True    'FCのみサイズの調整･グリッド表示のため
        FGridOMEC.Visible = False
        FGridECC.Visible = False
        FGridRMC.Visible = False
        FGridFC.Visible = True    'FCのみサイズの調整･グリッド表示のため

        With FGridFC
            Dim i As Short
            Dim j As Short

            '---グリッドの高さ･幅･COLUMN数･ROW数の設定
            .Location = New Point(3, 3)      'コントロール内の位置
            .RowCount = 18                   'ROW数
            .ColumnCount = 4                 'COLUMN数
            ' The grid width grows by 185 from its current value while its height is fixed at 345.
            ' The form likewise grows 185 wider from its current width and is set to 550 tall, so
            ' repeated calls keep widening both.
            .Size = New Size(.Size.Width + 185, 345)       'サイズ
            Me.Size = New Size(Me.Size.Width + 185, 550)
            ' FrameInterval has to be moved first, because OK takes its X from FrameInterval.
            ' Cancel is then placed 90 to the right of OK, and both sit 7 below the top of
            ' FrameGraphic.
            FrameInterval.Location = New Point(385, FrameAnsMode.Location.Y)
            OKButton.Location = New Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
            CancelButton_Renamed.Location = New Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)

            '---幅･高さの設定
            .Columns(0).Width = 50            '幅(この幅を合わせてROW:0の広さ取る)
            .Columns(1).Width = 110           '幅
            ' The two axis columns are 100 each, giving 50 + 110 + 200 = 360 in total.
            For i = 2 To .ColumnCount - 1
                .Columns(i).Width = 100        '幅
            Next i
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20          '高さ
            Next i

            '---その他設定
            .RowHeadersVisible = False       'ROW行のﾍｯﾀﾞｰ部の表示をしない
            .ColumnHeadersVisible = False    'COLUMN列のﾍｯﾀﾞｰ部の表示をしない
            .AllowUserToAddRows = False      'ｴﾝﾄﾞﾕｰｻﾞｰのROW追加を禁止
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            ' The bands are rows 1 to 5 labelled at row 3, rows 6 to 9 at row 7, and rows 10 to 16
            ' at row 13. Row 17 keeps the grid's ordinary cell type.
            If Language Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                For i = 1 To 5
                    Me.FGridFC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 3).Value = "固有"
                For i = 6 To 9
                    Me.FGridFC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 7).Value = "操作用"
                For i = 10 To 16
                    Me.FGridFC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 13).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 5
                    Me.FGridFC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 3).Value = My.Resources.str540
                For i = 6 To 9
                    Me.FGridFC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 7).Value = My.Resources.str541
                For i = 10 To 16
                    Me.FGridFC.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 13).Value = My.Resources.str542
            End If

            '---色分け
            For i = 0 To 1
                For j = 1 To 5
                    .Item(i, j).Style.BackColor = KOYUU_COL    'RGB(255, 200, 200)
                Next j
                For j = 6 To 9
                    .Item(i, j).Style.BackColor = SOUSA_COL    'RGB(200, 255, 200)
                Next j
                ' The third band reaches RowCount - 1, so rows 10 to 17 get the measurement color.
                For j = 10 To .RowCount - 1
                    .Item(i, j).Style.BackColor = KEISOKU_COL  'RGB(200, 200, 255)
                Next j
            Next i

            ' Captions fill rows 0 to 16 of column 1, and row 10 holds the same "----" text in
            ' both language branches.
            If Language Then
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = "第" & (i - 1) & "軸"
                Next i
                .Item(1, 0).Value = "軸"
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "制御方法"
                .Item(1, 4).Value = "最小分解能(nm)"
                .Item(1, 5).Value = "単位"
                .Item(1, 6).Value = "駆動速度1(D:ACC)"
                .Item(1, 7).Value = "駆動速度2(D:ACC)"
                .Item(1, 8).Value = "駆動速度3(D:ACC)"
                .Item(1, 9).Value = "駆動速度4(D:ACC)"
                .Item(1, 10).Value = "----"
                .Item(1, 11).Value = "速度"
                .Item(1, 12).Value = "加減速時間"
                .Item(1, 13).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 14).Value = "移動距離"
                .Item(1, 15).Value = "順番"
                .Item(1, 16).Value = "移動後の復帰"
            Else
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = My.Resources.str560 & (i - 1)
                Next i
                .Item(1, 0).Value = My.Resources.str543
                .Item(1, 1).Value = My.Resources.str544
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str563
                .Item(1, 4).Value = My.Resources.str594 & "(nm)"
                .Item(1, 5).Value = My.Resources.str547
                .Item(1, 6).Value = "Speed1(D:ACC)"
                .Item(1, 7).Value = "Speed2(D:ACC)"
                .Item(1, 8).Value = "Speed3(D:ACC)"
                .Item(1, 9).Value = "Speed4(D:ACC)"
                .Item(1, 10).Value = "----"
                .Item(1, 11).Value = "Speed"
                .Item(1, 12).Value = My.Resources.str555
                .Item(1, 13).Value = My.Resources.str556
                .Item(1, 14).Value = My.Resources.str557
                .Item(1, 15).Value = My.Resources.str558
                .Item(1, 16).Value = My.Resources.str559
            End If
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' Dispatches on d_GridType. Types 2 and 6 share the CSG fill, 4 and 7 share the 2XX fill, and
    ''' every other value from 1 to 12 has its own routine. Any value outside 1 to 12 leaves all
    ''' grids untouched.
    ''' </summary>
    Private Sub DispFGrid()    'グリッドに初期値の表示

        If d_GridType = 1 Then               '旧タイプの場合
            DispFGridMINI()
        ElseIf d_GridType = 2 Or d_GridType = 6 Then  '標準型コントローラ(CSG30...)の場合
            DispFGridCSG()
        ElseIf d_GridType = 3 Then
            DispFGrid102()
        ElseIf d_GridType = 4 Or d_GridType = 7 Then
            DispFGrid2XX()
        ElseIf d_GridType = 5 Then
            DispFGridMS()
        ElseIf d_GridType = 8 Then
            DispFGridOMEC()
        ElseIf d_GridType = 9 Then
            DispFGridPKA()
        ElseIf d_GridType = 10 Then
            DispFGridECC()
        ElseIf d_GridType = 11 Then
            DispFGridRMC()
        ElseIf d_GridType = 12 Then
            DispFGridFC()
        End If
    End Sub

    '   表を再表示
    Private Sub RedAtNotUse(ByRef Grid As DataGridView)
        ' Decides per axis column whether the axis is unused from the text in row 1, then sets
        ' text color and read-only state for that column. It recomputes everything on each call,
        ' so it can be run again after a row 1 selection changes.
        Dim j As Short
        With Grid
            Dim k As Short
            For k = 2 To .ColumnCount - 1
                ' Both the Japanese literal and resource str565 are tested, so the check holds
                ' whichever Language setting filled the grid.
                If .Item(k, 1).Value = "使用しない" Or .Item(k, 1).Value = My.Resources.str565 Then  '"使用しない"
                    ' Rows start at 1, so the axis header in row 0 keeps its color.
                    For j = 1 To .RowCount - 1
                        .Item(k, j).Style.ForeColor = ColorTranslator.FromOle(vbRed)

                    Next j
                    ' The whole column is marked read-only before the row 1 selection cell is
                    ' marked not read-only, making the selection cell the only one in an unused
                    ' column given an editable setting.
                    .Columns(k).ReadOnly = True
                    Grid.Item(k, 1).ReadOnly = False
                Else
                    ' A used column is turned back to black and editable, which undoes any red
                    ' state left by an earlier call.
                    For j = 1 To .RowCount - 1
                        .Item(k, j).Style.ForeColor = ColorTranslator.FromOle(vbBlack)

                    Next j
                    .Columns(k).ReadOnly = False
                End If
            Next k
        End With
    End Sub

    ''' <summary>
    ''' Sets read-only per axis cell from the colors already on the grid, so it must run after
    ''' RedAtNotUse has assigned the text colors.
    ''' </summary>
    Private Sub SetNotUseProperty(ByRef Grid As DataGridView) 'PKA
        Dim row_idx As Integer
        Dim col_idx As Integer

        With Grid
            For row_idx = 1 To .RowCount - 1
                For col_idx = 2 To .ColumnCount - 1

                    ' The LightGray test comes first, so a gray cell is locked even when its text
                    ' is black.
                    If .Item(col_idx, row_idx).Style.BackColor = Color.LightGray Then
                        .Item(col_idx, row_idx).ReadOnly = True
                    ' This matches only because RedAtNotUse sets the same FromOle(vbBlack) value.
                    ' Red cells, and cells whose ForeColor was never set, match neither branch and
                    ' keep whatever read-only state they already had.
                    ElseIf .Item(col_idx, row_idx).Style.ForeColor = ColorTranslator.FromOle(vbBlack) Then
                        .Item(col_idx, row_idx).ReadOnly = False
                    End If
                Next
            Next
        End With
    End Sub

    'Min型の表示(レイアウト初期値)
    Private Sub DispFGridMINI()
        ' Copies each axis's stored settings into FGridMINI, one column per axis, and then applies
        ' the unused-axis coloring and the per-cell read-only rules.
        Dim i As Short
        Dim j As Short
        With FGridMINI
            For i = 2 To .ColumnCount - 1
                ' j = i - 1, so column 2 reads index 1 of every per-axis array; the arrays are
                ' read from index 1 up to ColumnCount - 2.
                j = i - 1
                ' The row 1 text written here is exactly what RedAtNotUse compares against:
                ' "使用しない" in Japanese, or str565 otherwise.
                If Language = True Then
                    If StageIsUsing(j) = True Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If StageIsUsing(j) = True Then
                        .Item(i, 1).Value = My.Resources.str564
                    Else
                        .Item(i, 1).Value = My.Resources.str565
                    End If
                End If
                ' Rows 2 to 12 copy the per-axis arrays straight into the grid, with the value in
                ' row 3 coming from PulseRate.
                .Item(i, 2).Value = AxisName(j)
                .Item(i, 3).Value = PulseRate(j)
                .Item(i, 4).Value = unit(j)
                .Item(i, 5).Value = Speed1(j)
                .Item(i, 6).Value = Speed2(j)
                .Item(i, 7).Value = Speed3(j)
                .Item(i, 8).Value = Speed4(j)
                .Item(i, 9).Value = MinSpeed(j)
                .Item(i, 10).Value = Pitch(j)
                .Item(i, 11).Value = Dist(j)
                .Item(i, 12).Value = Turn(j)
                ' Row 13 shows the return-after-move flag as Japanese text or as resource str568
                ' or str569.
                If Language = True Then
                    If SetPos(j) = True Then
                        .Item(i, 13).Value = "する"
                    Else
                        .Item(i, 13).Value = "しない"
                    End If
                Else
                    If SetPos(j) = True Then
                        .Item(i, 13).Value = My.Resources.str568
                    Else
                        .Item(i, 13).Value = My.Resources.str569
                    End If
                End If


                ' SetNotUseProperty reads this gray background to lock row 3 in every axis column,
                ' whether or not the axis is used.
                .Item(i, 3).Style.BackColor = Color.LightGray   'パルスはいいから

            Next i
        End With

        ' The order is required: RedAtNotUse reads the row 1 text written above, and
        ' SetNotUseProperty reads the text colors that RedAtNotUse sets.
        RedAtNotUse(FGridMINI)
        SetNotUseProperty(FGridMINI)

        ' The indexer takes column then row, so the selection lands on the axis-name cell (row 2)
        ' of axis 1.
        FGridMINI.CurrentCell = FGridMINI(2, 2)
    End Sub

End Class
