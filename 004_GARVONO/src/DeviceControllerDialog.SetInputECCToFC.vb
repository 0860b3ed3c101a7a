Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

	Private Function SetInputECC() As Boolean


		On Error GoTo L100

		Dim I, AxNum As Short
		Dim OneFlag As Boolean
		Dim Actor As Object


		' Set to True before the copy so that only the error handler can turn the result to False.
		SetInputECC = True

		With FGridECC
			For I = 2 To .ColumnCount - 1
				' Column 2 maps to axis 1, so axis 0 of every array is never written here.
				AxNum = I - 1

				' The cell may hold either the Japanese literal or the resource string; either one
				' marks the axis as used.
				OneFlag = (.Item(I, 1).Value = "使用する") Or (.Item(I, 1).Value = My.Resources.str564) 
				Me.IsUsed(AxNum) = OneFlag

				AxisName(AxNum) = CStr(.Item(I, 2).Value)

				' Language picks which set of actor names the grid uses. A name that matches no
				' branch leaves ECC_ActorType and unit at their previous values for that axis.
				If Language = True Then
					Actor = .Item(I, 3).Value
					If Actor = "なし" Then
						ECC_ActorType(AxNum) = 0
						unit(AxNum) = ""
                    ElseIf Actor = "ﾎﾟｼﾞｼｮﾅｰ" Then
                        ECC_ActorType(AxNum) = 1
                        unit(AxNum) = "μm"
                    ElseIf Actor = "ﾛｰﾃｰﾀｰ" Then
                        ECC_ActorType(AxNum) = 2
                        unit(AxNum) = "m°"
                    ElseIf Actor = "ｺﾞﾆｵﾒｰﾀ" Then
                        ECC_ActorType(AxNum) = 3
                        unit(AxNum) = "m°"
					End If
				Else
					Actor = .Item(I, 3).Value
					If Actor = "None" Then
						ECC_ActorType(AxNum) = 0
						unit(AxNum) = ""
                    ElseIf Actor = "Positioner" Then
                        ECC_ActorType(AxNum) = 1
                        unit(AxNum) = "um"
                    ElseIf Actor = "Rotator" Then
                        ECC_ActorType(AxNum) = 2
                        unit(AxNum) = "milli degree"
                    ElseIf Actor = "Goniometer" Then
                        ECC_ActorType(AxNum) = 3
                        unit(AxNum) = "milli degree"
					End If
				End If

				Speed1(AxNum) = CStr(.Item(I, 4).Value)
				Speed2(AxNum) = CStr(.Item(I, 5).Value)
				Speed3(AxNum) = CStr(.Item(I, 6).Value)
				Speed4(AxNum) = CStr(.Item(I, 7).Value)

				' Val reads the leading number and gives 0 for text that does not start with one,
				' so these numeric rows do not raise errors.
				ECC_AxisHz(AxNum) = Val(.Item(I, 8).Value)
				ECC_AxisVolt(AxNum) = Val(.Item(I, 9).Value)
				Pitch(AxNum) = Val(.Item(I, 10).Value)
				Dist(AxNum) = Val(.Item(I, 11).Value)
				Turn(AxNum) = Val(.Item(I, 12).Value)

                OneFlag = (.Item(I, 13).Value = "する") Or (.Item(I, 13).Value = My.Resources.str568)
                SetPos(AxNum) = OneFlag

			Next I
		End With

		' If no radio button is checked, ECC_WaitStopType keeps its previous value.
		If RadioStopType_0.Checked = True Then
			ECC_WaitStopType = 0
		ElseIf RadioStopType_1.Checked = True Then 
			ECC_WaitStopType = 1
        ElseIf RadioStopType_2.Checked = True Then
            ECC_WaitStopType = 2
		End If

		' The entered range is multiplied by 1000, e.g. "0.5" becomes 500.
		ECC_InPosition = Val(TextRange.Text) * 1000

		StopTimeOut = Val(TxtStpTimeout.Text)


		Exit Function

		L100: 
		' Reached on any run-time error in the loop; the remaining axes and the stop settings
		' below are then not copied.
		MsgBox("[" & Text & " SetInputECC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

		SetInputECC = False

	End Function


	Private Function SetInputRMC() As Boolean

		On Error GoTo L100

		Dim I, AxNum As Short
		Dim OneFlag As Boolean

		SetInputRMC = True

		With FGridRMC
			' The RMC grid has no actor row, so the speeds start one row earlier than in the ECC
			' grid.
			For I = 2 To .ColumnCount - 1

				AxNum = I - 1

                OneFlag = (.Item(I, 1).Value = "使用する") Or (.Item(I, 1).Value = My.Resources.str564)
                Me.IsUsed(AxNum) = OneFlag

				AxisName(AxNum) = CStr(.Item(I, 2).Value)
				Speed1(AxNum) = CStr(.Item(I, 3).Value)
				Speed2(AxNum) = CStr(.Item(I, 4).Value)
				Speed3(AxNum) = CStr(.Item(I, 5).Value)
				Speed4(AxNum) = CStr(.Item(I, 6).Value)
				' CInt rounds the Val result to even on a .5 tie, e.g. "2.5" gives 2 and "3.5"
				' gives 4.
				MaxSpeed(AxNum) = CInt(Val(.Item(I, 7).Value))
				Pitch(AxNum) = Val(.Item(I, 8).Value)
				Dist(AxNum) = Val(.Item(I, 9).Value)
				Turn(AxNum) = Val(.Item(I, 10).Value)

                OneFlag = (.Item(I, 11).Value = "する") Or (.Item(I, 11).Value = My.Resources.str568)
                SetPos(AxNum) = OneFlag

			Next I
		End With

		CmdTimeOut = Val(TextCmdTimeOut.Text)

		Exit Function

		L100: 
		MsgBox("[" & Text & " SetInputRMC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

		SetInputRMC = False

	End Function


	Private Function SetInputFC() As Boolean

		On Error GoTo L100

		Dim I, AxNum As Short
		Dim OneFlag As Boolean

		SetInputFC = True

		With FGridFC
			For I = 2 To .ColumnCount - 1

				AxNum = I - 1

                OneFlag = (.Item(I, 1).Value = "使用する") Or (.Item(I, 1).Value = My.Resources.str564)
                Me.IsUsed(AxNum) = OneFlag

				AxisName(AxNum) = CStr(.Item(I, 2).Value)

				' Only the exact text "Open" sets LsLev; any other value, including an empty cell,
				' gives False.
				If .Item(I, 3).Value = "Open" Then
					LsLev(AxNum) = True
				Else
					LsLev(AxNum) = False
				End If

				' PulseRate is set from the unit row only when MarkType is 78; "mm" gives 1000000
				' and "nm" gives 1. A unit that matches no branch leaves PulseRate unchanged.
				If MarkType = 78 Then
					If (.Item(I, 5).Value = "nm") Or (.Item(I, 5).Value = "Nano") Then
						PulseRate(AxNum) = 1
					ElseIf (.Item(I, 5).Value = "μｍ") Or (.Item(I, 5).Value = My.Resources.str195) Then 
						PulseRate(AxNum) = 1000
					ElseIf (.Item(I, 5).Value = "mm") Or (.Item(I, 5).Value = "Miri") Then 
						PulseRate(AxNum) = 1000000
                    ElseIf (.Item(I, 5).Value = "度") Or (.Item(I, 5).Value = My.Resources.str590) Then
                        PulseRate(AxNum) = 1000000
                    End If
                End If


				' CInt raises an error on a non-numeric type cell, which jumps to L100 and skips
				' the remaining axes and every control read below.
				FC911_Type(AxNum) = CInt(.Item(I, 4).Value)
                unit(AxNum) = CStr(.Item(I, 5).Value)
				Speed1(AxNum) = CStr(.Item(I, 6).Value)
				Speed2(AxNum) = CStr(.Item(I, 7).Value)
				Speed3(AxNum) = CStr(.Item(I, 8).Value)
				Speed4(AxNum) = CStr(.Item(I, 9).Value)
				MaxSpeed(AxNum) = Val(.Item(I, 11).Value)
				RateSpeed(AxNum) = Val(.Item(I, 12).Value)
				Pitch(AxNum) = Val(.Item(I, 13).Value)
				Dist(AxNum) = Val(.Item(I, 14).Value)
				Turn(AxNum) = Val(.Item(I, 15).Value)

                OneFlag = (.Item(I, 16).Value = "する") Or (.Item(I, 16).Value = My.Resources.str568)
                SetPos(AxNum) = OneFlag

			Next I
		End With

        ' SelectedIndex 0 gives True; any other index, including -1 for no selection, gives False.
        ' IOmode and AnsMode follow the same rule.
        If CmbTrigger.SelectedIndex = 0 Then Trigger = True Else Trigger = False
        IOsign = CmbIOSign.SelectedIndex
        If CmbIOMode.SelectedIndex = 0 Then IOmode = True Else IOmode = False
        StopTimeOut = Val(TextStopTimeOut.Text)
        CmdTimeOut = Val(TextCmdTimeOut.Text)
        If CmbAnsMode.SelectedIndex = 0 Then AnsMode = True Else AnsMode = False
        ' MSHosei is read only for MarkType 10, 11, 60 or 61, so for other types it keeps its
        ' previous value.
        If (MarkType = 10) Or (MarkType = 11) Or (MarkType = 60) Or (MarkType = 61) Then _
            MSHosei = Val(TxtMSHosei.Text)

        Exit Function

L100:
        MsgBox("[" & Me.Text & " SetInputFC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

        SetInputFC = False

    End Function

    Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Accepts 0 to 9999 inclusive. OrElse stops at the first True term, so CDbl only sees text
        ' that IsNumeric accepts.
        If Not IsNumeric(TextInterval.Text) OrElse CDbl(TextInterval.Text) < 0 OrElse CDbl(TextInterval.Text) > 9999 Then
            ' Language picks a Japanese literal message or the resource text; both show the same 0
            ' - 9999 range.
            If Language = True Then
                MsgBox("ｲﾝﾀｰﾊﾞﾙ = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str271 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' Setting Cancel keeps focus in the text box until the value is in range.
            Cancel = True
        Else
            Cancel = False
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Counts the characters after the first '.', e.g. "12.345" gives InStr 3 and Len 6, so 3.
    ''' "12." gives 0, and text with no point, including an empty string, gives 0.
    ''' </summary>
    Private Function GetSyosuKeta(ByRef Txt As String) As Short
        Dim wNum, Ans As Short

        wNum = InStr(Txt, ".")
        If wNum = 0 Then
            Ans = 0
        Else
            Ans = Len(Txt) - wNum
        End If

        GetSyosuKeta = Ans

    End Function

    ''' <summary>
    ''' Returns True when the decimal places are at most KetaMax, e.g. "1.25" with KetaMax 1 gives 2
    ''' &gt; 1 and so False.
    ''' </summary>
    Private Function CheckSyosuKeta(ByRef Txt As String, ByRef KetaMax As Short) As Boolean
        Dim OK As Boolean = True
        Dim Keta As Short

        Keta = GetSyosuKeta(Txt)
        If Keta > KetaMax Then
            OK = False
        End If

        CheckSyosuKeta = OK
    End Function

    'データの妥当性チェック関数
    Private Function CheckGraphicAxis() As Boolean
        Dim OK As Boolean
        Dim I, wNo As Short

        OK = True
        ' Checks the three axis slots stored for EnvNum; an axis number of 0 means the slot is
        ' unassigned and is skipped, and the first assigned axis not marked as used makes the
        ' result False.
        For I = 0 To 2
            wNo = GraphicAxisCtl.Axis(EnvNum, I)
            If wNo <> 0 Then
                If Me.IsUsed(wNo) = False Then
                    OK = False
                    Exit For
                End If
            End If
        Next

        CheckGraphicAxis = OK

    End Function

    Private Sub FGridMINI_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' A click in column 0 or 1 moves the current cell to column 2 of the same row, so those
        ' two columns are never edited.
        If e.ColumnIndex < 2 Then
            FGridMINI.CurrentCell = FGridMINI.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then Exit Sub
            ' Nothing happens for a row other than 1 when the column's row 1 is marked not used;
            ' row 1 itself stays editable so the axis can be switched back on.
            If e.RowIndex <> 1 AndAlso (FGridMINI.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridMINI.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
            Else
                ReadyInputMINI()
            End If
        End If

    End Sub

    Private Sub FGridMINI_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Hides the overlay editors so that an editor opened for the previous cell does not stay
        ' over the new one.
        Me.CmbInputMINI.Visible = False
        Me.TxtInputMINI.Visible = False

    End Sub

    Private Sub FGridMINI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Tab and HanjaMode are swallowed, and Left is swallowed in column 2 so the keyboard
        ' cannot move into columns 0 and 1.
        If (e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.HanjaMode) Then
            e.Handled = True
        ElseIf (FGridMINI.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = System.Windows.Forms.Keys.Left) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGridMINI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Applies the same rule as a click: any key press opens the editor unless the axis is
        ' marked not used and the row is not row 1.
        If FGridMINI.CurrentCell.RowIndex <> 1 AndAlso (FGridMINI.Item(FGridMINI.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridMINI.Item(FGridMINI.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
        Else
            ReadyInputMINI()
        End If
    End Sub

    Private Sub FGridMINI_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

        ' The overlay editors do not move with the grid, so they are hidden when it scrolls.
        CmbInputMINI.Visible = False
        TxtInputMINI.Visible = False

    End Sub

    Private Sub FGridCSG_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If e.ColumnIndex < 2 Then
            FGridCSG.CurrentCell = FGridCSG.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then Exit Sub
            If e.RowIndex <> 1 AndAlso (FGridCSG.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGridCSG.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
            Else
                ReadyInputCSG()
            End If
        End If

    End Sub

    Private Sub FGridCSG_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Me.CmbInputCSG.Visible = False
        Me.TxtInputCSG.Visible = False

    End Sub

    Private Sub FGridCSG_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim I As Short
        Dim MSG As String

        If e.ColumnIndex < 2 Then Exit Sub

        ' Rows 6 to 9 are forced to upper case.
        If (e.RowIndex >= 6 And e.RowIndex <= 9) Then
            MSG = FGridCSG.Item(e.ColumnIndex, e.RowIndex).Value
            FGridCSG.Item(e.ColumnIndex, e.RowIndex).Value = MSG.ToUpper()
        End If

        MSG = FGridCSG.Item(e.ColumnIndex, e.RowIndex).Value

        ' Rows 6 to 9 and 13 are shared by all axes, so the value is copied to every axis column,
        ' e.g. "abc" typed in row 7 becomes "ABC" in each column of row 7. An empty value is
        ' stored as a single space.
        Select Case e.RowIndex
            Case 6, 7, 8, 9, 13
                If MSG = "" Then MSG = " "
                For I = 2 To FGridCSG.ColumnCount - 1
                    FGridCSG.Item(I, e.RowIndex).Value = MSG
                Next

        End Select

    End Sub

    Private Sub FGridCSG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.HanjaMode) Then
            e.Handled = True
        ElseIf (FGridCSG.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = System.Windows.Forms.Keys.Left) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGridCSG_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If FGridCSG.CurrentCell.RowIndex <> 1 AndAlso (FGridCSG.Item(FGridCSG.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGridCSG.Item(FGridCSG.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
        Else
            ReadyInputCSG()
        End If
    End Sub

    Private Sub FGridCSG_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

        CmbInputCSG.Visible = False
        TxtInputCSG.Visible = False

    End Sub

    Private Sub FGrid102_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If e.ColumnIndex < 2 Then
            FGrid102.CurrentCell = FGrid102.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then Exit Sub
            If e.RowIndex <> 1 AndAlso (FGrid102.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGrid102.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
            Else
                ReadyInput102()
            End If
        End If

    End Sub

    Private Sub FGrid102_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Me.CmbInput102.Visible = False
        Me.TxtInput102.Visible = False

    End Sub

    Private Sub FGrid102_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim MSG As String

        If e.ColumnIndex < 2 Then Exit Sub

        ' Rows 6 to 9 are upper-cased here too, but each column keeps its own value.
        If (e.RowIndex >= 6 And e.RowIndex <= 9) Then
            MSG = FGrid102.Item(e.ColumnIndex, e.RowIndex).Value
            FGrid102.Item(e.ColumnIndex, e.RowIndex).Value = MSG.ToUpper()
        End If

    End Sub

    Private Sub FGrid102_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.HanjaMode) Then
            e.Handled = True
        ElseIf (FGrid102.CurrentCell.ColumnIndex = 2 AndAlso e.KeyCode = System.Windows.Forms.Keys.Left) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FGrid102_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If FGrid102.CurrentCell.RowIndex <> 1 AndAlso (FGrid102.Item(FGrid102.CurrentCell.ColumnIndex, 1).Value = "使用しない" Or FGrid102.Item(FGrid102.CurrentCell.ColumnIndex, 1).Value = My.Resources.str565) Then
        Else
            ReadyInput102()
        End If

    End Sub

    Private Sub FGrid102_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

        CmbInput102.Visible = False
        TxtInput102.Visible = False

    End Sub

    Private Sub FGrid2XX_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If e.ColumnIndex < 2 Then
            FGrid2XX.CurrentCell = FGrid2XX.Item(2, e.RowIndex)
        Else
            If e.ColumnIndex < 2 Or e.RowIndex < 1 Then Exit Sub
            If e.RowIndex <> 1 AndAlso (FGrid2XX.Item(e.ColumnIndex, 1).Value = "使用しない" Or FGrid2XX.Item(e.ColumnIndex, 1).Value = My.Resources.str565) Then
            Else
                ' For d_MarkType 24 or 9, the cells in row 18, columns 4 and 5, never open an
                ' editor.
                If (d_MarkType = 24 Or d_MarkType = 9) AndAlso e.RowIndex = 18 AndAlso (e.ColumnIndex = 4 Or e.ColumnIndex = 5) Then Exit Sub
                ' Check_Bio_Dev on MarkType picks between the two editor routines for this grid.
                If Check_Bio_Dev(MarkType) = True Then
                    ReadyInputBio() 'ﾊﾞｲｵ微動の場合
                Else
                    ReadyInput2XX()
                End If
            End If
        End If

    End Sub

    Private Sub FGrid2XX_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Hides this grid's overlay editors, as for the other grids.
        Me.CmbInput2XX.Visible = False
        Me.TxtInput2XX.Visible = False

    End Sub

End Class
