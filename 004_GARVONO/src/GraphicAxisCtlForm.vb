' Buttons on this form pan the area shown in two picture boxes, one plotting X against Y and one
' plotting Z alone, by changing the shared per-axis offsets in CurOffset. Each pan handler moves
' one offset by that axis's step in CurAreaMove. The sign comes from GraphicAxisCtl.AxisDir for
' control CtlNum. The handler then clears the affected picture, redraws its zero line and grid,
' converts the current position CurX, CurY, CurZ to picture coordinates, plots it and calls
' DispCurArea. The memory button copies the current position into the selected column of grid
' DGV1.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form

	'UPGRADE_NOTE: DefInt A-Z 変更済み :ステートメント 'DefInt A-Z' を再配置しました。
	'クラス モジュール : 値(Form1.Visual Basic) を参照

	'UPGRADE_NOTE: Private Sub 変更済み : Private の Sub Form_Resize() に名前を付けられませんでした。詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm をクリックしてください。
	Private Sub Set_Fontvalue()
		'UPGRADE_NOTE: エラーが発生しないことが判断された場合、On Error ステートメントがアンコメントされます。詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm をクリックしてください。
		On Error Resume Next
		'UPGRADE_ISSUE: フォーム プロパティ 'Font' が変更されません
		'UPGRADE_WARNING: Font より下位のオブジェクトのプロパティを参照すると、VB 6.0 では決定できない既定のプロパティが返される場合があります。詳細はヘルプを参照してください。
		'UPGRADE_ISSUE: Font プロパティは、Microsoft.VisualBasic.Compatibility.VB6 名前空間に移動されました。 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
		'UPGRADE_ISSUE: Font より下位のオブジェクトの新規プロパティは、 VB.Net でサポートされていない可能性があります。
		Dim ad As Byte = Me.Font.GdiCharSet
	End Sub
    
Private Sub CmdAreaCenter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaCenter.Click
	Dim PX As Single
	Dim PY As Single
	Dim PZ As Single
	' Each offset becomes minus half of that axis's area span; for example, a span of 200 gives an
	' offset of -100.
	CurOffset(0) = -CurArea(0) / 2
	CurOffset(1) = -CurArea(1) / 2
	CurOffset(2) = -CurArea(2) / 2

	' Both pictures are rebuilt here because all three offsets changed, whereas the other pan
	' handlers rebuild only the picture of the axis they moved.
	PctArea.Image = Nothing

	Call DispZeroLine(PctArea)
	Call DispGrid(PctArea)
	PctAreaZ.Image = Nothing

	Call DispZeroLine(PctAreaZ)
	Call DispGrid(PctAreaZ)
	Call ConvZahyoToPctZahyo(0, CurX, PX)
	Call ConvZahyoToPctZahyo(1, CurY, PY)
	' The marker is plotted after the zero line and grid, so it is drawn over them.
	Call DrawPoint(PctArea, PX, PY, &HFFFF00)
	Call ConvZahyoToPctZahyo(2, CurZ, PZ)
	' The Z picture shows a single vertical axis, so its marker uses the fixed horizontal position
	' X_forPctAreaZ.
	Call DrawPoint(PctAreaZ, X_forPctAreaZ, PZ, &HFFFF00)

	Call DispCurArea()
End Sub

Private Sub CmdAreaLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaLeft.Click
	Dim PX As Single
	Dim PY As Single

	' AxisDir sets which way the offset moves, so the button follows the axis orientation. With a
	' step of 10 and an offset of 0, Left gives -10 when AxisDir is True and 10 when it is False;
	' Right does the opposite.
	If GraphicAxisCtl.AxisDir(CtlNum, 0) = True Then
		CurOffset(0) = CurOffset(0) - CurAreaMove(0)
	Else
		CurOffset(0) = CurOffset(0) + CurAreaMove(0)
	End If

	PctArea.Image = Nothing

	Call DispZeroLine(PctArea)
	Call DispGrid(PctArea)
	Call ConvZahyoToPctZahyo(0, CurX, PX)
	Call ConvZahyoToPctZahyo(1, CurY, PY)
	Call DrawPoint(PctArea, PX, PY, &HFFFF00)

	Call DispCurArea()
End Sub

