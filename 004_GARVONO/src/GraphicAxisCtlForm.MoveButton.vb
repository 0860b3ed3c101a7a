' Handles the move button by reading a target X, Y and Z from the grid column of the selected
' cell, marking that target on the plot areas, turning it into per-axis move amounts and sending
' them to motion calls chosen by Mark_Type. For Mark_Type 76 the amounts are the inputs
' themselves; otherwise they are the inputs minus CurX, CurY and CurZ. Axes are routed by the
' AxisNo and GrpNo of each AxisControll entry, and OMEC_AllGrp chooses the group moved together.
' After the moves the target mark is erased, the zero line and grid are redrawn, and the point for
' CurX, CurY and CurZ is plotted.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading

Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

    Private Sub CmdMove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMove.Click
        Dim Cur_X, Cur_Y, Cur_Z As Single
        Dim i_idx As Short
        Dim SubPulse(8) As Double
        Dim SubPulse_X, SubPulse_Y, SubPulse_Z As Double
        Dim INPUT_X As Double
        Dim INPUT_Y As Double
        Dim INPUT_Z As Double
        Dim Mainpulse(2), Subpulse2(2) As Double
        Dim Save_AxisNo As Short

        ' The column of the current cell selects the target, and rows 1, 2 and 3 of that column
        ' hold X, Y and Z.
        i_idx = DGV1.CurrentCell.ColumnIndex()

        ' Only a column with all three cells blank stops here, so a partly filled column still
        ' moves the axes.
        If (DGV1.Item(i_idx, 1).FormattedValue.ToString = "" And DGV1.Item(i_idx, 2).FormattedValue.ToString = "" And DGV1.Item(i_idx, 3).FormattedValue.ToString = "") Then
            Exit Sub
        End If

        '加速度データチェック
        If Check_2Acc() = False Then Exit Sub

        ' Val reads only the leading number of the text, so "12.5mm" gives 12.5.
        INPUT_X = Val(DGV1.Item(i_idx, 1).Value)
        INPUT_Y = Val(DGV1.Item(i_idx, 2).Value)
        INPUT_Z = Val(DGV1.Item(i_idx, 3).Value)
        ' When X has no axis assigned (AxisNo 0), the marker is placed at CurX instead of the
        ' input, because that axis will not move.
        If AxisControll(0).AxisNo = 0 Then Call ConvZahyoToPctZahyo(0, CurX, Cur_X) _
        Else Call ConvZahyoToPctZahyo(0, INPUT_X, Cur_X) '1998.11.24 chg
        If AxisControll(1).AxisNo = 0 Then Call ConvZahyoToPctZahyo(1, CurY, Cur_Y) _
        Else Call ConvZahyoToPctZahyo(1, INPUT_Y, Cur_Y) '1998.11.24 chg
        ' This target marker is painted over with &HFFFFFF after the move.
        Call DrawPoint(PctArea, Cur_X, Cur_Y, &HFF00FF) '1998.03.12 add
        ' Z is drawn on its own area at the fixed horizontal position X_forPctAreaZ, and only when
        ' a Z axis is assigned.
        If AxisControll(2).AxisNo <> 0 Then
            Call ConvZahyoToPctZahyo(2, INPUT_Z, Cur_Z)
            Call DrawPoint(PctAreaZ, X_forPctAreaZ, Cur_Z, &HFF00FF) '1998.03.12 add
        End If

        ' Other types move by the difference: an input X of 30 with CurX at 10 gives 20.
        If Mark_Type = 76 Then
            SubPulse_X = INPUT_X
            SubPulse_Y = INPUT_Y
            SubPulse_Z = INPUT_Z
        Else
            SubPulse_X = INPUT_X - CurX
            SubPulse_Y = INPUT_Y - CurY
            SubPulse_Z = INPUT_Z - CurZ
        End If

        ' Types 52 and 53 split the axes into two groups, placing each amount in Mainpulse for
        ' group 1 or Subpulse2 otherwise, at index AxisNo, so AxisNo must be 1 or 2 here.
        If Mark_Type = 52 Or Mark_Type = 53 Then
            ' i_idx is reused as a loop counter because the column index is no longer needed, and
            ' slot 0 is left unused.
            For i_idx = 1 To 2 Step 1
                Mainpulse(i_idx) = 0
                Subpulse2(i_idx) = 0
            Next

            If AxisControll(0).AxisNo <> 0 Then
                If AxisControll(0).GrpNo = 1 Then
                    Mainpulse(AxisControll(0).AxisNo) = SubPulse_X
                Else
                    Subpulse2(AxisControll(0).AxisNo) = SubPulse_X
                End If
            End If
            If AxisControll(1).AxisNo <> 0 Then
                If AxisControll(1).GrpNo = 1 Then
                    Mainpulse(AxisControll(1).AxisNo) = SubPulse_Y
                Else
                    Subpulse2(AxisControll(1).AxisNo) = SubPulse_Y
                End If
            End If
            If AxisControll(2).AxisNo <> 0 Then
                If AxisControll(2).GrpNo = 1 Then
                    Mainpulse(AxisControll(2).AxisNo) = SubPulse_Z
                Else
                    Subpulse2(AxisControll(2).AxisNo) = SubPulse_Z
                End If
            End If

            ' The group equal to OMEC_AllGrp moves both of its slots in one MoveAllAxis call, and
            ' any other value skips this joint move.
            If OMEC_AllGrp = 1 Then
                If AllAxisControll.MoveAllAxis(Mainpulse(1), Mainpulse(2)) = False Then
                    If Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            ElseIf OMEC_AllGrp = 2 Then
                If AllAxisControll.MoveAllAxis(Subpulse2(1), Subpulse2(2)) = False Then
                    If Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            End If
            ' Axes outside the OMEC_AllGrp group are then moved one at a time from their own slot,
            ' while axes inside it are skipped because they already moved.
            For i_idx = 0 To 2 Step 1
                If AxisControll(i_idx).AxisNo <> 0 AndAlso AxisControll(i_idx).GrpNo <> OMEC_AllGrp Then
                    If AxisControll(i_idx).GrpNo = 1 Then
                        If AxisControll(i_idx).Move(Mainpulse(AxisControll(i_idx).AxisNo)) = False Then
                            If Language Then
                                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                        End If
                    Else
                        If AxisControll(i_idx).Move(Subpulse2(AxisControll(i_idx).AxisNo)) = False Then
                            If Language Then
                                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                        End If
                    End If
                End If
            Next i_idx
        Else
            ' Other types use one array indexed by AxisNo 1 to 8, so unassigned slots stay 0 and
            ' two axes sharing an AxisNo leave only the later amount.
            For i_idx = 1 To 8 Step 1
                SubPulse(i_idx) = 0
            Next
            If AxisControll(0).AxisNo <> 0 Then
                SubPulse(AxisControll(0).AxisNo) = SubPulse_X
            End If
            If AxisControll(1).AxisNo <> 0 Then
                SubPulse(AxisControll(1).AxisNo) = SubPulse_Y
            End If
            If AxisControll(2).AxisNo <> 0 Then
                SubPulse(AxisControll(2).AxisNo) = SubPulse_Z
            End If

            ' Type 73 sends all eight slots, and the final Else sends only slots 1 to 4.
            If Mark_Type = 73 Then
                If AllAxisControll.MoveAllAxis(SubPulse(1), SubPulse(2), SubPulse(3), SubPulse(4), SubPulse(5), SubPulse(6), SubPulse(7), SubPulse(8)) = False Then
                    If Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            ElseIf Mark_Type = 76 Then
                ' Type 76 moves each axis separately with AxisNo lowered by one during the call,
                ' so AxisNo 3 makes Move see 2.
                Save_AxisNo = AxisControll(0).AxisNo
                AxisControll(0).AxisNo = AxisControll(0).AxisNo - 1
                If AxisControll(0).Move(SubPulse_X) = False Then
                    If Language Then
                        MsgBox("移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
                ' The original AxisNo is restored whatever Move returned, because the code after
                ' this point reads AxisNo again.
                AxisControll(0).AxisNo = Save_AxisNo

                Save_AxisNo = AxisControll(1).AxisNo
                AxisControll(1).AxisNo = AxisControll(1).AxisNo - 1
                If AxisControll(1).Move(SubPulse_Y) = False Then
                    If Language Then
                        MsgBox("移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
                AxisControll(1).AxisNo = Save_AxisNo

                Save_AxisNo = AxisControll(2).AxisNo
                AxisControll(2).AxisNo = AxisControll(2).AxisNo - 1
                If AxisControll(2).Move(SubPulse_Z) = False Then
                    If Language Then
                        MsgBox("移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
                AxisControll(2).AxisNo = Save_AxisNo

            Else
                ' Here an axis with AxisNo above 4 gets no movement.
                If AllAxisControll.MoveAllAxis(SubPulse(1), SubPulse(2), SubPulse(3), SubPulse(4)) = False Then
                    If Language Then
                        MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                End If
            End If
        End If

        ' Only type 77 waits 50 ms and then until Wait_Ready_RM102 returns before redrawing.
        If Mark_Type = 77 Then
            Thread.Sleep(50)
            AllAxisControll.Wait_Ready_RM102()
        End If
        '1998.11.24 START
        Call DrawPoint(PctArea, Cur_X, Cur_Y, &HFFFFFF) 'プロットした点を白に
        ' Painting the marker white can cover parts of the zero line and grid, so both are drawn
        ' again afterwards.
        Call DispZeroLine(PctArea) 'ゼロライン（原点）の表示
        Call DispGrid(PctArea)
        ' CurX and CurY are converted as they stand after the move calls to plot the current
        ' position.
        Call ConvZahyoToPctZahyo(0, CurX, Cur_X)
        Call ConvZahyoToPctZahyo(1, CurY, Cur_Y)
        Call DrawPoint(PctArea, Cur_X, Cur_Y, &HFFFF00) '1998.03.12 add
        PctArea.Refresh() '1998.12.02 add
        If AxisControll(2).AxisNo <> 0 Then
            ' Cur_Z still holds the Z target position, which lets this line erase the Z marker.
            Call DrawPoint(PctAreaZ, X_forPctAreaZ, Cur_Z, &HFFFFFF) 'プロットした点を白に
            Call DispZeroLine(PctAreaZ) 'ゼロライン（原点）の表示
            Call DispGrid(PctAreaZ)
            ' Cur_Y is reused here to hold the converted CurZ.
            Call ConvZahyoToPctZahyo(2, CurZ, Cur_Y)
            Call DrawPoint(PctAreaZ, X_forPctAreaZ, Cur_Y, &HFFFF00) '1998.03.12 add
            PctAreaZ.Refresh()
        End If
        ' Acc_Flg is cleared only when the method gets past both early exits.
        Acc_Flg = False
    End Sub
End Class
