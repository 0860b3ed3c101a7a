' Sets up the parameter grid for one controller family at a time, writing only header and label
' text into it. Each of the three routines hides every other grid control, clears the old cell
' text, and resizes its own grid to a fixed layout. It then replaces the cells of column 0 with
' BorderBottomNone cells to form three row groups and writes a group title into one of them. It
' colors columns 0 and 1 with KOYUU_COL, SOUSA_COL and KEISOKU_COL and writes the row and axis
' labels. The label text comes from literals when LANGUAGE is True and from resource strings
' otherwise, and the label columns are locked. All routines share the form's grid controls, so
' calling one undoes the visibility set by another.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Newtone.ProtectKit.Win.Password


Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

#Region "グリッドの表示"
#Region "CSG2"
    ''' <summary>
    ''' CSG2グリッドへの文字設定のみ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadyFGridCSG()
        Dim i As Short
        Dim j As Short

        ' Only FGridCSG stays visible. All three grids in this file are placed at (3,3), so a
        ' second visible grid would cover or hide this one.
        FGridMINI.Visible = False
        FGridCSG.Visible = True
        FGrid102.Visible = False
        FGrid2XX.Visible = False
        FGridMS.Visible = False
        FGridOMEC.Visible = False
        FGridECC.Visible = False
        FGridRMC.Visible = False
        FGridFC.Visible = False

        ' 横方向にサイズアップ
        Me.Width = Me.Width + 5

        ' The five-pixel width increase above is added to the current width, so every call makes
        ' the form wider again; two calls add 10 pixels.
        With FGridCSG
            '文字のクリア
            For i = 0 To .RowCount - 1
                ' The clear runs over the grid's previous dimensions, before RowCount and
                ' ColumnCount are reset below. On a first call with no rows it does nothing. Only
                ' Value is cleared, so back colors and replaced cells from an earlier call remain.
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next
            Next
            'グリッドの位置を設定
            .Location = New System.Drawing.Point(3, 3)
            'グリッドのサイズを設定
            .Size = New System.Drawing.Size(382, 345)
            '縦横のセルを定義
            .ColumnCount = 4
            ' Row 0 holds the axis titles, rows 1 to 17 hold parameter labels, and row 18 gets no
            ' label. The column widths set next add up to 50+110+100+100 = 360 pixels, inside the
            ' 382-pixel grid width.
            .RowCount = 19
            '縦横のスタイル設定
            .Columns(0).Width = 50
            .Columns(1).Width = 110
            For i = 2 To .ColumnCount - 1
                .Columns(i).Width = 100
            Next
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20
            Next
            '行、列タイトル非表示
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            '行、追加、削除、移動、サイズ変更禁止
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            'マージする分タイトルの文字と背景を設定
            '「1」はoutcriptionへ書き直し
            If LANGUAGE = True Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                For i = 1 To 5
                    ' Column 0 cells are replaced by BorderBottomNone cells for rows 1-5, 6-9 and
                    ' 10-17. Each group title is written after its cells are replaced, because
                    ' assigning a new cell object would drop a value set earlier.
                    FGridCSG(0, i) = New BorderBottomNone
                Next
                .Item(0, 3).Value = "固有"
                For i = 6 To 9
                    FGridCSG(0, i) = New BorderBottomNone
                Next
                .Item(0, 7).Value = "操作用"
                For i = 10 To 17
                    FGridCSG(0, i) = New BorderBottomNone
                Next
                .Item(0, 12).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 5
                    FGridCSG(0, i) = New BorderBottomNone
                Next
                .Item(0, 3).Value = My.Resources.str540
                For i = 6 To 9
                    FGridCSG(0, i) = New BorderBottomNone
                Next
                .Item(0, 7).Value = My.Resources.str541
                For i = 10 To 17
                    FGridCSG(0, i) = New BorderBottomNone
                Next
                .Item(0, 12).Value = My.Resources.str542
            End If
            '背景色
            For i = 0 To 1
                For j = 1 To 5
                    ' Both label columns get the same group color, so each row's color matches the
                    ' title group it sits under in column 0.
                    .Item(i, j).Style.BackColor = KOYUU_COL
                Next
                For j = 6 To 9
                    .Item(i, j).Style.BackColor = SOUSA_COL
                Next
                For j = 10 To 17
                    .Item(i, j).Style.BackColor = KEISOKU_COL
                Next
            Next
            '文字の設定
            If LANGUAGE = True Then
                For i = 2 To .ColumnCount - 1
                    ' The number is concatenated into the text, so column 2 shows 第1軸 and column 3
                    ' shows 第2軸, matching two data columns.
                    .Item(i, 0).Value = "第" & i - 1 & "軸"
                Next
                .Item(1, 0).Value = "軸"               'サイドタイトル
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"        'モータ入力点～
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 4).Value = "単位"
                .Item(1, 5).Value = "機械原点"
                .Item(1, 6).Value = "駆動速度1(ﾚﾝｼﾞSFR)"
                .Item(1, 7).Value = "駆動速度2(ﾚﾝｼﾞSFR)"
                .Item(1, 8).Value = "駆動速度3(ﾚﾝｼﾞSFR)"
                .Item(1, 9).Value = "駆動速度4(ﾚﾝｼﾞSFR)"
                .Item(1, 10).Value = "最小速度"
                .Item(1, 11).Value = "最大速度"
                .Item(1, 12).Value = "加速時間"
                .Item(1, 13).Value = "ﾚﾝｼﾞ"
                .Item(1, 14).Value = "移動ﾋﾟｯﾁ"
                .Item(1, 15).Value = "移動距離"
                .Item(1, 16).Value = "順番"
                .Item(1, 17).Value = "移動後の復帰"
            Else
                For i = 2 To .ColumnCount - 1
                    ' In VB the & operator binds more loosely than subtraction, so i - 1 is
                    ' computed first. Column 3 therefore shows str560 followed by "2".
                    .Item(i, 0).Value = My.Resources.str560 & i - 1
                Next
                .Item(1, 0).Value = My.Resources.str543          'サイドタイトル
                .Item(1, 1).Value = My.Resources.str544          'モータ入力点～
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str546
                .Item(1, 4).Value = My.Resources.str547
                .Item(1, 5).Value = My.Resources.str548
                .Item(1, 6).Value = My.Resources.str549
                .Item(1, 7).Value = My.Resources.str550
                .Item(1, 8).Value = My.Resources.str551
                .Item(1, 9).Value = My.Resources.str552
                .Item(1, 10).Value = My.Resources.str553
                .Item(1, 11).Value = My.Resources.str554
                .Item(1, 12).Value = My.Resources.str555
                ' Row 13 carries str561 only in this grid. In the 102 grid the labels str556 to
                ' str559 sit one row higher.
                .Item(1, 13).Value = My.Resources.str561          'ﾚﾝｼﾞ
                .Item(1, 14).Value = My.Resources.str556          '移動ﾋﾟｯﾁ
                .Item(1, 15).Value = My.Resources.str557          '移動距離
                .Item(1, 16).Value = My.Resources.str558          '順番
                .Item(1, 17).Value = My.Resources.str559          '移動後の復帰
            End If
            '軸名左2列は上書き禁止
            .Rows(0).ReadOnly = True
            ' Row 0 and columns 0 and 1 are locked, so only cells in rows 1 and below and columns
            ' 2 and 3 accept input.
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With

    End Sub