Private Sub CmdAreaRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaRight.Click
	Dim PX As Single
	Dim PY As Single

	If GraphicAxisCtl.AxisDir(CtlNum, 0) = True Then
		CurOffset(0) = CurOffset(0) + CurAreaMove(0)
	Else
		CurOffset(0) = CurOffset(0) - CurAreaMove(0)
	End If

	PctArea.Image = Nothing

	Call DispZeroLine(PctArea)
	Call DispGrid(PctArea)
	Call ConvZahyoToPctZahyo(0, CurX, PX)
	Call ConvZahyoToPctZahyo(1, CurY, PY)
	Call DrawPoint(PctArea, PX, PY, &HFFFF00)
	Call DispCurArea()
End Sub

Private Sub CmdAreaUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaUp.Click
	Dim PX As Single
	Dim PY As Single

	' Up adds the Y step when the Y direction flag is True and subtracts it otherwise, and Down
	' mirrors this pairing.
	If GraphicAxisCtl.AxisDir(CtlNum, 1) = True Then
		CurOffset(1) = CurOffset(1) + CurAreaMove(1)
	Else
		CurOffset(1) = CurOffset(1) - CurAreaMove(1)
	End If

	PctArea.Image = Nothing

	Call DispZeroLine(PctArea)
	Call DispGrid(PctArea)
	Call ConvZahyoToPctZahyo(0, CurX, PX)
	Call ConvZahyoToPctZahyo(1, CurY, PY)
	Call DrawPoint(PctArea, PX, PY, &HFFFF00)
	Call DispCurArea()
End Sub

Private Sub CmdAreaDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaDown.Click
	Dim PX As Single
	Dim PY As Single

	If GraphicAxisCtl.AxisDir(CtlNum, 1) = True Then
		CurOffset(1) = CurOffset(1) - CurAreaMove(1)
	Else
		CurOffset(1) = CurOffset(1) + CurAreaMove(1)
	End If

	PctArea.Image = Nothing

	Call DispZeroLine(PctArea)
	Call DispGrid(PctArea)
	Call ConvZahyoToPctZahyo(0, CurX, PX)
	Call ConvZahyoToPctZahyo(1, CurY, PY)
	Call DrawPoint(PctArea, PX, PY, &HFFFF00)
	Call DispCurArea()
End Sub

Private Sub CmdAreaZUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaZUp.Click
	Dim PZ As Single

	' Z uses the same pairing: Up adds the step when AxisDir for axis 2 is True, and ZDown
	' reverses it.
	If GraphicAxisCtl.AxisDir(CtlNum, 2) = True Then
		CurOffset(2) = CurOffset(2) + CurAreaMove(2)
	Else
		CurOffset(2) = CurOffset(2) - CurAreaMove(2)
	End If

	PctAreaZ.Image = Nothing

	Call DispZeroLine(PctAreaZ)
	Call DispGrid(PctAreaZ)
	Call ConvZahyoToPctZahyo(2, CurZ, PZ)
	Call DrawPoint(PctAreaZ, X_forPctAreaZ, PZ, &HFFFF00)
	Call DispCurArea()
End Sub

Private Sub CmdAreaZDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaZDown.Click
	Dim PZ As Single

	If GraphicAxisCtl.AxisDir(CtlNum, 2) = True Then
		CurOffset(2) = CurOffset(2) - CurAreaMove(2)
	Else
		CurOffset(2) = CurOffset(2) + CurAreaMove(2)
	End If

	PctAreaZ.Image = Nothing

	Call DispZeroLine(PctAreaZ)
	Call DispGrid(PctAreaZ)
	Call ConvZahyoToPctZahyo(2, CurZ, PZ)
	Call DrawPoint(PctAreaZ, X_forPctAreaZ, PZ, &HFFFF00)
	Call DispCurArea()
End Sub

Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
	Me.Close()
End Sub

Private Sub CmdMem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMem.Click
	Dim Samp As Short

	' Column 0 is excluded, so only columns after the first can receive a stored position.
	If DGV1.CurrentCell.ColumnIndex = 0 Then Exit Sub

	Samp = DGV1.CurrentCell.ColumnIndex

	' The current column index picks the target column, and rows 1 to 3 receive X, Y and Z in that
	' order, overwriting any earlier values there.
	DGV1.Item(Samp, 1).Value = CurX
	DGV1.Item(Samp, 2).Value = CurY
	DGV1.Item(Samp, 3).Value = CurZ

End Sub
End Class
