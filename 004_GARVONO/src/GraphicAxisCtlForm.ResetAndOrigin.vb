' Handlers for per-axis buttons that set a logical origin, return an axis to it, and stop the
' stage. Each set-origin and return handler first passes Check_2Acc and clears Acc_Flg at the end.
' A set-origin handler folds the current coordinate into CurOffset, zeroes that coordinate,
' redraws the plot, and then calls ResetPosition. A return handler calls ReturnLogicalOrigin with
' the axis's current position and then redraws. When Mark_Type is 76, the axis's AxisNo is lowered
' by one for the controller call and restored afterwards.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form


    Private Sub _CmdReset_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdReset_0.Click
        'ステージ軸0の原点設定ボタン
        Dim Xzahyou As Single, Yzahyou As Single
        Dim Axs As Short

        ' If Check_2Acc returns False, the handler leaves before any offset, plot or controller
        ' state changes.
        If Check_2Acc() = False Then
            Exit Sub
        End If

        ' Moves the current X into the offset so the present position reads as zero. For example,
        ' CurOffset(0)=5 and CurX=12 give CurOffset(0)=-7 and CurX=0.
        CurOffset(0) = CurOffset(0) - CurX
        CurX = 0
        ' Clears the picture so the zero line, grid and point are drawn on a blank image.
        PctArea.Image = Nothing

        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ' Both coordinates are converted even though only X changed, because the point is plotted
        ' in the X/Y picture.
        ConvZahyoToPctZahyo(CShort(0), CurX, Xzahyou)
        ConvZahyoToPctZahyo(CShort(1), CurY, Yzahyou)
        DrawPoint(PctArea, Xzahyou, Yzahyou, &HFFFF00)
        DispCurArea()

        ' Saves AxisNo and lowers it by one only for Mark_Type 76. The value is restored after
        ' ResetPosition whether or not that call succeeds, so later calls use the unchanged
        ' number.
        If Mark_Type = 76 Then
            Axs = AxisControll(0).AxisNo
            AxisControll(0).AxisNo = AxisControll(0).AxisNo - 1
        End If

        '原点復帰する
        If AxisControll(0).ResetPosition = False Then
            ' A True Language shows the inline Japanese message; otherwise the text comes from the
            ' resource string.
            If Language = True Then
                MsgBox("論理原点設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1021, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(0).AxisNo = Axs
        End If

        ' Cleared on every path that got past the Check_2Acc guard, including after an error
        ' message.
        Acc_Flg = False
    End Sub

    Private Sub _CmdReset_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdReset_1.Click
        'ステージ軸1の原点設定ボタン
        Dim Xzahyou As Single, Yzahyou As Single
        Dim Axs As Short

        If Check_2Acc() = False Then
            Exit Sub
        End If

        ' Same folding as axis 0, but applied to Y. The offset absorbs CurY and CurY becomes zero.
        CurOffset(1) = CurOffset(1) - CurY
        CurY = 0
        PctArea.Image = Nothing

        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(CShort(0), CurX, Xzahyou)
        ConvZahyoToPctZahyo(CShort(1), CurY, Yzahyou)
        DrawPoint(PctArea, Xzahyou, Yzahyou, &HFFFF00)
        DispCurArea()

        If Mark_Type = 76 Then
            Axs = AxisControll(1).AxisNo
            AxisControll(1).AxisNo = AxisControll(1).AxisNo - 1
        End If

        '原点設定された場合は、原点復帰する
        If AxisControll(1).ResetPosition = False Then
            If Language Then
                MsgBox("論理原点設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1021, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(1).AxisNo = Axs
        End If

        Acc_Flg = False
    End Sub

    Private Sub _CmdReset_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdReset_2.Click
        'ステージ軸２の原点設定ボタン
        Dim Yzahyou As Single
        Dim Axs As Short

        If Check_2Acc() = False Then
            Exit Sub
        End If

        CurOffset(2) = CurOffset(2) - CurZ
        CurZ = 0
        PctAreaZ.Image = Nothing

        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ' Z is plotted in its own picture at the fixed horizontal position X_forPctAreaZ, so only
        ' the Z value is converted.
        ConvZahyoToPctZahyo(CShort(2), CurZ, Yzahyou)
        DrawPoint(PctAreaZ, X_forPctAreaZ, Yzahyou, &HFFFF00)
        DispCurArea()

        '原点設定が成功したら、原点復帰する。
        '直ぐに原点復帰すると前の原点に戻ってしまう。

        CurOffset(2) = CurOffset(2) - CurZ
        CurZ = 0
        PctAreaZ.Image = Nothing

        ' Because CurZ was already zeroed above, the repeated subtraction leaves CurOffset(2)
        ' unchanged, and the Z picture is cleared and redrawn a second time.
        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ConvZahyoToPctZahyo(CShort(2), CurZ, Yzahyou)
        DrawPoint(PctAreaZ, X_forPctAreaZ, Yzahyou, &HFFFF00)
        DispCurArea()

        'Wait_ReadyとBusyを連続して使うのは非常に危険である。

        If Mark_Type = 76 Then
            ' Same temporary AxisNo adjustment as the other axes, restored once ResetPosition has
            ' returned.
            Axs = AxisControll(2).AxisNo
            AxisControll(2).AxisNo = AxisControll(2).AxisNo - 1
        End If

        'ZPC--->Axis2
        If AxisControll(2).ResetPosition = False Then
            If Language Then
                MsgBox("論理原点設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1021, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(2).AxisNo = Axs
        End If

        Acc_Flg = False
    End Sub


    Private Sub _CmdROrg_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdROrg_0.Click
        Dim Xzahyou As Single, Yzahyou As Single
        Dim Axs As Short

        If Check_2Acc() = False Then
            Exit Sub
        End If

        '原点復帰するときの箇所


        If Mark_Type = 76 Then
            Axs = AxisControll(0).AxisNo
            AxisControll(0).AxisNo = AxisControll(0).AxisNo - 1
        End If

        ' Passes the axis's own CurrentPosition to ReturnLogicalOrigin. A False result shows the
        ' relative-move error message.
        If AxisControll(0).ReturnLogicalOrigin(AxisControll(0).CurrentPosition) = False Then
            If Language Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        ' Mark_Type 76 restores AxisNo. Mark_Type 77 instead sleeps 50 ms and then calls
        ' Wait_Ready_RM102, so the redraw below comes only after that wait returns.
        If Mark_Type = 76 Then
            AxisControll(0).AxisNo = Axs
        ElseIf Mark_Type = 77 Then
            System.Threading.Thread.Sleep(50)
            AxisControll(0).Wait_Ready_RM102()
        End If

        Acc_Flg = False

        ' Unlike the set-origin handlers, the image is not cleared first. Refresh forces the
        ' picture to repaint with the new point.
        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(CShort(0), CurX, Xzahyou)
        ConvZahyoToPctZahyo(CShort(1), CurY, Yzahyou)
        DrawPoint(PctArea, Xzahyou, Yzahyou, &HFFFF00)
        PctArea.Refresh()
    End Sub

    Private Sub _CmdROrg_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdROrg_1.Click
        Dim Xzahyou As Single, Yzahyou As Single
        Dim Axs As Short

        If Check_2Acc() = False Then
            Exit Sub
        End If


        '原点復帰するときの箇所

        If Mark_Type = 76 Then
            Axs = AxisControll(1).AxisNo
            AxisControll(1).AxisNo = AxisControll(1).AxisNo - 1
        End If

        ' Same return sequence as axis 0, applied to AxisControll(1) with its own CurrentPosition.
        If AxisControll(1).ReturnLogicalOrigin(AxisControll(1).CurrentPosition) = False Then
            If Language = True Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(1).AxisNo = Axs
        ElseIf Mark_Type = 77 Then
            System.Threading.Thread.Sleep(50)
            AxisControll(1).Wait_Ready_RM102()
        End If

        Acc_Flg = False

        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(CShort(0), CurX, Xzahyou)
        ConvZahyoToPctZahyo(CShort(1), CurY, Yzahyou)
        DrawPoint(PctArea, Xzahyou, Yzahyou, &HFFFF00)
        PctArea.Refresh()
    End Sub


    ''' <summary>
    ''' Returning Z redraws both the X/Y picture and the separate Z picture, each followed by
    ''' Refresh.
    ''' </summary>
    Private Sub _CmdROrg_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdROrg_2.Click
        '相対長さ0に設定し、原点設定による
        Dim Xzahyou As Single, Yzahyou As Single
        Dim Axs As Short


        If Check_2Acc() = False Then
            Exit Sub
        End If

        '原点復帰するときの箇所
        If Mark_Type = 76 Then
            Axs = AxisControll(2).AxisNo
            AxisControll(2).AxisNo = AxisControll(2).AxisNo - 1
        End If

        'ZPC--->Axis2
        If AxisControll(2).ReturnLogicalOrigin(AxisControll(2).CurrentPosition) = False Then
            If Language = True Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(2).AxisNo = Axs
        ElseIf Mark_Type = 77 Then
            ' The 50 ms pause and Wait_Ready_RM102 run only for Mark_Type 77, before both pictures
            ' are redrawn.
            System.Threading.Thread.Sleep(50)
            AxisControll(2).Wait_Ready_RM102()
        End If

        Acc_Flg = False

        DispZeroLine(PctArea)
        DispGrid(PctArea)
        ConvZahyoToPctZahyo(CShort(0), CurX, Xzahyou)
        ConvZahyoToPctZahyo(CShort(1), CurY, Yzahyou)
        DrawPoint(PctArea, Xzahyou, Yzahyou, &HFFFF00)
        PctArea.Refresh()

        DispZeroLine(PctAreaZ)
        DispGrid(PctAreaZ)
        ConvZahyoToPctZahyo(CShort(2), CurZ, Yzahyou)
        DrawPoint(PctAreaZ, X_forPctAreaZ, Yzahyou, &HFFFF00)
        PctAreaZ.Refresh()
    End Sub

    ''' <summary>
    ''' Stops only the axes enabled for CtlNum in GraphicAxisCtl.Axis, checking axes 0 and 1. There
    ''' is no Check_2Acc guard and Acc_Flg is not touched.
    ''' </summary>
    Private Sub _CmdStop_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdStop_2.Click
        Dim Axs As Short
        If Mark_Type = 76 Then
            ' For Mark_Type 76, StopStage is called with AxisNo lowered by one and then restored.
            ' The Move_Stop_Flg step below still runs for these axes.
            If GraphicAxisCtl.Axis(CtlNum, 0) Then
                Axs = AxisControll(0).AxisNo
                AxisControll(0).AxisNo = AxisControll(0).AxisNo - 1
                AxisControll(0).StopStage()
                AxisControll(0).AxisNo = Axs
            End If
            If GraphicAxisCtl.Axis(CtlNum, 1) Then
                Axs = AxisControll(1).AxisNo
                AxisControll(1).AxisNo = AxisControll(1).AxisNo - 1
                AxisControll(1).StopStage()
                AxisControll(1).AxisNo = Axs
            End If
        End If
        'ステージ停止ボタン

        'ZPC--->Axis0
        If GraphicAxisCtl.Axis(CtlNum, 0) Then
            ' Mark_Type 78 stops the axis directly. Every other type only sets Move_Stop_Flg for
            ' the movement code to act on.
            If Mark_Type = 78 Then
                ' Declaring the variable As Object makes StopStage a late-bound call resolved at
                ' run time, which Option Strict Off permits.
                Dim ins As Object = AxisControll(0)
                ins.StopStage()
            Else
                AxisControll(0).Move_Stop_Flg = True
            End If
        End If


        'ZTC--->Axis1
        If GraphicAxisCtl.Axis(CtlNum, 1) Then
            ' Axis 1 follows the same rule as axis 0: a direct StopStage for Mark_Type 78,
            ' otherwise the stop flag.
            If Mark_Type = 78 Then
                Dim ins As Object = AxisControll(1)
                ins.StopStage()
            Else
                AxisControll(1).Move_Stop_Flg = True
            End If
        End If

    End Sub
End Class
