' Event handlers for the point-library grids (2XX, MS, OMEC, PKA, ECC, RMC, FC), plus the ECC and
' RMC panel setup and the stop-setting validators. Each grid follows the same pattern. A click in
' column 0 or 1 moves the current cell to column 2. A click or keypress on a value cell calls that
' grid's ReadyInput routine, unless row 1 of the column marks it unused or the cell is grey.
' Entering a cell or scrolling hides the grid's CmbInput and TxtInput controls. CellValidated
' either uppercases the axis rows or copies one value across all columns. The stop-type radio
' handlers keep the ECC inputs enabled to match the radio that was chosen.
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '================================================= Point Lib 2XX =================================================
    Private Sub FGrid2XX_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGrid2XX.CellValidated
        Dim MoveString As String

        ' Columns 0 and 1 are never rewritten here; these are the columns the CellClick handlers
        ' redirect to column 2.
        If e.ColumnIndex < 2 Then
            Exit Sub
        End If

        ' Rows 6 to 9 hold the X, Y, Z, U entries in this grid. Once the cell validates, a typed
        ' "x+" is stored as "X+".
        If e.RowIndex >= 6 And e.RowIndex <= 9 Then 'X,Y,Z,U
            MoveString = CStr(FGrid2XX.Item(e.ColumnIndex, e.RowIndex).Value)
            FGrid2XX.Item(e.ColumnIndex, e.RowIndex).Value = MoveString.ToUpper()
        End If
    End Sub

    Private Sub FGrid2XX_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGrid2XX.KeyDown
        '矢印キーが押されたか調べ、
        'フォーカスがセルの間を移動するのを抑止する
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.HanjaMode Then
            ' Tab and HanjaMode are marked handled, so the grid ignores them and the rest of the
            ' handler is skipped.
            e.Handled = True
            Exit Sub
        End If

        ' Column 2 is the first value column, so Left is swallowed there to keep the cursor out of
        ' columns 0 and 1.
        If FGrid2XX.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Windows.Forms.Keys.Left Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub FGrid2XX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGrid2XX.KeyPress
        ' Outside row 1, typing does nothing when row 1 of the same column holds the Japanese "not
        ' used" literal or the str565 resource text. Row 1 itself always stays open, so the
        ' setting that locks the column can still be changed.
        If FGrid2XX.CurrentCell.RowIndex <> 1 Then
            If FGrid2XX.Item(FGrid2XX.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGrid2XX.Item(FGrid2XX.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If

        ' For d_MarkType 24 or 9, typing is also ignored in row 18, columns 4 and 5. Other rows
        ' and mark types are unaffected.
        If d_MarkType = 24 Or d_MarkType = 9 Then
            If FGrid2XX.CurrentCell.RowIndex = 18 Then
                If FGrid2XX.CurrentCell.ColumnIndex = 4 Or FGrid2XX.CurrentCell.ColumnIndex = 5 Then
                    Exit Sub
                End If
            End If

        End If

        ' MarkType, not d_MarkType, goes to Check_Bio_Dev, which picks ReadyInputBio or
        ' ReadyInput2XX to prepare input for the current cell.
        If Check_Bio_Dev(MarkType) Then
            ReadyInputBio()
        Else
            ReadyInput2XX()
        End If

    End Sub

    Private Sub FGrid2XX_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGrid2XX.Scroll
        ' Scrolling hides the input combo and text box.
        CmbInput2XX.Visible = False
        TxtInput2XX.Visible = False
    End Sub

    '================================================= Point Lib MS =================================================
    Private Sub FGridMS_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMS.CellClick

        ' A click in a label column does not open input; it only moves the current cell to column
        ' 2 of the same row.
        If e.ColumnIndex < 2 Then
            FGridMS.CurrentCell = FGridMS.Item(2, e.RowIndex)
        Else
            ' Row 0 never opens input, and neither does any click that fails a check below.
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then
                Exit Sub
            End If

            '0301
            If FGridMS.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.LightGray Then
                ' A LightGray back colour is the only lock flag checked here. Greying a cell
                ' closes it to clicks here and to typing in FGridMS_KeyPress.
                Exit Sub
            End If

            ' Same column-unused rule as the KeyPress handlers, read from row 1 of the clicked
            ' column.
            If e.RowIndex <> 1 Then
                If FGridMS.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridMS.Item(e.ColumnIndex, 1).Value = My.Resources.str565 Then
                    Exit Sub
                End If
            End If

            ' Reached only for column 2 or more, row 1 or more, a non-grey cell and a column in
            ' use.
            ReadyInputMS()
        End If
    End Sub
    Private Sub FGridMS_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMS.CellEnter
        ' Focus entering any cell hides the input combo and text box.
        CmbInputMS.Visible = False
        TxtInputMS.Visible = False
    End Sub
    Private Sub FGridMS_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridMS.CellValidated
        Dim MoveString As String

        If e.ColumnIndex < 2 Then
            Exit Sub
        End If

        ' This grid keeps its X, Y, Z, U rows at 8 to 11, two rows lower than the 2XX and PKA
        ' grids.
        If e.RowIndex >= 8 And e.RowIndex <= 11 Then 'X,Y,Z,U
            MoveString = CStr(FGridMS.Item(e.ColumnIndex, e.RowIndex).Value)
            FGridMS.Item(e.ColumnIndex, e.RowIndex).Value = MoveString.ToUpper()
        End If

    End Sub
    Private Sub FGridMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridMS.KeyDown
        '矢印キーが押されたか調べ、
        'フォーカスがセルの間を移動するのを抑止する
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.HanjaMode Then
            ' Tab and HanjaMode are consumed and the handler returns at once.
            e.Handled = True
            Exit Sub
        End If

        ' Left is blocked in column 2 so focus stays out of the label columns.
        If FGridMS.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Windows.Forms.Keys.Left Then
                e.Handled = True
            End If
        End If

        If FGridMS.CurrentCell.Style.BackColor = Color.LightGray Then
            Exit Sub
        End If

    End Sub

    Private Sub FGridMS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridMS.KeyPress
        If FGridMS.CurrentCell.RowIndex <> 1 Then
            ' Keypresses are ignored in a column marked unused in row 1, except in row 1 itself.
            If FGridMS.Item(FGridMS.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridMS.Item(FGridMS.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If

        ' A grey cell takes no typed input, matching the click handler.
        If FGridMS.CurrentCell.Style.BackColor = Color.LightGray Then
            Exit Sub
        End If

        ReadyInputMS()
    End Sub

    Private Sub FGridMS_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridMS.Scroll
        ' Scrolling hides the MS input controls.
        CmbInputMS.Visible = False
        TxtInputMS.Visible = False
    End Sub

    '================================================= Point Lib OMEC =================================================
    Private Sub FGridOMEC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridOMEC.CellClick

        ' A click in column 0 or 1 moves the current cell to column 2 instead of opening input.
        If e.ColumnIndex < 2 Then
            FGridOMEC.CurrentCell = FGridOMEC.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then
                Exit Sub
            End If

            If e.RowIndex <> 1 Then
                ' Row 1 of the clicked column decides whether the column is in use. Row 0 was
                ' already excluded above.
                If FGridOMEC.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridOMEC.Item(e.ColumnIndex, 1).Value = My.Resources.str565 Then
                    Exit Sub
                End If
            End If

            ' This grid has no grey-cell check, so any enabled cell from row 1 on reaches
            ' ReadyInputOMEC.
            ReadyInputOMEC()
        End If


    End Sub
    Private Sub FGridOMEC_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridOMEC.CellEnter
        ' The OMEC input controls are hidden each time a cell is entered.
        CmbInputOMEC.Visible = False
        TxtInputOMEC.Visible = False
    End Sub

    Private Sub FGridOMEC_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridOMEC.CellValidated
        Dim MoveString As String
        Dim dd As Short

        ' Label columns are skipped, so editing them never triggers the copy below.
        If e.ColumnIndex < 2 Then
            Exit Sub
        End If

        MoveString = CStr(FGridOMEC.Item(e.ColumnIndex, e.RowIndex).Value)

        ' Rows 5 to 9 hold one value shared by every point. With six columns, validating "A" in
        ' row 6, column 3 writes "A" to columns 2, 3, 4 and 5.
        Select Case e.RowIndex
            Case 5, 6, 7, 8, 9

                ' In VB, Nothing also compares equal to "", so an empty or null cell is spread as
                ' a single space.
                If MoveString = "" Then
                    MoveString = " "
                End If

                ' The loop includes the edited column itself and ends at ColumnCount - 1.
                For dd = 2 To CShort(FGridOMEC.ColumnCount - 1)
                    FGridOMEC.Item(dd, e.RowIndex).Value = CStr(MoveString)
                Next dd

            Case Else

        End Select

    End Sub

    Private Sub FGridOMEC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridOMEC.KeyDown
        '矢印キーが押されたか調べ、
        'フォーカスがセルの間を移動するのを抑止する
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.HanjaMode Then
            ' Tab and HanjaMode are swallowed before any other check.
            e.Handled = True
            Exit Sub
        End If

        ' Left in column 2 is suppressed so the cursor cannot enter the label columns.
        If FGridOMEC.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Windows.Forms.Keys.Left Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub FGridOMEC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridOMEC.KeyPress
        If FGridOMEC.CurrentCell.RowIndex <> 1 Then
            ' Row 1 holds the column's in-use setting, so only the other rows are blocked when it
            ' reads "not used" or str565.
            If FGridOMEC.Item(FGridOMEC.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridOMEC.Item(FGridOMEC.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If
        ReadyInputOMEC()
    End Sub

    Private Sub FGridOMEC_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridOMEC.Scroll
        ' Scrolling hides the OMEC input combo and text box.
        CmbInputOMEC.Visible = False
        TxtInputOMEC.Visible = False
    End Sub


    '================================================= Point Lib PKA =================================================
    Private Sub FGridPKA_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridPKA.CellClick

        If e.ColumnIndex < 2 Then
            ' A click in column 0 or 1 moves the current cell to the first value column.
            FGridPKA.CurrentCell = FGridPKA.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then
                Exit Sub
            End If

            If e.RowIndex <> 1 Then
                ' The click is ignored when row 1 of the column marks it unused, unless the click
                ' is on row 1.
                If FGridPKA.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridPKA.Item(e.ColumnIndex, 1).Value = My.Resources.str565 Then
                    Exit Sub
                End If
            End If

            ' Reached for column 2 or more and row 1 or more in a column that is in use; no
            ' grey-cell check is made.
            ReadyInputPKA()
        End If

    End Sub

    Private Sub FGridPKA_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridPKA.CellEnter
        ' Entering a cell hides the PKA input controls.
        CmbInputPKA.Visible = False
        TxtInputPKA.Visible = False
    End Sub

    Private Sub FGridPKA_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridPKA.CellValidated
        Dim MoveString As String

        If e.ColumnIndex < 2 Then
            Exit Sub
        End If

        ' As in FGrid2XX, rows 6 to 9 are the axis rows and are stored uppercase.
        If e.RowIndex >= 6 And e.RowIndex <= 9 Then 'X,Y,Z,U
            MoveString = CStr(FGridPKA.Item(e.ColumnIndex, e.RowIndex).Value)
            FGridPKA.Item(e.ColumnIndex, e.RowIndex).Value = MoveString.ToUpper()
        End If
    End Sub

    Private Sub FGridPKA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridPKA.KeyDown
        '矢印キーが押されたか調べ、
        'フォーカスがセルの間を移動するのを抑止する
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.HanjaMode Then
            ' Tab and HanjaMode keys are consumed here.
            e.Handled = True
            Exit Sub
        End If

        ' Column 2 blocks Left so focus stays in the value columns.
        If FGridPKA.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Windows.Forms.Keys.Left Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub FGridPKA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridPKA.KeyPress
        If FGridPKA.CurrentCell.RowIndex <> 1 Then
            ' No typed input in a column disabled through row 1, except in row 1 itself.
            If FGridPKA.Item(FGridPKA.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridPKA.Item(FGridPKA.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If

        ReadyInputPKA()
    End Sub

    Private Sub FGridPKA_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridPKA.Scroll
        ' Scrolling hides the PKA input controls.
        CmbInputPKA.Visible = False
        TxtInputPKA.Visible = False
    End Sub
    '================================================= Point Lib ECC =================================================
    Private Sub ReadyECC100()
        ' Hides every frame the ECC panel does not use, then shows the stop-type group at a fixed
        ' position.
        FrameAnsMode.Visible = False
        FrameHokan.Visible = False
        FrameIOMode.Visible = False
        FrameIOSign.Visible = False
        FrameMSHosei.Visible = False
        FrameTrigger.Visible = False
        Frame1.Visible = False
        Frame2.Visible = False

        ' FrameGraphic is moved to the left edge, at the same Left value as GroupStopType.
        FrameGraphic.Left = 3
        '-------------------------------------------------------------------------------------
        GroupStopType.Visible = True
        GroupStopType.Left = 3
        GroupStopType.Top = 300

        ' ECC_WaitStopType 0 enables only the in-position range and 1 enables only the timeout.
        ' Case 2 disables both. These states match the three RadioStopType click handlers. Any
        ' other value checks no radio and leaves the enabled states as they were.
        Select Case ECC_WaitStopType
            Case 0
                RadioStopType_0.Checked = True
                LabelStopType_0.Enabled = True
                LabelStopType_0_Unit.Enabled = True
                TextRange.Enabled = True
                LabelStopType_1.Enabled = False
                LabelStopType_1_Unit.Enabled = False
                TxtStpTimeout.Enabled = False

            Case 1
                RadioStopType_1.Checked = True
                LabelStopType_0.Enabled = False
                LabelStopType_0_Unit.Enabled = False
                TextRange.Enabled = False
                LabelStopType_1.Enabled = True
                LabelStopType_1_Unit.Enabled = True
                TxtStpTimeout.Enabled = True

            Case 2
                RadioStopType_2.Checked = True
                LabelStopType_0.Enabled = False
                LabelStopType_0_Unit.Enabled = False
                TextRange.Enabled = False
                LabelStopType_1.Enabled = False
                LabelStopType_1_Unit.Enabled = False
                TxtStpTimeout.Enabled = False
        End Select

        ' The stored in-position value is divided by 1000 for display, so 2500 shows as 2.5.
        ' TextRange_Validating then checks the displayed value against 0 to 10.
        TextRange.Text = ECC_InPosition / 1000
        TxtStpTimeout.Text = StopTimeOut

        ' Language True puts Japanese captions on the form and the stop-type controls. Otherwise
        ' the captions are left as they are.
        If Language = True Then

            Text = "通信設定"

            GroupStopType.Text = "停止確認タイプ"
            RadioStopType_0.Text = "インポジション範囲に入るまで待つ"
            RadioStopType_1.Text = "停止確認タイムアウト時間まで待つ"
            RadioStopType_2.Text = "停止ボタンが押されるまで待つ"

            LabelStopType_0.Text = "インポジション範囲:"
            LabelStopType_1.Text = "停止確認タイムアウト時間:"

            LabelStopType_0_Unit.Text = "(μmまたはm°)"
            LabelStopType_1_Unit.Text = "(秒)"
        Else

        End If
    End Sub

    Private Sub FGridECC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridECC.CellClick

        ' A click in a label column jumps to column 2 instead of opening input.
        If e.ColumnIndex < 2 Then
            FGridECC.CurrentCell = FGridECC.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then
                Exit Sub
            End If

            If e.RowIndex <> 1 Then
                ' A column marked unused in row 1 takes no click input outside row 1.
                If FGridECC.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridECC.Item(e.ColumnIndex, 1).Value = My.Resources.str565 Then
                    Exit Sub
                End If
            End If

            ' Reached for column 2 or more and row 1 or more; no grey-cell check is made.
            ReadyInputECC()
        End If

    End Sub
    Private Sub FGridECC_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridECC.CellEnter
        ' The ECC input controls are hidden on each cell entry.
        CmbInputECC.Visible = False
        TxtInputECC.Visible = False
    End Sub
    Private Sub FGridECC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridECC.KeyDown
        '矢印キーが押されたか調べ、
        'フォーカスがセルの間を移動するのを抑止する
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.HanjaMode Then
            ' Tab and HanjaMode are marked handled and the rest of the handler is skipped.
            e.Handled = True
            Exit Sub
        End If

        ' Left is swallowed in column 2 so the cursor cannot reach the label columns.
        If FGridECC.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Windows.Forms.Keys.Left Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub FGridECC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridECC.KeyPress
        If FGridECC.CurrentCell.RowIndex <> 1 Then
            ' Typing is ignored in unused columns, except in row 1, where the flag itself is set.
            If FGridECC.Item(FGridECC.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridECC.Item(FGridECC.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If

        ReadyInputECC()

    End Sub

    Private Sub FGridECC_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridECC.Scroll
        ' Scrolling hides the ECC input combo and text box.
        CmbInputECC.Visible = False
        TxtInputECC.Visible = False
    End Sub

    Private Sub RadioStopType_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioStopType_0.Click
        ' Same enabled states as case 0 of ReadyECC100: only the in-position range label, unit and
        ' text box are active.
        LabelStopType_0.Enabled = True
        LabelStopType_0_Unit.Enabled = True
        TextRange.Enabled = True
        LabelStopType_1.Enabled = False
        LabelStopType_1_Unit.Enabled = False
        TxtStpTimeout.Enabled = False
    End Sub

    Private Sub RadioStopType_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioStopType_1.Click
        ' Same states as case 1 of ReadyECC100: only the stop-timeout label, unit and text box are
        ' active.
        LabelStopType_0.Enabled = False
        LabelStopType_0_Unit.Enabled = False
        TextRange.Enabled = False
        LabelStopType_1.Enabled = True
        LabelStopType_1_Unit.Enabled = True
        TxtStpTimeout.Enabled = True
    End Sub

    Private Sub RadioStopType_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioStopType_2.Click
        ' Same states as case 2 of ReadyECC100: both the range and the timeout inputs are
        ' disabled.
        LabelStopType_0.Enabled = False
        LabelStopType_0_Unit.Enabled = False
        TextRange.Enabled = False
        LabelStopType_1.Enabled = False
        LabelStopType_1_Unit.Enabled = False
        TxtStpTimeout.Enabled = False
    End Sub

    Private Sub TxtStpTimeout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtStpTimeout.Validating
        Dim mm As String

        ' The message is picked by Language and reused for both failure cases.
        If Language = True Then
            mm = "停止確認タイムアウト (1->600)"
        Else
            mm = "Stop timeout (1->600)"
        End If

        ' Non-numeric text, or a value below 1 or above 600, shows the message and sets e.Cancel,
        ' so focus stays in the box. "0" and "601" are rejected, while "1" and "600" pass.
        If Not IsNumeric(TxtStpTimeout.Text) Then
            MsgBox(mm, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
            Exit Sub

        ElseIf Val(TxtStpTimeout.Text) < 1 Or Val(TxtStpTimeout.Text) > 600 Then
            MsgBox(mm, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
            Exit Sub
        Else

        End If

    End Sub

    Private Sub TextRange_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextRange.Validating
        Dim mm As String

        ' Japanese or English message text, chosen by Language.
        If Language = True Then
            mm = "インポジション範囲 (0->10)"
        Else
            mm = "In-position range (0->10)"
        End If

        ' The accepted range is 0 to 10 inclusive, in the same units TextRange shows after
        ' division by 1000. "10" passes and "10.5" is rejected. Cancelling keeps focus in the box.
        If Not IsNumeric(TextRange.Text) Then
            MsgBox(mm, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
            Exit Sub

        ElseIf Val(TextRange.Text) < 0 Or Val(TextRange.Text) > 10 Then

            MsgBox(mm, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
            Exit Sub

        Else

        End If
    End Sub

    '================================================= Point Lib RMC =================================================
    Private Sub ReadyRMC102()
        ' Unlike ReadyECC100, these frames and their combos stay visible but are disabled. Only
        ' the stop-type group and TextStopTimeOut are hidden.
        FrameAnsMode.Enabled = False
        CmbAnsMode.Enabled = False
        FrameIOMode.Enabled = False
        CmbIOMode.Enabled = False
        FrameIOSign.Enabled = False
        CmbIOSign.Enabled = False
        FrameMSHosei.Enabled = False
        TxtMSHosei.Enabled = False
        FrameTrigger.Enabled = False
        CmbTrigger.Enabled = False
        Frame1.Enabled = False
        TxtStpTimeout.Enabled = False
        GroupStopType.Visible = False
        TextStopTimeOut.Visible = False
    End Sub

    Private Sub FGridRMC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridRMC.CellClick

        ' A click in column 0 or 1 moves the current cell to column 2 of the same row.
        If e.ColumnIndex < 2 Then
            FGridRMC.CurrentCell = FGridRMC.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then
                Exit Sub
            End If

            If e.RowIndex <> 1 Then
                ' Clicks outside row 1 are ignored when row 1 of the column holds "not used" or
                ' the str565 text.
                If FGridRMC.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridRMC.Item(e.ColumnIndex, 1).Value = My.Resources.str565 Then
                    Exit Sub
                End If
            End If

            ' Reached for column 2 or more and row 1 or more in a column that is in use.
            ReadyInputRMC()
        End If
    End Sub
    Private Sub FGridRMC_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridRMC.CellEnter
        ' Entering a cell hides the RMC input controls.
        CmbInputRMC.Visible = False
        TxtInputRMC.Visible = False
    End Sub
    Private Sub FGridRMC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridRMC.KeyDown
        '矢印キーが押されたか調べ、
        'フォーカスがセルの間を移動するのを抑止する
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.HanjaMode Then
            ' Tab and HanjaMode are consumed and the handler returns.
            e.Handled = True
            Exit Sub
        End If

        ' Left is blocked in column 2, the leftmost value column.
        If FGridRMC.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Windows.Forms.Keys.Left Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub FGridRMC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridRMC.KeyPress
        If FGridRMC.CurrentCell.RowIndex <> 1 Then
            ' No typed input outside row 1 in a column flagged unused in row 1.
            If FGridRMC.Item(FGridRMC.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridRMC.Item(FGridRMC.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If

        ReadyInputRMC()
    End Sub

    Private Sub FGridRMC_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridRMC.Scroll
        ' Scrolling hides the RMC input controls.
        CmbInputRMC.Visible = False
        TxtInputRMC.Visible = False
    End Sub
    '================================================= Point Lib FTC =================================================
    Private Sub FGridFC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridFC.CellClick

        ' A click in a label column moves the current cell to column 2.
        If e.ColumnIndex < 2 Then
            FGridFC.CurrentCell = FGridFC.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then
                Exit Sub
            End If

            '0301
            If FGridFC.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.LightGray Then
                ' As in FGridMS, a LightGray back colour locks the cell against click input.
                Exit Sub
            End If

            If e.RowIndex <> 1 Then
                ' A column marked unused in row 1 ignores clicks on its other rows.
                If FGridFC.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridFC.Item(e.ColumnIndex, 1).Value = My.Resources.str565 Then
                    Exit Sub
                End If
            End If

            ' Reached only for a non-grey cell in an in-use column, at column 2 or more and row 1
            ' or more.
            ReadyInputFC()
        End If

    End Sub
    Private Sub FGridFC_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridFC.CellEnter
        ' Entering a cell hides the FC input combo and text box.
        CmbInputFC.Visible = False
        TxtInputFC.Visible = False
    End Sub
    '------------------------------------------------------------------------------
    Private Sub FGridFC_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FGridFC.CellValidated
        Dim MoveString As String

        If e.ColumnIndex < 2 Then
            Exit Sub
        End If

        ' As in FGridMS, the X, Y, Z, U rows are 8 to 11, and their text is stored uppercase once
        ' the cell validates.
        If e.RowIndex >= 8 And e.RowIndex <= 11 Then 'X,Y,Z,U
            MoveString = CStr(FGridFC.Item(e.ColumnIndex, e.RowIndex).Value)
            FGridFC.Item(e.ColumnIndex, e.RowIndex).Value = MoveString.ToUpper()
        End If

    End Sub
    Private Sub FGridFC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FGridFC.KeyDown
        '矢印キーが押されたか調べ、
        'フォーカスがセルの間を移動するのを抑止する
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.HanjaMode Then
            ' Tab and HanjaMode are swallowed before anything else.
            e.Handled = True
            Exit Sub
        End If

        ' Column 2 blocks Left so the cursor stays out of the label columns.
        If FGridFC.CurrentCell.ColumnIndex = 2 Then
            If e.KeyCode = Windows.Forms.Keys.Left Then
                e.Handled = True
            End If
        End If

        If FGridFC.CurrentCell.Style.BackColor = Color.LightGray Then
            Exit Sub
        End If

    End Sub

    Private Sub FGridFC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FGridFC.KeyPress
        If FGridFC.CurrentCell.RowIndex <> 1 Then
            ' Typing is ignored outside row 1 in a column flagged unused there.
            If FGridFC.Item(FGridFC.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridFC.Item(FGridFC.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565 Then
                Exit Sub
            End If
        End If

        ' A grey cell takes no typed input, matching FGridFC_CellClick.
        If FGridFC.CurrentCell.Style.BackColor = Color.LightGray Then
            Exit Sub
        End If

        ReadyInputFC()
    End Sub

    Private Sub FGridFC_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles FGridFC.Scroll
        ' Scrolling hides the FC input controls.
        CmbInputFC.Visible = False
        TxtInputFC.Visible = False
    End Sub

    ''' <summary>
    ''' A text-box cell that paints its borders without a bottom edge.
    ''' </summary>
    Public Class BorderBottomNone
        Inherits System.Windows.Forms.DataGridViewTextBoxCell

        Protected Overrides Sub PaintBorder(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal bounds As System.Drawing.Rectangle, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle)
            ' The bottom style is cleared on the border settings passed in, before the base
            ' painter draws, so no line is drawn along this cell's lower edge.
            advancedBorderStyle.Bottom = System.Windows.Forms.DataGridViewAdvancedCellBorderStyle.None
            MyBase.PaintBorder(graphics, clipBounds, bounds, cellStyle, advancedBorderStyle)
        End Sub
    End Class
End Class
