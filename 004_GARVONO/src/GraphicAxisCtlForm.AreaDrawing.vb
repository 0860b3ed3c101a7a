Option Strict Off
Option Explicit On
Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picture coordinates are the units of G_PctArea / G_PctAreaZ after their ScaleTransform:
    ''' CurArea(0) across PctArea, CurArea(1) down PctArea, CurArea(2) down PctAreaZ, from the top
    ''' left corner. The visible area of an axis is CurOffset to CurOffset + CurArea. With AxisDir
    ''' True X grows to the right and Y and Z grow upwards; False turns that axis round.
    ''' </summary>
    Private Sub ConvZahyoToPctZahyo(ByVal Axis As Short, ByVal Zahyo As Double, ByRef PctZahyo As Single)
        If (Axis = 0) = GraphicAxisCtl.AxisDir(CtlNum, Axis) Then
            PctZahyo = Zahyo - CurOffset(Axis)
        Else
            PctZahyo = CurOffset(Axis) + CurArea(Axis) - Zahyo
        End If
    End Sub

    ''' <summary>
    ''' Inverse of ConvZahyoToPctZahyo for a mouse position in pixels, rounded for the axis unit
    ''' as the area and offset are (NumRound: whole pulses), so that a click moves by whole pulses.
    ''' </summary>
    Private Function ConvCursorToZahyo(ByVal Axis As Short, ByVal Cursor As Single) As Double
        Dim Pct As Double = Cursor * CurArea(Axis) / PctSize(Axis)
        Dim unit As String = "パルス"
        If AxisControll(Axis).AxisNo <> 0 Then unit = EnvController.unit(CtlNum, AxisControll(Axis).AxisNo)
        If (Axis = 0) = GraphicAxisCtl.AxisDir(CtlNum, Axis) Then
            ConvCursorToZahyo = NumRound(CurOffset(Axis) + Pct, unit)
        Else
            ConvCursorToZahyo = NumRound(CurOffset(Axis) + CurArea(Axis) - Pct, unit)
        End If
    End Function

    Private Function ConvCursorToPctZahyo(ByVal Axis As Short, ByVal Cursor As Single) As Single
        ConvCursorToPctZahyo = Cursor * CurArea(Axis) / PctSize(Axis)
    End Function

    ''' <summary>
    ''' Pixels over which an axis shows CurArea: PctArea's width for X, its height for Y, and
    ''' PctAreaZ's height for Z.
    ''' </summary>
    Private Function PctSize(ByVal Axis As Short) As Integer
        If Axis = 0 Then
            PctSize = PctArea.Width
        ElseIf Axis = 1 Then
            PctSize = PctArea.Height
        Else
            PctSize = PctAreaZ.Height
        End If
    End Function

    Private Function PctPixel(ByVal Axis As Short, ByVal PctZahyo As Single) As Single
        PctPixel = PctZahyo * PctSize(Axis) / CurArea(Axis)
    End Function

    ''' <summary>
    ''' The plots are drawn into their Image, so that they keep what is drawn; Image = Nothing
    ''' clears a plot.
    ''' </summary>
    Private Function PctImage(ByVal Pct As PictureBox) As Image
        If Pct.Image Is Nothing Then Pct.Image = New Bitmap(Pct.Width, Pct.Height)
        PctImage = Pct.Image
    End Function

    ''' <summary>
    ''' X and Y are picture coordinates; the Z plot is scaled in Y only, so its X is in pixels.
    ''' </summary>
    Private Sub DrawPoint(ByVal Pct As PictureBox, ByVal X As Single, ByVal Y As Single, ByVal Color As Integer)
        Dim PX, PY As Single
        If Pct Is PctAreaZ Then
            PX = X
            PY = PctPixel(2, Y)
        Else
            PX = PctPixel(0, X)
            PY = PctPixel(1, Y)
        End If
        Using G As Graphics = Graphics.FromImage(PctImage(Pct)), B As New SolidBrush(ColorTranslator.FromOle(Color))
            G.FillEllipse(B, PX - 3, PY - 3, 7, 7)
        End Using
        Pct.Invalidate()
    End Sub

    Private Sub DispZeroLine(ByVal Pct As PictureBox)
        Dim PctZahyo As Single
        Dim Pixel As Single
        Using G As Graphics = Graphics.FromImage(PctImage(Pct)), P As New Pen(ColorTranslator.FromOle(GraphicAxisCtl.GridJikuColor(CtlNum)))
            If Pct Is PctArea Then
                Call ConvZahyoToPctZahyo(0, 0, PctZahyo)
                Pixel = PctPixel(0, PctZahyo)
                If Pixel >= 0 And Pixel <= Pct.Width Then G.DrawLine(P, Pixel, 0, Pixel, Pct.Height)
                Call ConvZahyoToPctZahyo(1, 0, PctZahyo)
                Pixel = PctPixel(1, PctZahyo)
            Else
                Call ConvZahyoToPctZahyo(2, 0, PctZahyo)
                Pixel = PctPixel(2, PctZahyo)
            End If
            If Pixel >= 0 And Pixel <= Pct.Height Then G.DrawLine(P, 0, Pixel, Pct.Width, Pixel)
        End Using
        Pct.Invalidate()
    End Sub

    ''' <summary>
    ''' Lines at the multiples of GridInterval inside the visible area, when the grid is on. The
    ''' line at 0 is left to DispZeroLine, which draws before this.
    ''' </summary>
    Private Sub DispGrid(ByVal Pct As PictureBox)
        Dim Interval As Double = GraphicAxisCtl.GridInterval(CtlNum)
        Dim Axis As Short
        Dim K As Long
        Dim PctZahyo As Single
        Dim Pixel As Single

        If GraphicAxisCtl.Grid(CtlNum) = False Then Exit Sub
        Using G As Graphics = Graphics.FromImage(PctImage(Pct)), P As New Pen(ColorTranslator.FromOle(GraphicAxisCtl.GridColor(CtlNum)))
            For Axis = 0 To 2
                If (Axis = 2) = (Pct Is PctAreaZ) Then
                    For K = CLng(Math.Ceiling(CurOffset(Axis) / Interval)) To CLng(Math.Floor((CurOffset(Axis) + CurArea(Axis)) / Interval))
                        If K <> 0 Then
                            Call ConvZahyoToPctZahyo(Axis, K * Interval, PctZahyo)
                            Pixel = PctPixel(Axis, PctZahyo)
                            If Axis = 0 Then
                                G.DrawLine(P, Pixel, 0, Pixel, Pct.Height)
                            Else
                                G.DrawLine(P, 0, Pixel, Pct.Width, Pixel)
                            End If
                        End If
                    Next K
                End If
            Next Axis
        End Using
        Pct.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the stage coordinates at the top left corner and at the bottom right corner of the
    ''' plots (X, Y from PctArea, Z from PctAreaZ).
    ''' </summary>
    Private Sub DispCurArea()
        LblArea.Text = "Area (" & ConvCursorToZahyo(0, 0) & " , " & ConvCursorToZahyo(1, 0) & " , " & ConvCursorToZahyo(2, 0) & ") ~ (" _
            & ConvCursorToZahyo(0, PctArea.Width) & " , " & ConvCursorToZahyo(1, PctArea.Height) & " , " & ConvCursorToZahyo(2, PctAreaZ.Height) & ")"
    End Sub

    ''' <summary>
    ''' The multiple of Interval nearest to Value, worked in Decimal: 1234 with 100 gives 1200,
    ''' 0.000123 with 0.00005 gives 0.0001.
    ''' </summary>
    Private Function GetNearVal(ByVal Value As Double, ByVal Interval As Double) As Double
        GetNearVal = Math.Round(CDec(Value) / CDec(Interval), MidpointRounding.AwayFromZero) * CDec(Interval)
    End Function

    ''' <summary>
    ''' Rounds a display area or offset for the axis unit: whole pulses, three decimals otherwise.
    ''' </summary>
    Private Function NumRound(ByVal Value As Double, ByVal Unit As String) As Double
        If InStr(1, Unit, "パルス") <> 0 Or InStr(1, Unit, "ﾊﾟﾙｽ") <> 0 Or InStr(1, Unit, "Pulse") <> 0 Then
            NumRound = Math.Round(CDec(Value), 0, MidpointRounding.AwayFromZero)
        Else
            NumRound = Math.Round(CDec(Value), 3, MidpointRounding.AwayFromZero)
        End If
    End Function

    ''' <summary>
    ''' The memory point grid, laid out as the fixed row and column of the older grid control:
    ''' column 0 holds the labels, columns 1 to MemoryNum the points, row 0 their numbers and rows
    ''' 1 to 3 their X, Y and Z.
    ''' </summary>
    Private Sub ReadyDGV1()
        Dim Index As Short
        On Error GoTo errHandle
        With DGV1
            .Rows.Clear()
            .Columns.Clear()
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .MultiSelect = False
            .ColumnCount = GraphicAxisCtl.MemoryNum(CtlNum) + 1
            .RowCount = 4
            For Index = 0 To .ColumnCount - 1
                .Columns(Index).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(Index).Width = 70
                .Item(Index, 0).Value = CStr(Index)
            Next
            .Columns(0).Width = 30
            .Columns(0).ReadOnly = True
            .Columns(0).Frozen = True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
            .Rows(0).ReadOnly = True
            .Rows(0).DefaultCellStyle.BackColor = SystemColors.Control
            If Language = True Then .Item(0, 0).Value = "№" Else .Item(0, 0).Value = "No."
            .Item(0, 1).Value = "X"
            .Item(0, 2).Value = "Y"
            .Item(0, 3).Value = "Z"
            .CurrentCell = .Item(1, 1)
        End With
        Exit Sub
errHandle:
        Call MsgBox("[ReadyDGV1]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
    End Sub

    ''' <summary>
    ''' Load draws nothing on the plots; once it has finished without error, zoom * 1 draws them
    ''' (zero lines, grid, current position, area).
    ''' </summary>
    Private Sub GraphicAxisCtlForm_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        If FormLoadFlg = False Then _OptZoom_0.Checked = True
    End Sub

    Private Sub PctAreaZ_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctAreaZ.MouseMove
        Dim PctZ As Double

        If AxisControll(2).AxisNo = 0 Then
            PctZ = CurZ
        Else
            PctZ = ConvCursorToZahyo(2, eventArgs.Y)
        End If
        LblCursor.Text = "Cursor (" & CurX & " , " & CurY & " , " & PctZ & ")"
    End Sub

    ''' <summary>
    ''' A click in the Z plot moves Z there, as PctArea_MouseUp does for X and Y.
    ''' </summary>
    Private Sub PctAreaZ_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PctAreaZ.MouseUp
        Dim PctZ As Single
        Dim PntZ As Double
        Dim tmpAxisNum As Short

        If Check_2Acc() = False Then Exit Sub

        If AxisControll(2).AxisNo = 0 Then
            Call ConvZahyoToPctZahyo(2, CurZ, PctZ)
        Else
            PntZ = ConvCursorToZahyo(2, eventArgs.Y)
            PctZ = ConvCursorToPctZahyo(2, eventArgs.Y)
            If GraphicAxisCtl.Snap(CtlNum) = True Then
                PntZ = GetNearVal(PntZ, GraphicAxisCtl.GridInterval(CtlNum))
                Call ConvZahyoToPctZahyo(2, PntZ, PctZ)
            End If
        End If

        Call DrawPoint(PctAreaZ, X_forPctAreaZ, PctZ, &HFF00FF)

        If AxisControll(2).AxisNo <> 0 Then
            If Mark_Type = 76 Then
                tmpAxisNum = AxisControll(2).AxisNo
                AxisControll(2).AxisNo = AxisControll(2).AxisNo - 1
                If AxisControll(2).Move(PntZ) = False Then
                    If Language Then
                        MsgBox("移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
                AxisControll(2).AxisNo = tmpAxisNum
            Else
                If AxisControll(2).Move(CDec(PntZ) - CDec(CurZ)) = False Then
                    If Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            End If
        End If
        If Mark_Type = 77 Then
            Threading.Thread.Sleep(50)
            AxisControll(2).Wait_Ready_RM102()
        End If
        Acc_Flg = False

        Call DrawPoint(PctAreaZ, X_forPctAreaZ, PctZ, &HFFFFFF)
        Call DispZeroLine(PctAreaZ)
        Call DispGrid(PctAreaZ)
        Call ConvZahyoToPctZahyo(2, CurZ, PctZ)
        Call DrawPoint(PctAreaZ, X_forPctAreaZ, PctZ, &HFFFF00)
        PctAreaZ.Refresh()
    End Sub

    ''' <summary>
    ''' The axis classes write each new position into _TextCurrentPos_0 to 2 (Set_Cpos) while a
    ''' move runs; CurX, CurY and CurZ follow it and the current position mark moves with it.
    ''' Load reads the positions itself once the plots are ready.
    ''' </summary>
    Private Sub _TextCurrentPos_XY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextCurrentPos_0.TextChanged, _TextCurrentPos_1.TextChanged
        Dim PctX, PctY As Single
        If FormLoadFlg = True Then Exit Sub
        Call ConvZahyoToPctZahyo(0, CurX, PctX)
        Call ConvZahyoToPctZahyo(1, CurY, PctY)
        Call DrawPoint(PctArea, PctX, PctY, ColorTranslator.ToOle(PctArea.BackColor))
        If eventSender Is _TextCurrentPos_0 Then
            CurX = Val(_TextCurrentPos_0.Text)
        Else
            CurY = Val(_TextCurrentPos_1.Text)
        End If
        Call DispZeroLine(PctArea)
        Call DispGrid(PctArea)
        Call ConvZahyoToPctZahyo(0, CurX, PctX)
        Call ConvZahyoToPctZahyo(1, CurY, PctY)
        Call DrawPoint(PctArea, PctX, PctY, &HFFFF00)
        PctArea.Refresh()
    End Sub

    Private Sub _TextCurrentPos_2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextCurrentPos_2.TextChanged
        Dim PctZ As Single
        If FormLoadFlg = True Then Exit Sub
        Call ConvZahyoToPctZahyo(2, CurZ, PctZ)
        Call DrawPoint(PctAreaZ, X_forPctAreaZ, PctZ, ColorTranslator.ToOle(PctAreaZ.BackColor))
        CurZ = Val(_TextCurrentPos_2.Text)
        Call DispZeroLine(PctAreaZ)
        Call DispGrid(PctAreaZ)
        Call ConvZahyoToPctZahyo(2, CurZ, PctZ)
        Call DrawPoint(PctAreaZ, X_forPctAreaZ, PctZ, &HFFFF00)
        PctAreaZ.Refresh()
    End Sub
End Class