#End Region

#Region "CSG102"
    ''' <summary>
    ''' CSG102グリッドへの文字設定のみ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadyFGrid102()
        Dim i As Short
        Dim j As Short

        ' This follows the same sequence as ReadyFGridCSG. It differs in the grid width (379), the
        ' row count (18), and a last group that ends at row 16. It also leaves the form width
        ' unchanged.
        FGridMINI.Visible = False
        FGridCSG.Visible = False
        FGrid102.Visible = True
        FGrid2XX.Visible = False
        FGridMS.Visible = False
        FGridOMEC.Visible = False
        FGridECC.Visible = False
        FGridRMC.Visible = False
        FGridFC.Visible = False

        With FGrid102
            '文字のクリア
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next
            Next
            'グリッドの位置を設定
            .Location = New System.Drawing.Point(3, 3)
            'グリッドのサイズを設定
            .Size = New System.Drawing.Size(379, 345)
            '縦横のセルを定義
            .ColumnCount = 4
            ' The 18 rows are the title row plus 16 parameter rows, 1 to 16. No row is left
            ' without a label.
            .RowCount = 18
            '縦横のスタイル設定
            .Columns(0).Width = 50
            .Columns(1).Width = 110
            For i = 2 To .ColumnCount - 1
                .Columns(i).Width = 100
            Next
            For i = 0 To .RowCount - 1
                .Rows(i).Height = 20
            Next
            '行、列タイトル非表示
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            '行、追加、削除、移動、サイズ変更禁止
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            'マージする分タイトルの文字と背景を設定
            '「1」はoutcriptionへ書き直し
            If LANGUAGE = True Then
                .Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
                For i = 1 To 5
                    FGrid102.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 3).Value = "固有"
                For i = 6 To 9
                    FGrid102.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 7).Value = "操作用"
                For i = 10 To 16
                    ' The third group spans rows 10-16, and its title goes in row 13, one row
                    ' lower than in the CSG grid.
                    FGrid102.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 13).Value = "計測用"
            Else
                .Item(0, 0).Value = My.Resources.str539
                For i = 1 To 5
                    FGrid102.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 3).Value = My.Resources.str540
                For i = 6 To 9
                    FGrid102.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 7).Value = My.Resources.str541
                For i = 10 To 16
                    FGrid102.Item(0, i) = New BorderBottomNone
                Next
                .Item(0, 13).Value = My.Resources.str542
            End If
            '背景色
            For i = 0 To 1
                For j = 1 To 5
                    .Item(i, j).Style.BackColor = KOYUU_COL
                Next
                For j = 6 To 9
                    .Item(i, j).Style.BackColor = SOUSA_COL
                Next
                For j = 10 To 16
                    .Item(i, j).Style.BackColor = KEISOKU_COL
                Next
            Next
            '文字の設定
            If LANGUAGE = True Then
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = "第" & i - 1 & "軸"
                Next
                .Item(1, 0).Value = "軸"               'サイドタイトル
                .Item(1, 1).Value = "ｽﾃｰｼﾞ接続"        'モータ入力点～
                .Item(1, 2).Value = "軸名称"
                .Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
                .Item(1, 4).Value = "単位"
                .Item(1, 5).Value = "機械原点"
                ' The speed labels here read (SFR) without the range text used in the CSG grid. In
                ' the other branch, the same resources str549 to str552 are used for both grids.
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
                For i = 2 To .ColumnCount - 1
                    .Item(i, 0).Value = My.Resources.str560 & i - 1
                Next
                .Item(1, 0).Value = My.Resources.str543   'サイドタイトル
                .Item(1, 1).Value = My.Resources.str544   'モータ入力点～
                .Item(1, 2).Value = My.Resources.str545
                .Item(1, 3).Value = My.Resources.str546
                .Item(1, 4).Value = My.Resources.str547
                .Item(1, 5).Value = My.Resources.str548
                .Item(1, 6).Value = My.Resources.str549
                .Item(1, 7).Value = My.Resources.str550
                .Item(1, 8).Value = My.Resources.str551
                .Item(1, 9).Value = My.Resources.str552
                .Item(1, 10).Value = My.Resources.str553
                .Item(1, 11).Value = My.Resources.str554
                .Item(1, 12).Value = My.Resources.str555
                ' These are the same resources as in the CSG grid's last four rows, shifted up one
                ' row because this grid has no row for str561.
                .Item(1, 13).Value = My.Resources.str556      '移動ﾋﾟｯﾁ
                .Item(1, 14).Value = My.Resources.str557      '移動距離
                .Item(1, 15).Value = My.Resources.str558      '順番
                .Item(1, 16).Value = My.Resources.str559      '移動後の復帰
            End If
            '軸名左2列は上書き禁止
            .Rows(0).ReadOnly = True
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
        End With
    End Sub
