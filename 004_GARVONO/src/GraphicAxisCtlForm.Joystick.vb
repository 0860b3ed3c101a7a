' Implements jog buttons that move the X, Y and Z axes on a graphic axis-control form while a
' button is held. On mouse-down, GetMoveVal turns the axis index and the button index into a
' signed amount, and Mark_Type then picks how AxisControll moves. Mode 76 runs a continuous
' forward or backward move. Mode 77 runs a relative move and waits for it to finish. Any other
' mode runs a relative move with an extra False argument. On mouse-up, the matching stop flag is
' set and the position marker is redrawn, so each mouse-down must clear that flag before motion
' starts.
Option Strict Off
Option Explicit On

Imports System.Threading

Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form
	
    'UPGRADE_WARNING: イベント CmdXMove.MouseDown にはデザイナ コードの単一イベント ハンドラが必要です。
    'イベント ハンドラを変更します。
    Private Sub _CmdXMove_MouseDown(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' Converts values to the older style: MouseButtons.Left (&H100000) \ &H100000 gives 1,
        ' Keys.Shift (&H10000) \ &H10000 gives 1, and pixels times 15 give twips.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15

        Dim MVal As Double
        Dim BkupAxis As Short

        ' When Check_2Acc is False the press does nothing, so no stop flag is cleared and no
        ' motion starts.
        If Check_2Acc = False Then Exit Sub

        ' Axis index 0 is X, and index is the button pressed (0 or 1), which GetMoveVal maps to a
        ' direction.
        MVal = GetMoveVal(0, index)

        If Mark_Type = 76 Then
            'ＣＸY時、Ｘ軸を2acc以上に設定した時の不具合修正
            BkupAxis = AxisControll(0).AxisNo
            ' MoveFwd and MoveBkwd act on AxisNo minus one in this mode, so the number is lowered
            ' for the call and put back from BkupAxis right after. Later calls would otherwise
            ' address the wrong axis.
            AxisControll(0).AxisNo = AxisControll(0).AxisNo - 1
            ' Cleared before starting so the continuous move keeps running until mouse-up sets
            ' WR_Move_Stp to True.
            ECC_Module.WR_Move_Stp = False
            ' In mode 76 GetMoveVal returns only +1 or -1, so only the sign picks the direction
            ' here.
            If MVal > 0 Then
                Call AxisControll(0).MoveFwd()
            Else
                Call AxisControll(0).MoveBkwd()
            End If
            AxisControll(0).AxisNo = BkupAxis
            Acc_Flg = False
        Else
            ' Cleared first so the Move_Stop_Flg = True set on mouse-up is the only thing that
            ' halts this move.
            AxisControll(0).Move_Stop_Flg = False
            If Mark_Type = 77 Then
                ' Move returns False on failure. Language True shows the built-in message, and
                ' otherwise the resource string str1019 is shown.
                If AxisControll(0).Move(MVal) = False Then
                    If Language = True Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    End If
                End If
            Else
                'CUPに別途設定可能な速度（ZZV）で移動する　MOD1.137(a)
                If AxisControll(0).Move(MVal, , , , False) = False Then
                    If Language = True Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    End If
                End If
            End If
            ' Only mode 77 waits. It pauses 50 ms and then blocks in Wait_Ready_RM102, which holds
            ' the UI thread until the axis reports ready.
            If Mark_Type = 77 Then
                '仕様書(c2)#2.9.6　(5)移動完了待ちは相対移動の場合のみ必須　h11.3.6
                '相対移動完了待ちかつ２オートのときのみ移動完了待ち機能を入れる　Mod0.02.07
                System.Threading.Thread.Sleep(50)
                AxisControll(0).Wait_Ready_RM102()
            End If
            ' Acc_Flg is cleared on both the mode 76 path and the relative-move path once the move
            ' has been issued.
            Acc_Flg = False
        End If
        Exit Sub
    End Sub
	
    'UPGRADE_WARNING: イベント CmdXMove.MouseUp にはデザイナ コードの単一イベント ハンドラが必要です。
    'イベント ハンドラを変更します。
    Private Sub _CmdXMove_MouseUp(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y
        Dim PctX, PctY As Single

        '仕様書(c2)#2.9.6　(5)Ｕ　h11.3.6
        If Mark_Type = 76 Then
            ' Mode 76 stops through the shared ECC_Module.WR_Move_Stp flag, and other modes stop
            ' through this axis's own Move_Stop_Flg, matching the flag cleared on mouse-down.
            ECC_Module.WR_Move_Stp = True '★Core11.3.30
        Else
            'Core11.3.24
            AxisControll(0).Move_Stop_Flg = True
        End If

        ' The zero line and the grid are redrawn before the point so the marker is drawn on top of
        ' them.
        Call DispZeroLine(PctArea)
        Call DispGrid(PctArea)

        ' CurX and CurY are mapped to picture coordinates with axis index 0 for X and 1 for Y, so
        ' the marker shows the current XY position.
        Call ConvZahyoToPctZahyo(0, CurX, PctX)
        Call ConvZahyoToPctZahyo(1, CurY, PctY)
        Call DrawPoint(PctArea, PctX, PctY, &HFFFF00)

        ' Refresh forces the picture box to repaint at once.
        PctArea.Refresh()

        Exit Sub
    End Sub

    ''' <summary>
    ''' Each wrapper passes a fixed button index: 0 for _CmdYMove_0 and 1 for _CmdYMove_1.
    ''' </summary>
    Private Sub _CmdYMove_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdYMove_0.MouseDown
        _CmdYMove_MouseDown(0, eventArgs)
    End Sub
    Private Sub _CmdYMove_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdYMove_0.MouseUp
        _CmdYMove_MouseUp(0, eventArgs)
    End Sub
    Private Sub _CmdYMove_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdYMove_1.MouseDown
        _CmdYMove_MouseDown(1, eventArgs)
    End Sub
    Private Sub _CmdYMove_1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdYMove_1.MouseUp
        _CmdYMove_MouseUp(1, eventArgs)
    End Sub

    ''' <summary>
    ''' Follows the same steps as the X mouse-down, but on AxisControll(1) with GetMoveVal axis
    ''' index 1.
    ''' </summary>
    Private Sub _CmdYMove_MouseDown(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15

        Dim MVal As Double
        Dim BkupAxis As Short

        If Check_2Acc = False Then Exit Sub

        MVal = GetMoveVal(1, index)

        If Mark_Type = 76 Then
            'ＣＸY時、Ｘ軸を2acc以上に設定した時の不具合修正
            BkupAxis = AxisControll(1).AxisNo
            ' The axis number is lowered for the mode 76 move and restored from BkupAxis just
            ' below.
            AxisControll(1).AxisNo = AxisControll(1).AxisNo - 1
            ECC_Module.WR_Move_Stp = False
            If MVal > 0 Then
                Call AxisControll(1).MoveFwd()
            Else
                Call AxisControll(1).MoveBkwd()
            End If
            AxisControll(1).AxisNo = BkupAxis
            Acc_Flg = False
        Else
            AxisControll(1).Move_Stop_Flg = False
            If Mark_Type = 77 Then
                If AxisControll(1).Move(MVal) = False Then
                    If Language = True Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    End If
                End If
            Else
                'CUPに別途設定可能な速度（ZZV）で移動する　MOD1.137(a)
                If AxisControll(1).Move(MVal, , , , False) = False Then
                    If Language = True Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    End If
                End If
            End If
            ' As for X, only mode 77 waits 50 ms and then blocks until the Y axis is ready.
            If Mark_Type = 77 Then
                '仕様書(c2)#2.9.6　(5)移動完了待ちは相対移動の場合のみ必須　h11.3.6
                '相対移動完了待ちかつ２オートのときのみ移動完了待ち機能を入れる　Mod0.02.07
                System.Threading.Thread.Sleep(50)
                AxisControll(1).Wait_Ready_RM102()
            End If
            Acc_Flg = False
        End If
        Exit Sub

    End Sub
	
	
	''' <summary>
	''' Stops the Y axis, then redraws the same shared XY picture as the X mouse-up.
	''' </summary>
	Private Sub _CmdYMove_MouseUp(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		Dim PctX, PctY As Single
		
        '仕様書(c2)#2.9.6　(5)Ｕ　h11.3.6
        If Mark_Type = 76 Then
            ECC_Module.WR_Move_Stp = True '★Core11.3.30
        Else
            'Core11.3.24
            AxisControll(1).Move_Stop_Flg = True
        End If
		
		Call DispZeroLine(PctArea)
		Call DispGrid(PctArea)
		
		Call ConvZahyoToPctZahyo(0, CurX, PctX)
		Call ConvZahyoToPctZahyo(1, CurY, PctY)
		Call DrawPoint(PctArea, PctX, PctY, &HFFFF00)
		
		PctArea.Refresh()
		
	End Sub

    ''' <summary>
    ''' The Z wrappers likewise pass button index 0 or 1.
    ''' </summary>
    Private Sub _CmdZMove_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdZMove_0.MouseDown
        _CmdZMove_MouseDown(0, eventArgs)
    End Sub
    Private Sub _CmdZMove_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdZMove_0.MouseUp
        _CmdZMove_MouseUp(0, eventArgs)
    End Sub
    Private Sub _CmdZMove_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdZMove_1.MouseDown
        _CmdZMove_MouseDown(1, eventArgs)
    End Sub
    Private Sub _CmdZMove_1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdZMove_1.MouseUp
        _CmdZMove_MouseUp(1, eventArgs)
    End Sub

    ''' <summary>
    ''' Follows the same steps as X and Y, but on AxisControll(2) with GetMoveVal axis index 2.
    ''' </summary>
    Private Sub _CmdZMove_MouseDown(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15

        Dim MVal As Double
        Dim BkupAxis As Short

        If Check_2Acc = False Then Exit Sub

        MVal = GetMoveVal(2, index)

        If Mark_Type = 76 Then
            'ＣＸY時、Ｘ軸を2acc以上に設定した時の不具合修正
            BkupAxis = AxisControll(2).AxisNo
            ' The Z axis number is likewise lowered for the continuous move and restored from
            ' BkupAxis.
            AxisControll(2).AxisNo = AxisControll(2).AxisNo - 1
            ECC_Module.WR_Move_Stp = False
            If MVal > 0 Then
                Call AxisControll(2).MoveFwd()
            Else
                Call AxisControll(2).MoveBkwd()
            End If
            AxisControll(2).AxisNo = BkupAxis
            Acc_Flg = False
        Else
            AxisControll(2).Move_Stop_Flg = False
            If Mark_Type = 77 Then
                If AxisControll(2).Move(MVal) = False Then
                    If Language = True Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    End If
                End If
            Else
                'CUPに別途設定可能な速度（ZZV）で移動する　MOD1.137(a)
                If AxisControll(2).Move(MVal, , , , False) = False Then
                    If Language = True Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                    End If
                End If
            End If
            If Mark_Type = 77 Then
                '仕様書(c2)#2.9.6　(5)移動完了待ちは相対移動の場合のみ必須　h11.3.6
                '相対移動完了待ちかつ２オートのときのみ移動完了待ち機能を入れる　Mod0.02.07
                System.Threading.Thread.Sleep(50)
                AxisControll(2).Wait_Ready_RM102()
            End If
            Acc_Flg = False
        End If
        Exit Sub
    End Sub
	
	
	''' <summary>
	''' Stops the Z axis and redraws the separate Z picture PctAreaZ.
	''' </summary>
	Private Sub _CmdZMove_MouseUp(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		Dim PctY As Single
		
        '仕様書(c2)#2.9.6　(5)Ｕ　h11.3.6
        If Mark_Type = 76 Then
            ECC_Module.WR_Move_Stp = True '★Core11.3.30
        Else
            'Core11.3.24
            AxisControll(2).Move_Stop_Flg = True
        End If
		
		Call DispZeroLine(PctAreaZ)
		Call DispGrid(PctAreaZ)
		
		' Only the vertical coordinate comes from CurZ. The horizontal position stays fixed at
		' X_forPctAreaZ because the Z plot is one-dimensional.
		Call ConvZahyoToPctZahyo(2, CurZ, PctY)
		Call DrawPoint(PctAreaZ, X_forPctAreaZ, PctY, &HFFFF00)
		
		PctAreaZ.Refresh()
		
	End Sub
	
	''' <summary>
	''' Returns a signed move amount for axis XYZ (0 to 2) and button index (0 or 1).
	''' AxisDir(CtlNum, XYZ) flips which button means positive.
	''' </summary>
	Private Function GetMoveVal(ByRef XYZ As Short, ByRef index As Short) As Double
		Dim MVal As Double
		
		' In mode 76 the result is only a direction, +1 or -1, used by the continuous move.
		If Mark_Type = 76 Then
			If index = 0 Then
				If GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True Then
					MVal = 1
				Else
					MVal = -1
				End If
			Else
				If GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True Then
					MVal = -1
				Else
					MVal = 1
				End If
			End If
        Else
            If (index = 0) Then
                If (GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True) Then
                    ' When Check_OPT_Dev is False the full mFRValue is used. Otherwise it is
                    ' reduced by the distance already on the target side of zero. Example: with
                    ' mFRValue 10 and CurrentPosition 3, the result is 7, so the move ends at 10.
                    ' From -3 the full 10 is used.
                    If Check_OPT_Dev(Mark_Type) = False Then
                        MVal = mFRValue(XYZ)
                    Else
                        If AxisControll(XYZ).CurrentPosition >= 0 Then
                            MVal = mFRValue(XYZ) - AxisControll(XYZ).CurrentPosition
                        Else
                            MVal = mFRValue(XYZ)
                        End If
                    End If
                Else
                    If Check_OPT_Dev(Mark_Type) = False Then
                        MVal = mFRValue(XYZ)
                    Else
                        ' For a negative target, the distance already below zero is subtracted.
                        ' Example: with position -3 and mFRValue 10, 7 is negated to -7, so the
                        ' move ends at -10.
                        If (AxisControll(XYZ).CurrentPosition <= 0) Then
                            MVal = mFRValue(XYZ) - Math.Abs(AxisControll(XYZ).CurrentPosition)
                        Else
                            MVal = mFRValue(XYZ)
                        End If
                    End If
                    ' Negated because this button with AxisDir False moves toward the negative
                    ' side.
                    MVal = MVal * -1
                End If
            Else
                ' Button 1 mirrors button 0: with AxisDir True it targets the negative side, so
                ' the part below zero is subtracted and the amount is negated.
                If (GraphicAxisCtl.AxisDir(CtlNum, XYZ) = True) Then
                    If Check_OPT_Dev(Mark_Type) = False Then
                        MVal = mFRValue(XYZ)
                    Else
                        If (AxisControll(XYZ).CurrentPosition <= 0) Then
                            MVal = mFRValue(XYZ) - Math.Abs(AxisControll(XYZ).CurrentPosition)
                        Else
                            MVal = mFRValue(XYZ)
                        End If
                    End If
                    MVal = MVal * -1
                Else
                    ' With AxisDir False, button 1 targets the positive side in the same way as
                    ' button 0 with AxisDir True.
                    If Check_OPT_Dev(Mark_Type) = False Then
                        MVal = mFRValue(XYZ)
                    Else
                        If AxisControll(XYZ).CurrentPosition >= 0 Then
                            MVal = mFRValue(XYZ) - AxisControll(XYZ).CurrentPosition
                        Else
                            MVal = mFRValue(XYZ)
                        End If
                    End If
                End If
            End If
        End If
		
		' In modes other than 76, the result is mFRValue minus the distance already covered on the
		' target side when Check_OPT_Dev is True.
		GetMoveVal = MVal
		
	End Function
End Class
