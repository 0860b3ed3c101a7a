' Turns a mouse release on the plot area into an axis move and then redraws the plot. The click
' position is converted into axis coordinates for the axes bound to AxisControll(0) (horizontal)
' and AxisControll(1) (vertical), and can optionally be snapped to the grid. The result is stored
' per axis number, as an absolute target when Mark_Type is 76 and as an offset from CurX/CurY
' otherwise. Mark_Type then decides whether the move goes to AllAxisControll or to the individual
' axis objects. The handler runs only while Check_2Acc is set, and it clears Acc_Flg after the
' moves.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form
	
	Private Sub PctArea_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctArea.MouseUp
		
		' Loop counter; it is reused for the slots 1 to 8 of AddPoi and then for the axis indexes
		' 0 to 3.
		Dim x As Short
		' Slots 1 to 8 are indexed by axis number, so a click fills only the slots of the one or
		' two assigned axes and the rest stay 0; slot 0 is never used.
		Dim AddPoi(8) As Double
		Dim X_Piti As Double
		Dim Y_Piti As Double
		Dim All_Move As Boolean
		Dim PctX, PctY As Single
        Dim tmpAxisNum As Short
        Dim PntX, PntY As Double
        Dim res As Double
        Dim Diff As Object

        ' Clicks are ignored unless Check_2Acc allows them.
        If Check_2Acc = False Then Exit Sub

        ' With no horizontal axis assigned, the marker uses the current X, so the point moves only
        ' vertically; PntX stays 0 but is never read in that case.
        If AxisControll(0).AxisNo = 0 Then
            '軸未割り当て
            Call ConvZahyoToPctZahyo(0, StdGraphicModule.CurX, PctX)
        Else
            PntX = ConvCursorToZahyo(0, CInt(eventArgs.X))
            PctX = ConvCursorToPctZahyo(0, CInt(eventArgs.X))
            ' With snapping on, the snapped coordinate replaces PntX, and the marker position is
            ' recomputed from it so that the drawn point matches the move target.
            If StdModule.GraphicAxisCtl.Snap(CtlNum) = True Then
                res = GetNearVal(PntX, StdModule.GraphicAxisCtl.GridInterval(CtlNum))
                PntX = res
                Call ConvZahyoToPctZahyo(0, res, PctX)
            End If
        End If

        If AxisControll(1).AxisNo = 0 Then
            '軸未割り当て
            Call ConvZahyoToPctZahyo(1, StdGraphicModule.CurY, PctY)
        Else
            PntY = ConvCursorToZahyo(1, CInt(eventArgs.Y))
            PctY = ConvCursorToPctZahyo(1, CInt(eventArgs.Y))
            If StdModule.GraphicAxisCtl.Snap(CtlNum) = True Then
                res = GetNearVal(PntY, StdModule.GraphicAxisCtl.GridInterval(CtlNum))
                PntY = res
                Call ConvZahyoToPctZahyo(1, res, PctY)
            End If
        End If

        Call DrawPoint(PctArea, PctX, PctY, &HFF00FF)

		For x = 1 To 8
			AddPoi(x) = 0
		Next x
		
		' Mark_Type 76 keeps absolute coordinates; every other type stores the distance from the
		' current position.
		If Mark_Type = 76 Then
			If AxisControll(0).AxisNo <> 0 Then
				AddPoi(AxisControll(0).AxisNo) = PntX
				X_Piti = PntX
			End If
			If AxisControll(1).AxisNo <> 0 Then
				AddPoi(AxisControll(1).AxisNo) = PntY
				Y_Piti = PntY
			End If
		Else
			If AxisControll(0).AxisNo <> 0 Then
				' The subtraction is done in Decimal. For example, PntX 12.5 and CurX 10 store 2.5
				' in the slot for this axis.
				Diff = CDec(PntX) - CDec(StdGraphicModule.CurX)
				AddPoi(AxisControll(0).AxisNo) = Diff
				X_Piti = Diff
			End If
			If AxisControll(1).AxisNo <> 0 Then
				Diff = CDec(PntY) - CDec(StdGraphicModule.CurY)
				AddPoi(AxisControll(1).AxisNo) = Diff
				Y_Piti = Diff
			End If
		End If
		
		' For Mark_Type 52 or 53, one combined move is used only when both axes are assigned and
		' share a GrpNo; otherwise each assigned axis moves on its own.
		If Mark_Type = 52 Or Mark_Type = 53 Then 
            If AxisControll(0).AxisNo <> 0 And AxisControll(1).AxisNo <> 0 Then
                If AxisControll(0).GrpNo = AxisControll(1).GrpNo Then
                    All_Move = True
                Else
                    All_Move = False
                End If
            Else
                All_Move = False
            End If
            If All_Move = True Then
                ' Only slots 1 and 2 are passed here, so the combined move covers axis numbers 1
                ' and 2.
                If AllAxisControll.MoveAllAxis(AddPoi(1), AddPoi(2)) = False Then
                    ' A true Language gives the Japanese message; otherwise the text comes from
                    ' the resource string.
                    If StdModule.Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            Else
                If AxisControll(0).AxisNo <> 0 Then
                    If AxisControll(0).Move(X_Piti) = False Then
                        If StdModule.Language Then
                            MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                    End If
                End If
                If AxisControll(1).AxisNo <> 0 Then
                    If AxisControll(1).Move(Y_Piti) = False Then
                        If StdModule.Language Then
                            MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                    End If
                End If

            End If
		    
		
		Else
			' For the types accepted by Check_Bio_Dev, slots 1 to 4 are rounded before a four-slot
			' combined move.
			If StdModule.Check_Bio_Dev(Mark_Type) = True Then '4軸チップ確認
				
				For x = 0 To 3
					
					If AxisControll(x).AxisNo <> 0 Then
						' Slot x+1 is rounded using the unit and pulse rate of the axis bound to
						' AxisControll(x). For an "mm" unit the step is the pulse rate divided by
						' 1000 (0.01 becomes 0.00001); for any other unit the step equals the
						' pulse rate.
						If StdModule.EnvController.Unit(CtlNum, CShort(AxisControll(x).AxisNo)) = "mm" Then 
                            Select Case StdModule.EnvController.PulseRate(CtlNum, CShort(AxisControll(x).AxisNo))
                                Case 0.01
                                    res = GetNearVal(AddPoi(x + 1), 0.00001)
                                Case 0.02
                                    res = GetNearVal(AddPoi(x + 1), 0.00002)
                                Case 0.05
                                    res = GetNearVal(AddPoi(x + 1), 0.00005)
                                Case 0.1
                                    res = GetNearVal(AddPoi(x + 1), 0.0001)
                            End Select
                            ' res keeps its last value when the pulse rate matches none of the
                            ' four cases.
                            AddPoi(x + 1) = res
                        Else
                            Select Case StdModule.EnvController.PulseRate(CtlNum, CShort(AxisControll(x).AxisNo))
                                Case 0.01
                                    res = GetNearVal(AddPoi(x + 1), 0.01)
                                Case 0.02
                                    res = GetNearVal(AddPoi(x + 1), 0.02)
                                Case 0.05
                                    res = GetNearVal(AddPoi(x + 1), 0.05)
                                Case 0.1
                                    res = GetNearVal(AddPoi(x + 1), 0.1)
                            End Select
                            AddPoi(x + 1) = res
                        End If
					End If
					
				Next 
				
                If AllAxisControll.MoveAllAxis(AddPoi(1), AddPoi(2), AddPoi(3), AddPoi(4)) = False Then
                    If StdModule.Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            ElseIf Mark_Type = 76 Then
                If AxisControll(0).AxisNo <> 0 Then
                    tmpAxisNum = AxisControll(0).AxisNo

                    AxisControll(0).AxisNo = AxisControll(0).AxisNo - 1
                    If AxisControll(0).Move(X_Piti) = False Then
                        If StdModule.Language Then
                            MsgBox("移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                    End If
                    AxisControll(0).AxisNo = tmpAxisNum
                End If
                If AxisControll(1).AxisNo <> 0 Then
                    tmpAxisNum = AxisControll(1).AxisNo

                    AxisControll(1).AxisNo = AxisControll(1).AxisNo - 1
                    If AxisControll(1).Move(Y_Piti) = False Then
                        If StdModule.Language Then
                            MsgBox("移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                    End If
                    AxisControll(1).AxisNo = tmpAxisNum
                End If
            ElseIf Mark_Type = 73 Then
                    ' Mark_Type 73 passes all eight slots, so any axis number from 1 to 8 can
                    ' move.
                    If AllAxisControll.MoveAllAxis(AddPoi(1), AddPoi(2), AddPoi(3), AddPoi(4), AddPoi(5), AddPoi(6), AddPoi(7), AddPoi(8)) = False Then
                        If StdModule.Language Then
                            MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                    End If
                Else
                    ' Every remaining type passes only slots 1 to 4.
                    If AllAxisControll.MoveAllAxis(AddPoi(1), AddPoi(2), AddPoi(3), AddPoi(4)) = False Then
                        If StdModule.Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            End If
        End If
        ' After the move is sent, Mark_Type 77 pauses for 50 ms and then blocks in
        ' Wait_Ready_RM102.
        If Mark_Type = 77 Then
            Threading.Thread.Sleep(50)
            AllAxisControll.Wait_Ready_RM102()
        End If
        ' Cleared after the move.
        Acc_Flg = False

        ' Paints over the target marker, then redraws the zero line and the grid, which that paint
        ' may have covered.
        Call DrawPoint(PctArea, PctX, PctY, &HFFFFFF)
        Call DispZeroLine(PctArea)
        Call DispGrid(PctArea)

        ' Recomputes the marker from CurX/CurY, so the new point reflects whatever position those
        ' values hold after the move.
        Call ConvZahyoToPctZahyo(0, StdGraphicModule.CurX, PctX)
        Call ConvZahyoToPctZahyo(1, StdGraphicModule.CurY, PctY)

        Call DrawPoint(PctArea, PctX, PctY, &HFFFF00)
        ' Refreshes the picture box so that the drawing shows.
        PctArea.Refresh()

    End Sub
End Class
