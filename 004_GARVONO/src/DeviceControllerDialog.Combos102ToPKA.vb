' Handles the drop-down editors that sit over five grids (FGrid102, FGrid2XX, FGridMS, FGridOMEC,
' FGridPKA) and drive the state of cells that depend on the edited one. Each SelectedIndexChanged
' handler copies the combo text into the grid's current cell, then branches on that cell's row to
' recolor cells and lock or unlock them. This happens in the same column, or in every column from
' 2 on for some MarkType values and for the OMEC grid. The handler then calls SetNotUseProperty on
' the grid, hides the combo and gives focus back to the grid. The matching Leave handler only
' hides the combo, so a value reaches the grid only through a selection change.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form
    '****************************************************************************************************
    '　　名称　　：CmbInput102_Click
    '****************************************************************************************************
    Private Sub CmbInput102_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Any runtime error jumps to the handler below, which shows a message box and leaves the
        ' sub. The value may already be written, but SetNotUseProperty, hiding the combo and
        ' refocusing are all skipped.
        On Error GoTo ErrorHandler
        Dim i, col, Row As Short
        With FGrid102
            ' Row and col are the current cell's row and column. The edit always applies to the
            ' cell where the combo was placed, so the branches below act on that column.
            Row = .CurrentCellAddress.Y
            col = .CurrentCellAddress.X
            ' The chosen text is written before the Select Case, so later reads of this cell
            ' already see the new value.
            .CurrentCell.Value = CmbInput102.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    ' Row 1 is the per-column switch. Index 1 paints rows 1 to the last with the
                    ' &HFF OLE fore color and locks the whole column. Any other index restores the
                    ' &H0 color and unlocks the column. Row 0 is never touched by either loop.
                    If CmbInput102.SelectedIndex = 1 Then 'Yes
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Next
                        ' The column is locked first and row 1 is unlocked afterwards. Without
                        ' that order, row 1 would also be read-only and the user could not switch
                        ' the column back.
                        .Columns(col).ReadOnly = True
                        FGrid102.Item(col, 1).ReadOnly = False
                    Else 'No
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next
                        ' Clearing the column's ReadOnly undoes the lock applied in the Yes branch
                        ' for the rows below row 1.
                        .Columns(col).ReadOnly = False
                    End If
                Case 4	 'Yes/No
                    ' A choice in row 4 gates row 3 of the same column. Index 0 greys cell (col,
                    ' 3) and makes it read-only, and any other index makes it white and editable.
                    ' For example, index 0 in column 2 locks cell (2, 3).
                    If CmbInput102.SelectedIndex = 0 Then
                        .Item(col, 3).Style.BackColor = System.Drawing.Color.LightGray
                        FGrid102.Item(col, 3).ReadOnly = True
                    Else
                        .Item(col, 3).Style.BackColor = System.Drawing.Color.White
                        FGrid102.Item(col, 3).ReadOnly = False
                    End If
            End Select
        End With
        ' SetNotUseProperty runs after every successful edit, whichever row was changed. The combo
        ' is then hidden, and focus goes back to the grid so keyboard navigation continues there.
        SetNotUseProperty(FGrid102)
        CmbInput102.Visible = False
        FGrid102.Focus()
        Exit Sub
