' Rescales the X/Y picture and the Z picture to the zoom level picked by index, then redraws them
' centred on the current position. The loop sets the visible span CurArea and the step CurAreaMove
' for each of the three axes, and CurOffset is computed from CurArea afterwards. Moving the mouse
' over the X/Y picture shows coordinates for X and Y, and the current Z.
Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form

	Private Sub _OptZoom_CheckedChanged(ByVal index As Integer)
		Dim Z As Short
		Dim PctX, PctY, PctZ As Single
		Dim Area As Double
		Dim unit As String
		Dim Scale As Short

		G_PctArea.ResetTransform()
		G_PctAreaZ.ResetTransform()
		G_PctArea.Clear(PctArea.BackColor)
		G_PctAreaZ.Clear(PctAreaZ.BackColor)

		' Zoom doubles per step: index 2 gives 4, so a full area of 100 shows 25.
		Scale = CInt(2 ^ index) '現在の表示エリア倍率は2^opt
		For Z = 0 To 2 Step 1
			' Axis number 0 is rounded with the pulse unit.
			If AxisControll(Z).AxisNo = 0 Then
				unit = "パルス"
			Else
				unit = StdModule.Envcontroller.unit(CtlNum, AxisControll(Z).AxisNo)
			End If
			Area = GraphicAxisCtl.Area(CtlNum, Z) / Scale
			CurArea(Z) = NumRound(Area, unit)
			' The move step is a quarter of the visible span: 25 gives 6.25 before rounding.
			Area = CurArea(Z) / 4
			CurAreaMove(Z) = NumRound(Area, unit)
		Next Z

		G_PctArea.ScaleTransform(PctArea.Width / CurArea(0), PctArea.Height / CurArea(1))
		' The Z picture is scaled only vertically.
		G_PctAreaZ.ScaleTransform(1, PctAreaZ.Height / CurArea(2))

		If AxisControll(0).AxisNo = 0 Then
			unit = "パルス"
		Else
			unit = StdModule.Envcontroller.unit(CtlNum, AxisControll(0).AxisNo)
		End If
		' Each axis's left/bottom edge is half the span below its current value: CurX 50, span 25
		' gives 37.5.
		Area = CurX - CurArea(0) / 2
		CurOffset(0) = NumRound(Area, unit)

		If AxisControll(1).AxisNo = 0 Then
			unit = "パルス"
		Else
			unit = StdModule.Envcontroller.unit(CtlNum, AxisControll(1).AxisNo)
		End If
		Area = CurY - CurArea(1) / 2
		CurOffset(1) = NumRound(Area, unit)

		If AxisControll(2).AxisNo = 0 Then
			unit = "パルス"
		Else
			unit = StdModule.Envcontroller.unit(CtlNum, AxisControll(2).AxisNo)
		End If
		Area = CurZ - CurArea(2) / 2
		CurOffset(2) = NumRound(Area, unit)

		PctArea.Image = Nothing
		PctAreaZ.Image = Nothing

		DispZeroLine(PctArea)
		DispGrid(PctArea)

		DispZeroLine(PctAreaZ)
		DispGrid(PctAreaZ)

		ConvZahyoToPctZahyo(0, CurX, PctX)
		ConvZahyoToPctZahyo(1, CurY, PctY)
		DrawPoint(PctArea, PctX, PctY, &HFFFF00)

		ConvZahyoToPctZahyo(2, CurZ, PctZ)
		DrawPoint(PctAreaZ, X_forPctAreaZ, PctZ, &HFFFF00)

		DispCurArea()

	End Sub

	Private Sub PctArea_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctArea.MouseMove
		Dim PctX, PctY As Double
		Dim Z As Short
		Dim ConvX, ConvY As Single	'マウスポインタの座標

		' With axis number 0, the current position is shown instead of the pointer.
		If AxisControll(0).AxisNo = 0 Then
			PctX = CurX
		Else
			Z = 0
			ConvX = eventArgs.X
			PctX = ConvCursorToZahyo(Z, ConvX)
		End If
		If AxisControll(1).AxisNo = 0 Then
			PctY = CurY
		Else
			Z = 1
			ConvY = eventArgs.Y
			PctY = ConvCursorToZahyo(Z, ConvY)
		End If
		LblCursor.Text = "Cursor (" & PctX & " , " & PctY & " , " & CurZ & ")"
	End Sub
End Class