#End Region

#Region "CSG2X"
    ''' <summary>
    ''' CSG2XXグリッドへの文字設定のみ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadyFGrid2XX()
        Dim i As Short
        Dim j As Short

        FGridMINI.Visible = False
        FGridCSG.Visible = False
        FGrid102.Visible = False
        ' Only FGrid2XX stays visible. Unlike the other two grids, its column count depends on
        ' d_MarkType, and it can resize the whole form.
        FGrid2XX.Visible = True
        FGridMS.Visible = False
        FGridOMEC.Visible = False
        FGridECC.Visible = False
        FGridRMC.Visible = False
        FGridFC.Visible = False

        With FGrid2XX
            'グリッドの初期化
            For i = 0 To .RowCount - 1
                For j = 0 To .ColumnCount - 1
                    .Item(j, i).Value = ""
                Next
            Next

            'グリッドの位置を設定
            .Location = New System.Drawing.Point(3, 3)
            'グリッドのサイズを設定
            .Size = New System.Drawing.Size(379, 345)

            'グリッドのセル数を設定
            .RowCount = 17
            ' 3, 4 or 6 columns give 1, 2 or 4 axis data columns. A d_MarkType not listed in any
            ' Case leaves ColumnCount at whatever it was before this call.
            Select Case d_MarkType
                Case 15
                    .ColumnCount = 3
                Case 6, 7, 62, 63, 64, 65, 71
                    .ColumnCount = 4
                Case 9, 24, 66, 67, 68, 69
                    ' With six columns the widths come to 50+110+4×100 = 560 pixels. The grid is
                    ' therefore widened from 379 to 564 pixels and shortened to 340, overriding
                    ' the size set just above.
                    .ColumnCount = 6

                    '   FGrid2XX:測定軸設定用
                    Me.FGrid2XX.Size = New System.Drawing.Size(Me.FGrid2XX.Size.Width + 185, 340)
                    '   DeviceControllerDialog:画面全体
                    Me.Size = New System.Drawing.Size(Size.Width + 185, 520)
                    ' The form grows by 185 pixels from its current width, with its height fixed
                    ' at 520. FrameInterval moves to x=385 and keeps FrameAnsMode's Y. OKButton
                    ' takes FrameInterval's X at FrameGraphic's Y plus 7, and CancelButton_Renamed
                    ' sits 90 pixels to its right.
                    FrameInterval.Location = New System.Drawing.Point(385, FrameAnsMode.Location.Y)
                    OKButton.Location = New System.Drawing.Point(FrameInterval.Location.X, FrameGraphic.Location.Y + 7)
                    CancelButton_Renamed.Location = New System.Drawing.Point(OKButton.Location.X + 90, FrameGraphic.Location.Y + 7)
                Case 72
                    .ColumnCount = 3
            End Select
        End With

        '縦横のスタイル設定
        FGrid2XX.Columns(0).Width = 50
        FGrid2XX.Columns(1).Width = 110
        For i = 2 To FGrid2XX.ColumnCount - 1
            FGrid2XX.Columns(i).Width = 100
        Next
        For i = 0 To FGrid2XX.RowCount - 1
            FGrid2XX.Rows(i).Height = 20
        Next
        '行、列タイトル非表示
        FGrid2XX.RowHeadersVisible = False
        FGrid2XX.ColumnHeadersVisible = False
        '行、追加、削除、移動、サイズ変更禁止
        FGrid2XX.AllowUserToAddRows = False
        FGrid2XX.AllowUserToDeleteRows = False
        FGrid2XX.AllowUserToOrderColumns = False
        FGrid2XX.AllowUserToResizeRows = False
        FGrid2XX.AllowUserToResizeColumns = False
        FGrid2XX.MultiSelect = False
        'マージする分タイトルの文字と背景を設定
        '「1」はoutcriptionへ書き直し
        If LANGUAGE = True Then
            FGrid2XX.Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
            For i = 1 To 4
                ' This grid has no machine-origin row, so the groups are rows 1-4, 5-8 and 9-15.
                ' Their titles go in rows 2, 6 and 12.
                FGrid2XX.Item(0, i) = New BorderBottomNone
            Next
            FGrid2XX.Item(0, 2).Value = "固有"
            For i = 5 To 8
                FGrid2XX.Item(0, i) = New BorderBottomNone
            Next
            FGrid2XX.Item(0, 6).Value = "操作用"
            For i = 9 To 15
                FGrid2XX.Item(0, i) = New BorderBottomNone
            Next
            FGrid2XX.Item(0, 12).Value = "計測用"
        Else
            FGrid2XX.Item(0, 0).Value = My.Resources.str539
            For i = 1 To 4
                FGrid2XX.Item(0, i) = New BorderBottomNone
            Next
            FGrid2XX.Item(0, 2).Value = My.Resources.str540
            For i = 5 To 8
                FGrid2XX.Item(0, i) = New BorderBottomNone
            Next
            FGrid2XX.Item(0, 6).Value = My.Resources.str541
            For i = 9 To 15
                FGrid2XX.Item(0, i) = New BorderBottomNone
            Next
            FGrid2XX.Item(0, 12).Value = My.Resources.str542
        End If
        '背景色
        For i = 0 To 1
            For j = 1 To 4
                FGrid2XX.Item(i, j).Style.BackColor = KOYUU_COL
            Next
            For j = 5 To 8
                FGrid2XX.Item(i, j).Style.BackColor = SOUSA_COL
            Next
            ' The last color range runs to RowCount - 1 = 16, so row 16 is colored even though
            ' labels stop at row 15.
            For j = 9 To FGrid2XX.RowCount - 1
                FGrid2XX.Item(i, j).Style.BackColor = KEISOKU_COL
            Next
        Next
        '文字の設定
        If LANGUAGE = True Then
            For i = 2 To FGrid2XX.ColumnCount - 1
                FGrid2XX.Item(i, 0).Value = "第" & i - 1 & "軸"
            Next
            FGrid2XX.Item(1, 0).Value = "軸"               'サイドタイトル
            FGrid2XX.Item(1, 1).Value = "ｽﾃｰｼﾞ接続"        'モータ入力点～
            FGrid2XX.Item(1, 2).Value = "軸名称"
            ' The extra parentheses make MarkType an expression argument, so a ByRef parameter in
            ' Check_Bio_Dev cannot change MarkType. When the check is True, row 3 shows the
            ' minimum resolution in μm instead of the per-pulse travel.
            If Check_Bio_Dev((MarkType)) = True Then
                FGrid2XX.Item(1, 3).Value = "最小分解能(μｍ)"
            Else
                FGrid2XX.Item(1, 3).Value = "1ﾊﾟﾙｽ移動量"
            End If
            FGrid2XX.Item(1, 4).Value = "単位"
            FGrid2XX.Item(1, 5).Value = "駆動速度1(SFR)"
            FGrid2XX.Item(1, 6).Value = "駆動速度2(SFR)"
            FGrid2XX.Item(1, 7).Value = "駆動速度3(SFR)"
            FGrid2XX.Item(1, 8).Value = "駆動速度4(SFR)"
            FGrid2XX.Item(1, 9).Value = "最小速度"
            FGrid2XX.Item(1, 10).Value = "最大速度"
            FGrid2XX.Item(1, 11).Value = "加速時間"
            FGrid2XX.Item(1, 12).Value = "移動ﾋﾟｯﾁ"
            FGrid2XX.Item(1, 13).Value = "移動距離"
            FGrid2XX.Item(1, 14).Value = "順番"
            FGrid2XX.Item(1, 15).Value = "移動後の復帰"
        Else
            For i = 2 To FGrid2XX.ColumnCount - 1
                FGrid2XX.Item(i, 0).Value = My.Resources.str560 & i - 1
            Next
            FGrid2XX.Item(1, 0).Value = My.Resources.str543   'サイドタイトル
            FGrid2XX.Item(1, 1).Value = My.Resources.str544   'モータ入力点～
            FGrid2XX.Item(1, 2).Value = My.Resources.str545
            If Check_Bio_Dev((MarkType)) = True Then
                ' The English branch builds the same choice from str594 plus a literal "(um)" unit
                ' suffix.
                FGrid2XX.Item(1, 3).Value = My.Resources.str594 & "(um)"
            Else
                FGrid2XX.Item(1, 3).Value = My.Resources.str546
            End If
            FGrid2XX.Item(1, 4).Value = My.Resources.str547
            ' str548 is skipped, so str549 to str559 land one row higher than in the 102 grid. For
            ' example, str553 moves from row 10 to row 9.
            FGrid2XX.Item(1, 5).Value = My.Resources.str549
            FGrid2XX.Item(1, 6).Value = My.Resources.str550
            FGrid2XX.Item(1, 7).Value = My.Resources.str551
            FGrid2XX.Item(1, 8).Value = My.Resources.str552
            FGrid2XX.Item(1, 9).Value = My.Resources.str553
            FGrid2XX.Item(1, 10).Value = My.Resources.str554
            FGrid2XX.Item(1, 11).Value = My.Resources.str555
            FGrid2XX.Item(1, 12).Value = My.Resources.str556
            FGrid2XX.Item(1, 13).Value = My.Resources.str557
            FGrid2XX.Item(1, 14).Value = My.Resources.str558
            FGrid2XX.Item(1, 15).Value = My.Resources.str559
        End If
        '軸名左2列は上書き禁止
        FGrid2XX.Rows(0).ReadOnly = True
        FGrid2XX.Columns(0).ReadOnly = True
        ' The same lock applies as in the other grids: only rows 1 and below in the axis columns,
        ' from column 2 up to ColumnCount - 1, can be edited.
        FGrid2XX.Columns(1).ReadOnly = True
    End Sub
#End Region


#End Region

End Class