' The message names the handler in brackets, along with the VB error number and description, using
' the application title as the caption.
ErrorHandler:
        MsgBox("[" & Me.Text & " CmbInput102_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInput102_Leave
    '****************************************************************************************************
    Private Sub CmbInput102_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Losing focus only hides the editor. Nothing is written to the grid here, so leaving
        ' without a new selection keeps the cell's old value.
        CmbInput102.Visible = False
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInput2XX_Click
    '****************************************************************************************************
    Private Sub CmbInput2XX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Same flow as the FGrid102 handler: write the text, react to row 1 or row 4, then call
        ' SetNotUseProperty, hide the combo and refocus.
        On Error GoTo ErrorHandler
        Dim i, col, Row As Short
        With FGrid2XX
            Row = .CurrentCellAddress.Y
            col = .CurrentCellAddress.X
            .CurrentCell.Value = CmbInput2XX.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    ' Row 1 index 1 paints the column with the &HFF fore color and locks
                    ' everything except row 1 itself. Any other index restores the &H0 color and
                    ' unlocks the column.
                    If CmbInput2XX.SelectedIndex = 1 Then 'Yes
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Next
                        .Columns(col).ReadOnly = True
                        FGrid2XX.Item(col, 1).ReadOnly = False
                    Else 'No
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next
                        .Columns(col).ReadOnly = False
                    End If
                Case 4	' Yes/No
                    ' When Check_Bio_Dev(MarkType) is True, a row-4 choice leaves row 3 exactly as
                    ' it was. Only otherwise does index 0 grey and lock cell (col, 3), and any
                    ' other index free it.
                    If Check_Bio_Dev(MarkType) = True Then
                    Else
                        If CmbInput2XX.SelectedIndex = 0 Then
                            .Item(col, 3).Style.BackColor = System.Drawing.Color.LightGray
                            FGrid2XX.Item(col, 3).ReadOnly = True
                        Else
                            .Item(col, 3).Style.BackColor = System.Drawing.Color.White
                            FGrid2XX.Item(col, 3).ReadOnly = False
                        End If
                    End If
            End Select
        End With
        ' These run only when no error occurred, as in the other handlers.
        SetNotUseProperty(FGrid2XX)
        CmbInput2XX.Visible = False
        FGrid2XX.Focus()
        Exit Sub
ErrorHandler:
        MsgBox("[" & Me.Text & " CmbInput2XX_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInput2XX_Leave
    '****************************************************************************************************
    Private Sub CmbInput2XX_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Hides the 2XX editor on focus loss without writing to the grid.
        CmbInput2XX.Visible = False
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInputMS_Click
    '****************************************************************************************************
    Private Sub CmbInputMS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The FGridMS handler has extra rules. Row 3 (Open/Close) sets the editability of the
        ' position in row 4 and the unit in row 5 according to MarkType. Row 5 (unit) fills a
        ' default into row 4 and locks or unlocks it according to d_MarkType.
        On Error GoTo ErrorHandler
        Dim i, col, Row As Short
        With FGridMS
            Row = .CurrentCellAddress.Y
            col = .CurrentCellAddress.X
            .CurrentCell.Value = CmbInputMS.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    ' Row 1 handling matches the other grids. Index 1 locks the column behind the
                    ' &HFF fore color and keeps row 1 editable.
                    If CmbInputMS.SelectedIndex = 1 Then 'Yes
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Next
                        .Columns(col).ReadOnly = True
                        FGridMS.Item(col, 1).ReadOnly = False
                    Else 'No
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next
                        .Columns(col).ReadOnly = False
                    End If
                ' The current cell is row 3, so (col, 3) already holds the newly chosen Open/Close
                ' text when the branches below compare it with "Open". A blank cell does not equal
                ' "Open" under VB string comparison, so it takes the closed path.
                Case 3	 'Open/Close
                    ' Language picks which unit strings are compared and written. When True, the
                    ' literals "パルス" and "μｍ" are used. When False, the same logic uses the
                    ' resource strings str194 and str195. The "nm" literal for MarkType 31 to 34
                    ' is the same in both branches.
                    If Language = True Then
                        Select Case MarkType
                            ' For MarkType 12, 13 and 14, the choice is copied into row 3 of every
                            ' column from 2 to the last, so all columns share one Open/Close
                            ' state. Each column's row 4 and row 5 are then set by the same rule
                            ' the other cases apply to one column.
                            Case 12, 13, 14
                                For i = 2 To .ColumnCount - 1
                                    .Item(i, 3).Value = CmbInputMS.Text
                                    ' Open with the "パルス" unit in row 5 greys and locks the
                                    ' position in row 4, while Open with any other unit makes row
                                    ' 4 white and editable. Closed always greys and locks row 4
                                    ' and forces the unit in row 5 to "μｍ".
                                    If .Item(i, 3).Value = "Open" Then
                                        'Open位置   20114.6.12
                                        If .Item(i, 5).Value = "パルス" Then
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                            FGridMS.Item(i, 4).ReadOnly = True
                                        Else
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.White
                                            FGridMS.Item(i, 4).ReadOnly = False
                                        End If
                                    Else
                                        .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(i, 4).ReadOnly = True
                                        .Item(i, 5).Value = "μｍ"
                                    End If
                                Next
                            ' MarkType 31 to 34 follow the single-column rule. A closed choice
                            ' resets the unit to "nm" instead of "μｍ".
                            Case 31, 32, 33, 34
                                If .Item(col, 3).Value = "Open" Then
                                    'Open位置   20114.6.12
                                    If .Item(col, 5).Value = "パルス" Then
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(col, 4).ReadOnly = True
                                    Else
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS.Item(col, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS.Item(col, 4).ReadOnly = True
                                    .Item(col, 5).Value = "nm"
                                End If
                                '>>>2015/05/20 add.  BarAssist Stage.　積層(鉛筆)はOpen位置入力無し.
                            Case 73
                                ' For MarkType 73 when PGCCom.Mode_PGCHIT is False, the rule works
                                ' on row 5, not row 4. Open only whitens the unit cell. Closed
                                ' forces the unit to "μｍ", greys it, and resets the position in
                                ' row 4 to "100". No ReadOnly flag is changed on this path.
                                If PGCCom.Mode_PGCHIT = False Then
                                    If .Item(col, 3).Value = "Open" Then
                                        .Item(col, 5).Style.BackColor = System.Drawing.Color.White
                                    Else
                                        .Item(col, 5).Value = "μｍ"
                                        .Item(col, 5).Style.BackColor = System.Drawing.Color.LightGray
                                        .Item(col, 4).Value = "100"
                                    End If
                                Else
                                    ' For MarkType 73 with Mode_PGCHIT True, the general
                                    ' single-column rule applies, the same as the Case Else below.
                                    If .Item(col, 3).Value = "Open" Then
                                        'Open位置   20114.6.12
                                        If .Item(col, 5).Value = "パルス" Then
                                            .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                            FGridMS.Item(col, 4).ReadOnly = True
                                        Else
                                            .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                                            FGridMS.Item(col, 4).ReadOnly = False
                                        End If
                                    Else
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(col, 4).ReadOnly = True
                                        .Item(col, 5).Value = "μｍ"
                                    End If
                                End If
                                '<<<add
                            Case Else
                                ' Default rule for the other MarkType values. Row 4 is editable
                                ' only when the column is Open and its unit is not "パルス". Closed
                                ' also resets the unit to "μｍ".
                                If .Item(col, 3).Value = "Open" Then
                                    'Open位置   20114.6.12
                                    If .Item(col, 5).Value = "パルス" Then
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(col, 4).ReadOnly = True
                                    Else
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS.Item(col, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS.Item(col, 4).ReadOnly = True
                                    .Item(col, 5).Value = "μｍ"
                                End If
                        End Select
                    Else
                        ' The same MarkType cases repeat with resource strings. str194 takes the
                        ' place of the "パルス" comparison, and str195 is the unit written back when
                        ' closed.
                        Select Case MarkType
                            Case 12, 13, 14
                                For i = 2 To .ColumnCount - 1
                                    ' As in the literal branch, the choice is propagated to row 3
                                    ' of all columns from 2 onward before each column's row 4 and
                                    ' row 5 are adjusted.
                                    .Item(i, 3).Value = CmbInputMS.Text
                                    If .Item(i, 3).Value = "Open" Then
                                        'Open位置   20114.6.12
                                        If .Item(i, 5).Value = My.Resources.str194 Then
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                            FGridMS.Item(i, 4).ReadOnly = True
                                        Else
                                            .Item(i, 4).Style.BackColor = System.Drawing.Color.White
                                            FGridMS.Item(i, 4).ReadOnly = False
                                        End If
                                    Else
                                        .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(i, 4).ReadOnly = True
                                        .Item(i, 5).Value = My.Resources.str195
                                    End If
                                Next
                            ' MarkType 31 to 34 again write the literal "nm" on close, regardless
                            ' of Language.
                            Case 31, 32, 33, 34
                                If .Item(col, 3).Value = "Open" Then
                                    'Open位置   20114.6.12
                                    If .Item(col, 5).Value = My.Resources.str194 Then
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(col, 4).ReadOnly = True
                                    Else
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS.Item(col, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS.Item(col, 4).ReadOnly = True
                                    .Item(col, 5).Value = "nm"
                                End If
                                '>>>2015/05/20 add.  BarAssist Stage.　積層(鉛筆)はOpen位置入力無し.
                            Case 73
                                ' MarkType 73 without Mode_PGCHIT. Closed writes str195 into row
                                ' 5, greys it and resets row 4 to "100". Open only whitens row 5.
                                If PGCCom.Mode_PGCHIT = False Then
                                    If .Item(col, 3).Value = "Open" Then
                                        .Item(col, 5).Style.BackColor = System.Drawing.Color.White
                                    Else
                                        .Item(col, 5).Value = My.Resources.str195
                                        .Item(col, 5).Style.BackColor = System.Drawing.Color.LightGray
                                        .Item(col, 4).Value = "100"
                                    End If
                                Else
                                    If .Item(col, 3).Value = "Open" Then
                                        'Open位置   20114.6.12
                                        If .Item(col, 5).Value = My.Resources.str194 Then
                                            .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                            FGridMS.Item(col, 4).ReadOnly = True
                                        Else
                                            .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                                            FGridMS.Item(col, 4).ReadOnly = False
                                        End If
                                    Else
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(col, 4).ReadOnly = True
                                        .Item(col, 5).Value = My.Resources.str195
                                    End If
                                End If
                            ' Default rule with resource strings. Row 4 is editable when Open and
                            ' row 5 is not str194. Closed locks row 4 and writes str195.
                            Case Else
                                If .Item(col, 3).Value = "Open" Then
                                    'Open位置   20114.6.12
                                    If .Item(col, 5).Value = My.Resources.str194 Then
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                        FGridMS.Item(col, 4).ReadOnly = True
                                    Else
                                        .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                                        FGridMS.Item(col, 4).ReadOnly = False
                                    End If
                                Else
                                    .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                    FGridMS.Item(col, 4).ReadOnly = True
                                    .Item(col, 5).Value = My.Resources.str195
                                End If
                        End Select
                    End If
                ' The current cell is the unit in row 5, now holding the chosen text. The branches
                ' pick a default position for row 4 and decide whether row 4 stays editable. The
                ' test here uses d_MarkType, not the MarkType tested for row 3.
                Case 5 'µm / mm / °

                    ' For d_MarkType 73 with Mode_PGCHIT False, only a default position is written
                    ' and the lock on row 4 is left alone. For example, picking "度" or "Degree"
                    ' sets row 4 to "10000", while "μｍ" or str195 sets it to "100". Any other unit
                    ' leaves row 4 as it was.
                    If d_MarkType = 73 And PGCCom.Mode_PGCHIT = False Then
                        'パルスの場合                            '20016.1.28
                        'マスク制御がないISLPDの場合のみ処理を行う.
                        If PGCCom.Mode_PGCHIT = False Then
                            If .Item(col, 5).Value = "μｍ" Or .Item(col, 5).Value = My.Resources.str195 Then ' 2018/08/19 IPD対応
                                .Item(col, 4).Value = "100"
                            ElseIf .Item(col, 5).Value = "度" Or .Item(col, 5).Value = "Degree" Then
                                .Item(col, 4).Value = "10000"
                            End If
                        Else
                            If CmbInputMS.SelectedIndex = 0 Then 'No
                                .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                                FGridMS.Item(col, 4).ReadOnly = True
                            Else
                                .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                                FGridMS.Item(col, 4).ReadOnly = False
                            End If
                        End If
                    ElseIf d_MarkType = 74 Or d_MarkType = 75 Then
                        ' For d_MarkType 74 and 75, the same unit defaults are applied first. For
                        ' example, "μｍ" in column 3 sets (3, 4) to "100".
                        If .Item(col, 5).Value = "μｍ" Or .Item(col, 5).Value = My.Resources.str195 Then ' 2018/08/19 IPD対応
                            .Item(col, 4).Value = "100"
                        ElseIf .Item(col, 5).Value = "度" Or .Item(col, 5).Value = "Degree" Then
                            .Item(col, 4).Value = "10000"
                        End If
                        ' The lock here is the reverse of the general case below. Index 0 makes
                        ' row 4 white and editable, and any other index greys and locks it.
                        If CmbInputMS.SelectedIndex = 0 Then 'No
                            .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                            FGridMS.Item(col, 4).ReadOnly = False
                        Else
                            .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                            FGridMS.Item(col, 4).ReadOnly = True
                        End If
                    Else
                        ' For all other d_MarkType values, index 0 greys and locks the row-4 cell
                        ' in this column, and any other index makes it white and editable. No
                        ' default value is written.
                        If CmbInputMS.SelectedIndex = 0 Then 'No
                            .Item(col, 4).Style.BackColor = System.Drawing.Color.LightGray
                            FGridMS.Item(col, 4).ReadOnly = True
                        Else
                            .Item(col, 4).Style.BackColor = System.Drawing.Color.White
                            FGridMS.Item(col, 4).ReadOnly = False
                        End If
                    End If

            End Select
        End With
        ' Each path in this handler ends here, including the rows the Select Case does not handle.
        SetNotUseProperty(FGridMS)
        CmbInputMS.Visible = False
        FGridMS.Focus()
        Exit Sub
ErrorHandler:
        MsgBox("[" & Me.Text & " CmbInputMS_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInputMS_Leave
    '****************************************************************************************************
    Private Sub CmbInputMS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Hides the MS editor on focus loss. Nothing is written to the grid.
        CmbInputMS.Visible = False
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInputOMEC_Click
    '****************************************************************************************************
    Private Sub CmbInputOMEC_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' ColumnMax and RowMax are declared but never assigned in this handler. UseVF records
        ' whether any column from 2 on has "使用する" or str564 in row 1.
        On Error GoTo ErrorHandler
        Dim i, col, Row, ColumnMax, RowMax As Short
        Dim UseVF As Boolean
        With FGridOMEC
            Row = .CurrentCellAddress.Y
            col = .CurrentCellAddress.X
            .CurrentCell.Value = CmbInputOMEC.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    ' Row 1 handling matches the other grids. Rows 2, 3 and 4 only get the text
                    ' written into the cell, with no dependent cell changes.
                    If CmbInputOMEC.SelectedIndex = 1 Then 'Yes
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Next
                        .Columns(col).ReadOnly = True
                        FGridOMEC.Item(col, 1).ReadOnly = False
                    Else 'No
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next
                        .Columns(col).ReadOnly = False
                    End If
                Case 2	 'Open
                Case 3	 'Open/Close
                Case 4	 'パルス
            End Select
            ' Whatever row was edited, the whole grid is rescanned afterwards. The display of rows
            ' 3 to 9 therefore depends on every column's row 1, not only the edited one.
            UseVF = False
            '《使用する」が選択されているかチェックする。》
            For i = 2 To .ColumnCount - 1
                ' The scan stops at the first match, and columns 0 and 1 are not checked. A row-1
                ' cell holding anything other than these two strings counts as not in use.
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
                    UseVF = True
                    Exit For
                End If
            Next
            ' 一つでも使用するがあればマークを表示する。
            If UseVF = True Then
                ' If any column matched, rows 3 to 9 of every column from 2 get the &H0 fore
                ' color. This can overwrite the &HFF color that the row-1 branch just gave those
                ' rows in a column set to index 1. Row is reused here as the loop counter.
                For i = 2 To .ColumnCount - 1
                    For Row = 3 To 9
                        .Item(i, Row).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                    Next
                Next
            Else    ' 全部使用しない場合はDASH表示
                ' If no column matched, rows 3 to 9 of every column from 2 get the &HFF fore
                ' color. Rows 1 and 2 and rows after 9 keep the colors they had.
                For i = 2 To .ColumnCount - 1
                    For Row = 3 To 9
                        .Item(i, Row).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Next
                Next
            End If
        End With
        ' SetNotUseProperty runs after the recoloring, then the editor is hidden and focus returns
        ' to FGridOMEC.
        SetNotUseProperty(FGridOMEC)
        CmbInputOMEC.Visible = False
        FGridOMEC.Focus()
        Exit Sub
ErrorHandler:
        MsgBox("[" & Me.Text & " CmbInputOMEC_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInputOMEC_Leave
    '****************************************************************************************************
    Private Sub CmbInputOMEC_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Hides the OMEC editor on focus loss without writing a value.
        CmbInputOMEC.Visible = False
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInputPKA_Click
    '****************************************************************************************************
    Private Sub CmbInputPKA_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Same flow as FGrid102 for row 1. Row 4 is handled differently, as noted below.
        On Error GoTo ErrorHandler
        Dim i, col, Row As Short
        With FGridPKA
            Row = .CurrentCellAddress.Y
            col = .CurrentCellAddress.X
            .CurrentCell.Value = CmbInputPKA.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInputPKA.SelectedIndex = 1 Then 'Yes
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Next
                        .Columns(col).ReadOnly = True
                        FGridPKA.Item(col, 1).ReadOnly = False
                    Else 'No
                        For i = 1 To .RowCount - 1
                            .Item(col, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next
                        .Columns(col).ReadOnly = False
                    End If
                Case 4	 'Open
                    ' A choice in row 4 changes only the back color of row 3 in this column, grey
                    ' for index 0 and white otherwise. Unlike the other grids, the ReadOnly flag
                    ' of (col, 3) is left as it was.
                    If CmbInputPKA.SelectedIndex = 0 Then
                        .Item(col, 3).Style.BackColor = System.Drawing.Color.LightGray
                    Else
                        .Item(col, 3).Style.BackColor = System.Drawing.Color.White
                    End If
            End Select
        End With
        ' SetNotUseProperty, hiding the combo and refocusing FGridPKA follow every edit that
        ' raised no error.
        SetNotUseProperty(FGridPKA)
        CmbInputPKA.Visible = False
        FGridPKA.Focus()
        Exit Sub
ErrorHandler:
        ' The message names CmbInputPKA_Click along with the error number and description.
        MsgBox("[" & Me.Text & " CmbInputPKA_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
    '****************************************************************************************************
    '　　名称　　：CmbInputPKA_Leave
    '****************************************************************************************************
    Private Sub CmbInputPKA_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Hides the PKA editor on focus loss. The grid keeps its previous value unless a selection
        ' change already wrote one.
        CmbInputPKA.Visible = False
    End Sub
End Class
