' Handles speed choices in the speed combo boxes of up to eight axes on the axis control form.
' Each combo's handler passes its axis number to one shared routine. In some Mark_Type modes that
' routine copies the chosen entry to every axis combo, then checks Check_2Acc and applies the
' speed for that axis through Set_Speed4. In Mark_Type 78 the position display on AxisControll(0)
' is halted first and resumed on every later exit, and Acc_Flg is cleared after Set_Speed4
' returns.
Option Strict Off
Option Explicit On

Imports NationalInstruments.NI4882

Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Controls for axes 6 and 7 use the same naming as the other axes: the trailing number is the
	''' axis index, and the handlers below pick a control by that suffix.
	''' </summary>
	Public WithEvents _pFFButton_6 As System.Windows.Forms.Button
	Public WithEvents _pRRButton_6 As System.Windows.Forms.Button
	Public WithEvents _StopButton_6 As System.Windows.Forms.Button
	Public WithEvents _ZeroButton_6 As System.Windows.Forms.Button
	Public WithEvents _ResetButton_6 As System.Windows.Forms.Button
	Public WithEvents _Frame3_6 As System.Windows.Forms.GroupBox
	Public WithEvents _TextCurrentPos_6 As System.Windows.Forms.TextBox
	Public WithEvents _LabelUnit_6 As System.Windows.Forms.Label
	Public WithEvents _Frame2_6 As System.Windows.Forms.GroupBox
	Public WithEvents _TextAxisName_6 As System.Windows.Forms.TextBox
	Public WithEvents _Frame6_6 As System.Windows.Forms.GroupBox
	Public WithEvents _mRRButton_6 As System.Windows.Forms.Button
	Public WithEvents _mFFButton_6 As System.Windows.Forms.Button
	Public WithEvents _ComboSpeed_6 As System.Windows.Forms.ComboBox
	Public WithEvents _FrameAxis_7 As System.Windows.Forms.GroupBox
	Public WithEvents _ReturnOriginButton_7 As System.Windows.Forms.Button
	Public WithEvents _Frame8_7 As System.Windows.Forms.GroupBox
	Public WithEvents _JOGnOption_7 As System.Windows.Forms.RadioButton
	Public WithEvents _JOGButton_7 As System.Windows.Forms.Button
	Public WithEvents _JOGpOption_7 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame7_7 As System.Windows.Forms.GroupBox
	Public WithEvents _Frame5_7 As System.Windows.Forms.GroupBox
	Public WithEvents _TextSpeed_7 As System.Windows.Forms.TextBox
	Public WithEvents _Frame4_7 As System.Windows.Forms.GroupBox
	Public WithEvents _TextPulse_7 As System.Windows.Forms.TextBox
	Public WithEvents _pFFButton_7 As System.Windows.Forms.Button
	Public WithEvents _pRRButton_7 As System.Windows.Forms.Button
	Public WithEvents _StopButton_7 As System.Windows.Forms.Button
	Public WithEvents _ZeroButton_7 As System.Windows.Forms.Button
	Public WithEvents _ResetButton_7 As System.Windows.Forms.Button
	Public WithEvents _Frame3_7 As System.Windows.Forms.GroupBox
	Public WithEvents _TextCurrentPos_7 As System.Windows.Forms.TextBox
	Public WithEvents _LabelUnit_7 As System.Windows.Forms.Label
	Public WithEvents _Frame2_7 As System.Windows.Forms.GroupBox
	Public WithEvents _TextAxisName_7 As System.Windows.Forms.TextBox
	Public WithEvents _Frame6_7 As System.Windows.Forms.GroupBox
	Public WithEvents _mRRButton_7 As System.Windows.Forms.Button
	Public WithEvents _mFFButton_7 As System.Windows.Forms.Button
	Public WithEvents _ComboSpeed_7 As System.Windows.Forms.ComboBox
	''' <summary>
	''' Reads the form font's GDI character set under On Error Resume Next, so an error raised by
	''' that read does not leave this method.
	''' </summary>
	Private Sub Set_Fontvalue()
		'フォントの文字セットチェック
		On Error Resume Next
		Dim i As Byte = Me.Font.GdiCharSet
	End Sub

	''' <summary>
	''' Each per-combo handler passes its own suffix as the axis index, so these eight entry points
	''' only ever hand 0 to 7 to the shared handler.
	''' </summary>
	Private Sub _ComboSpeed_0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_0.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(0, eventArgs)
	End Sub
	Private Sub _ComboSpeed_1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_1.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(1, eventArgs)
	End Sub
	Private Sub _ComboSpeed_2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_2.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(2, eventArgs)
	End Sub
	Private Sub _ComboSpeed_3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_3.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(3, eventArgs)
	End Sub
	Private Sub _ComboSpeed_4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_4.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(4, eventArgs)
	End Sub
	Private Sub _ComboSpeed_5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_5.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(5, eventArgs)
	End Sub
	Private Sub _ComboSpeed_6_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_6.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(6, eventArgs)
	End Sub
	Private Sub _ComboSpeed_7_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ComboSpeed_7.SelectedIndexChanged
		_ComboSpeed_SelectedIndexChanged(7, eventArgs)
	End Sub
	''' <summary>
	''' Shared handler, where index chooses which combo is read and which axis gets the speed. It
	''' runs in this order: load guard, optional display halt, optional copy to all axes,
	''' Check_2Acc, Set_Speed4, then message and cleanup.
	''' </summary>
	Private Sub _ComboSpeed_SelectedIndexChanged(ByVal index As Integer, ByVal eventArgs As System.EventArgs)


		Dim preck As Integer
		Dim i As Short
		Dim get_endflg As Boolean

		' While Load_Flg is True nothing is applied or copied, so combo indexes set in code under
		' that flag never reach Set_Speed4.
		If Load_Flg = True Then
			Exit Sub
		End If

		'ＣＭＤモード以外ではＪＯＧ中にも選択可能にする
		If Mark_Type = 78 Then
			' In this mode the position display is halted before the speed changes, and it is
			' resumed before this handler returns. The 10 ms pause gives the display
			' time to halt.
			AxisControll(0).Dsp_Pos_FC_Stop = True
			System.Threading.Thread.Sleep(10)

		End If

		'---選択された速度を他の軸へ反映---
		'ＣＭＤモードはＳＰＩ、２軸なら関係なし
		If Mark_Type = 4 Or Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or (Mark_Type = 5 And EnvController.AnsMode(CtlNum) = False) Or Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
			'選択されてる箱取り出し
			If index = 0 Then
				' preck holds the entry chosen on the axis that raised the event, or -1 if that
				' combo has no selection.
				preck = _ComboSpeed_0.SelectedIndex
			ElseIf index = 1 Then
				preck = _ComboSpeed_1.SelectedIndex
			ElseIf index = 2 Then
				preck = _ComboSpeed_2.SelectedIndex
			ElseIf index = 3 Then
				preck = _ComboSpeed_3.SelectedIndex
			ElseIf index = 4 Then
				preck = _ComboSpeed_4.SelectedIndex
			ElseIf index = 5 Then
				preck = _ComboSpeed_5.SelectedIndex
			ElseIf index = 6 Then
				preck = _ComboSpeed_6.SelectedIndex
			ElseIf index = 7 Then
				preck = _ComboSpeed_7.SelectedIndex
			End If

			'他の軸へ反映
			For i = 0 To CShort(AxisCnt - 1)
				' Assigning a different SelectedIndex raises that combo's SelectedIndexChanged, so
				' this handler re-enters for each other axis whose entry changes, and each nested
				' call applies its own speed before the outer call applies its axis. With AxisCnt
				' 3 and combo 1 changed to entry 2, setting combo 0 re-enters for axis 0, whose
				' loop sets combo 2 and re-enters for axis 2, so speeds are applied for axis 2,
				' then 0, then 1. Values of i above 7 match no branch, and an AxisCnt of 0 skips
				' the loop.
				If i = 0 Then
					_ComboSpeed_0.SelectedIndex = preck
				ElseIf i = 1 Then
					_ComboSpeed_1.SelectedIndex = preck
				ElseIf i = 2 Then
					_ComboSpeed_2.SelectedIndex = preck
				ElseIf i = 3 Then
					_ComboSpeed_3.SelectedIndex = preck
				ElseIf i = 4 Then
					_ComboSpeed_4.SelectedIndex = preck
				ElseIf i = 5 Then
					_ComboSpeed_5.SelectedIndex = preck
				ElseIf i = 6 Then
					_ComboSpeed_6.SelectedIndex = preck
				ElseIf i = 7 Then
					_ComboSpeed_7.SelectedIndex = preck
				End If
			Next
		End If

		'速度変更可能かチェック
		If Check_2Acc() = False Then
			' When Check_2Acc returns False no speed is set and Acc_Flg is left as it was. In mode
			' 78 the halted display is resumed first so it is not left stopped.
			If Mark_Type = 78 Then
				AxisControll(0).Dsp_Pos_FC_Stop = False
				AxisControll(0).Dsp_Pos_FC(30)
			End If
			Exit Sub
		End If

		get_endflg = True

		'速度の設定
		If index = 0 Then
			With _ComboSpeed_0
				' Set_Speed4 receives the selected entry and the axis number, and its Boolean
				' result picks the error path or the normal path below.
				get_endflg = Set_Speed4(.SelectedIndex, 0)
			End With
		ElseIf index = 1 Then
			With _ComboSpeed_1
				get_endflg = Set_Speed4(.SelectedIndex, 1)
			End With
		ElseIf index = 2 Then
			With _ComboSpeed_2
				get_endflg = Set_Speed4(.SelectedIndex, 2)
			End With
		ElseIf index = 3 Then
			With _ComboSpeed_3
				get_endflg = Set_Speed4(.SelectedIndex, 3)
			End With
		ElseIf index = 4 Then
			With _ComboSpeed_4
				get_endflg = Set_Speed4(.SelectedIndex, 4)
			End With
		ElseIf index = 5 Then
			With _ComboSpeed_5
				get_endflg = Set_Speed4(.SelectedIndex, 5)
			End With
		ElseIf index = 6 Then
			With _ComboSpeed_6
				get_endflg = Set_Speed4(.SelectedIndex, 6)
			End With
		ElseIf index = 7 Then
			With _ComboSpeed_7
				get_endflg = Set_Speed4(.SelectedIndex, 7)
			End With
		Else
			' Any index outside 0 to 7 counts as a failed setting and shows the error message.
			get_endflg = False
		End If

		If get_endflg = False Then
			' When Language is True the literal message is shown; otherwise the text comes from
			' the str1015 resource.
			If Language = True Then
				MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			' Acc_Flg is cleared and the mode 78 display resumed on both outcomes, so the two
			' branches differ only in the message box.
			Acc_Flg = False
			If Mark_Type = 78 Then
				AxisControll(0).Dsp_Pos_FC_Stop = False
				AxisControll(0).Dsp_Pos_FC(30)
			End If
		Else
			Acc_Flg = False
			If Mark_Type = 78 Then
				AxisControll(0).Dsp_Pos_FC_Stop = False
				AxisControll(0).Dsp_Pos_FC(30)
			End If
		End If

	End Sub
End Class
