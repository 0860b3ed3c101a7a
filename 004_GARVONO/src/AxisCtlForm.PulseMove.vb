' Handles the per-axis jog buttons: forward and reverse buttons move one axis by its MovePulse
' count, and stop buttons halt it. The click handlers for axes 0–7 each pass their axis number to
' one shared routine. A move first disables the form's controls with SetmFREnabled(False), and
' when Mark_Type is 78 it halts the position display on AxisControll(0). It then loads a speed
' profile chosen by Mark_Type, focuses the axis's stop button and issues a relative Move.
' Afterwards it restores the speed from that axis's speed combo with Set_Speed4, re-enables the
' controls and, in Mark_Type 78, restarts the display. Acc_Flg is cleared on every exit after the
' initial check.
Option Strict Off
Option Explicit On

Imports System.ComponentModel


Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで必要です。"
#End Region

    '正転側選択移動
    Private Sub _pFFButton_Click(ByVal index As Integer, ByVal eventArgs As System.EventArgs)
        ' Moves axis index forward by MovePulse(index) pulses; when Check_2Acc returns False the
        ' routine leaves before any control is disabled or any flag is touched.
        If Check_2Acc() = False Then
            Exit Sub
        End If
        Dim Flg As Boolean
        ' Controls stay disabled until one of the SetmFREnabled(True) calls below, and every exit
        ' after this point makes one of those calls.
        Call SetmFREnabled(False)

        '連続送り時停止
        If Mark_Type = 78 Then
            ' In Mark_Type 78 the display on AxisControll(0) is halted for the whole move,
            ' whichever axis was clicked, and the 10 ms pause comes before any speed is written.
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Call System.Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If

        '速度再設定
        If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or (Mark_Type = 5 And EnvController.AnsMode(CtlNum) = False) Then
            ' Speed tables are indexed by (CtlNum, column). This branch reads columns 1 and 2 for
            ' the first two triples whatever the axis, uses fixed triples 750/7500/200 and
            ' 1000/10000/200, and takes Range from column index+1, so axis 0 reads Range(CtlNum,
            ' 1).
            If AxisControll(index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MaxSpeed(CtlNum, 1), EnvController.RateSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.MaxSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 2), 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, index + 1)) = False Then
                ' Language True shows the Japanese text, otherwise the resource string; every
                ' message in this file follows the same pattern.
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ' A failed speed setup undoes the disable step and leaves without moving the axis.
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        ElseIf Mark_Type = 4 Then
            '移動速度をセット
            If AxisControll(index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, index + 1)) = False Then
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        ElseIf Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Or Mark_Type = 70 Then
            '連結時専用
        ElseIf Mark_Type = 78 Then
            ' Types 12, 13, 14, 31–34 and 70 pass through the branch above without setting any
            ' speed, so their move uses whatever speed the axis already holds. For 78, SetFCSpeed
            ' reads the axis's own column index+1; for example, axis 2 reads MaxSpeed(CtlNum, 3).
            If AxisControll(index).SetFCSpeed(EnvController.MaxSpeed(CtlNum, index + 1), EnvController.RateSpeed(CtlNum, index + 1), 5000, 200) = False Then
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        Else
            ' Any other Mark_Type takes the first triple from the axis's own column index+1 and
            ' passes a fixed 2 in place of the EnvController.Range value.
            If AxisControll(index).SetSpeed(EnvController.MinSpeed(CtlNum, index + 1), EnvController.MaxSpeed(CtlNum, index + 1), EnvController.RateSpeed(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        End If

        ' Focus moves to this axis's stop button during the move, so a keyboard press on the
        ' focused control lands on Stop; an index outside 0–7 focuses nothing.
        Select Case index
            Case 0
                _StopButton_0.Focus()
            Case 1
                _StopButton_1.Focus()
            Case 2
                _StopButton_2.Focus()
            Case 3
                _StopButton_3.Focus()
            Case 4
                _StopButton_4.Focus()
            Case 5
                _StopButton_5.Focus()
            Case 6
                _StopButton_6.Focus()
            Case 7
                _StopButton_7.Focus()

        End Select

        ' This is a relative move of MovePulse(index) pulses, and the trailing arguments are the
        ' same for every jog. A failed Move only shows the message; the speed restore and
        ' re-enable steps below still run.
        Flg = AxisControll(index).Move(MovePulse(index), 0, 0, 0, True)
        If Flg = False Then
            If Language = True Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        ' Restores the speed from this axis's own combo, so the jog speed set above applies only
        ' to this move. Set_Speed4 receives SelectedIndex, which is -1 when nothing is selected,
        ' and any index outside 0–7 counts as a failure.
        Flg = True
        If index = 0 Then
            Flg = Set_Speed4(_ComboSpeed_0.SelectedIndex, 0)
        ElseIf index = 1 Then
            Flg = Set_Speed4(_ComboSpeed_1.SelectedIndex, 1)
        ElseIf index = 2 Then
            Flg = Set_Speed4(_ComboSpeed_2.SelectedIndex, 2)
        ElseIf index = 3 Then
            Flg = Set_Speed4(_ComboSpeed_3.SelectedIndex, 3)
        ElseIf index = 4 Then
            Flg = Set_Speed4(_ComboSpeed_4.SelectedIndex, 4)
        ElseIf index = 5 Then
            Flg = Set_Speed4(_ComboSpeed_5.SelectedIndex, 5)
        ElseIf index = 6 Then
            Flg = Set_Speed4(_ComboSpeed_6.SelectedIndex, 6)
        ElseIf index = 7 Then
            Flg = Set_Speed4(_ComboSpeed_7.SelectedIndex, 7)
        Else
            Flg = False
        End If

        ' A restore failure is only reported; Acc_Flg and the controls are reset either way.
        If Flg = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False

        '連続送り時待機
        If Mark_Type = 78 Then
            ' In Mark_Type 78 the routine blocks until AxisControll(0) is ready, and only then are
            ' controls re-enabled and the display restarted.
            AxisControll(0).Wait_Ready()
        End If
        ' Because this comes after the wait, in Mark_Type 78 the user cannot start another move
        ' until AxisControll(0) reports ready.
        Call SetmFREnabled(True)
        '連続送り再開
        If Mark_Type = 78 Then
            Acc_Flg = False
            ' Dsp_Pos_FC_Stop is cleared before Dsp_Pos_FC(30) restarts the display.
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If

    End Sub
    '逆転側選択移動
    Private Sub _pRRButton_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_0.Click
        ' Each of the eight reverse handlers passes its axis number to the shared reverse routine
        ' and drops the sender.
        Call _pRRButton_Click(0, eventArgs)
    End Sub
    Private Sub _pRRButton_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_1.Click
        Call _pRRButton_Click(1, eventArgs)
    End Sub
    Private Sub _pRRButton_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_2.Click
        Call _pRRButton_Click(2, eventArgs)
    End Sub
    Private Sub _pRRButton_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_3.Click
        Call _pRRButton_Click(3, eventArgs)
    End Sub
    Private Sub _pRRButton_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_4.Click
        Call _pRRButton_Click(4, eventArgs)
    End Sub
    Private Sub _pRRButton_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_5.Click
        Call _pRRButton_Click(5, eventArgs)
    End Sub
    Private Sub _pRRButton_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_6.Click
        Call _pRRButton_Click(6, eventArgs)
    End Sub
    Private Sub _pRRButton_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pRRButton_7.Click
        Call _pRRButton_Click(7, eventArgs)
    End Sub
    '逆転側選択移動
    Private Sub _pRRButton_Click(ByVal index As Integer, ByVal eventArgs As System.EventArgs)
        ' Mirrors the forward routine with the same check, speed branches, focus, restore and
        ' restart steps; only the move direction differs.
        If Check_2Acc() = False Then
            Exit Sub
        End If
        Dim Flg As Boolean
        Call SetmFREnabled(False)

        '連続送り時停止
        If Mark_Type = 78 Then
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Call System.Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If

        '速度再設定
        If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or (Mark_Type = 5 And EnvController.AnsMode(CtlNum) = False) Then
            ' The speed arguments here match the forward path case for case, so a change to one
            ' routine has to be repeated in the other.
            If AxisControll(index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MaxSpeed(CtlNum, 1), EnvController.RateSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.MaxSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 2), 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, index + 1)) = False Then
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        ElseIf Mark_Type = 4 Then
            '移動速度をセット
            If AxisControll(index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, index + 1)) = False Then
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        ElseIf Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Or Mark_Type = 70 Then
            '連結時専用
        ElseIf Mark_Type = 78 Then
            If AxisControll(index).SetFCSpeed(EnvController.MaxSpeed(CtlNum, index + 1), EnvController.RateSpeed(CtlNum, index + 1), 5000, 200) = False Then
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        Else
            If AxisControll(index).SetSpeed(EnvController.MinSpeed(CtlNum, index + 1), EnvController.MaxSpeed(CtlNum, index + 1), EnvController.RateSpeed(CtlNum, index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                If Language = True Then
                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Acc_Flg = False
                Call SetmFREnabled(True)
                Exit Sub
            End If
        End If

        Select Case index
            Case 0
                _StopButton_0.Focus()
            Case 1
                _StopButton_1.Focus()
            Case 2
                _StopButton_2.Focus()
            Case 3
                _StopButton_3.Focus()
            Case 4
                _StopButton_4.Focus()
            Case 5
                _StopButton_5.Focus()
            Case 6
                _StopButton_6.Focus()
            Case 7
                _StopButton_7.Focus()

        End Select

        ' Negating MovePulse gives the reverse direction; for example, MovePulse(index) = 1000
        ' sends -1000 to Move, and a failure is handled as on the forward path.
        Flg = AxisControll(index).Move(MovePulse(index) * -1, 0, 0, 0, True)
        If Flg = False Then
            If Language = True Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If


        ' The per-axis speed restore is the same as on the forward path, including failure for
        ' indexes outside 0–7.
        Flg = True
        If index = 0 Then
            Flg = Set_Speed4(_ComboSpeed_0.SelectedIndex, 0)
        ElseIf index = 1 Then
            Flg = Set_Speed4(_ComboSpeed_1.SelectedIndex, 1)
        ElseIf index = 2 Then
            Flg = Set_Speed4(_ComboSpeed_2.SelectedIndex, 2)
        ElseIf index = 3 Then
            Flg = Set_Speed4(_ComboSpeed_3.SelectedIndex, 3)
        ElseIf index = 4 Then
            Flg = Set_Speed4(_ComboSpeed_4.SelectedIndex, 4)
        ElseIf index = 5 Then
            Flg = Set_Speed4(_ComboSpeed_5.SelectedIndex, 5)
        ElseIf index = 6 Then
            Flg = Set_Speed4(_ComboSpeed_6.SelectedIndex, 6)
        ElseIf index = 7 Then
            Flg = Set_Speed4(_ComboSpeed_7.SelectedIndex, 7)
        Else
            Flg = False
        End If
        If Flg = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False
        '連続送り時待機
        If Mark_Type = 78 Then
            ' The wait and the display restart use AxisControll(0), matching the forward path.
            AxisControll(0).Wait_Ready()
        End If
        Call SetmFREnabled(True)
        '連続送り再開
        If Mark_Type = 78 Then
            Acc_Flg = False
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If

    End Sub

    ''' <summary>
    ''' Stop buttons 0–7 pass their axis number to the shared stop routine.
    ''' </summary>
    Private Sub _StopButton_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_0.Click
        Call _StopButton_Click(0, eventArgs)
    End Sub
    Private Sub _StopButton_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_1.Click
        Call _StopButton_Click(1, eventArgs)
    End Sub
    Private Sub _StopButton_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_2.Click
        Call _StopButton_Click(2, eventArgs)
    End Sub
    Private Sub _StopButton_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_3.Click
        Call _StopButton_Click(3, eventArgs)
    End Sub
    Private Sub _StopButton_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_4.Click
        Call _StopButton_Click(4, eventArgs)
    End Sub
    Private Sub _StopButton_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_5.Click
        Call _StopButton_Click(5, eventArgs)
    End Sub
    Private Sub _StopButton_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_6.Click
        Call _StopButton_Click(6, eventArgs)
    End Sub
    Private Sub _StopButton_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _StopButton_7.Click
        Call _StopButton_Click(7, eventArgs)
    End Sub

    ''' <summary>
    ''' Stops one axis by raising its Move_Stop_Flg. In Mark_Type 78 it also halts the display on
    ''' AxisControll(0), pauses 10 ms and then 200 ms, and blocks in Wait_Ready on the stopped axis
    ''' before controls return. Other modes set the flag and return without waiting on the axis.
    ''' </summary>
    Private Sub _StopButton_Click(ByVal index As Integer, ByVal eventArgs As System.EventArgs)
        If Mark_Type = 78 Then
            AxisControll(index).Move_Stop_Flg = True
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Call System.Threading.Thread.Sleep(10)
            Acc_Flg = False
            Call System.Threading.Thread.Sleep(200)
            Acc_Flg = False
            ' Wait_Ready here waits on the clicked axis, while the display stop and restart always
            ' use AxisControll(0).
            AxisControll(index).Wait_Ready()
        Else
            AxisControll(index).Move_Stop_Flg = True
        End If
        ' This runs in both modes, so the controls disabled by a move come back once Stop has been
        ' handled.
        Acc_Flg = False
        Call SetmFREnabled(True)

        '連続送り再開
        If Mark_Type = 78 Then
            ' The restart repeats the forward path's order: clear Dsp_Pos_FC_Stop, then call
            ' Dsp_Pos_FC(30).
            Acc_Flg = False
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If
    End Sub


    ''' <summary>
    ''' Each pulse text box passes its index and its CancelEventArgs to _TextPulse_Validating;
    ''' setting Cancel on those args keeps focus in the box.
    ''' </summary>
    Private Sub _TextPulse_0_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_0.Validating
        Call _TextPulse_Validating(0, eventArgs)
    End Sub
    Private Sub _TextPulse_1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_1.Validating
        Call _TextPulse_Validating(1, eventArgs)
    End Sub
    Private Sub _TextPulse_2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_2.Validating
        Call _TextPulse_Validating(2, eventArgs)
    End Sub
    Private Sub _TextPulse_3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_3.Validating
        Call _TextPulse_Validating(3, eventArgs)
    End Sub
    Private Sub _TextPulse_4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_4.Validating
        Call _TextPulse_Validating(4, eventArgs)
    End Sub
    Private Sub _TextPulse_5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_5.Validating
        Call _TextPulse_Validating(5, eventArgs)
    End Sub
    Private Sub _TextPulse_6_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_6.Validating
        Call _TextPulse_Validating(6, eventArgs)
    End Sub
    Private Sub _TextPulse_7_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextPulse_7.Validating
        Call _TextPulse_Validating(7, eventArgs)
    End Sub

End Class
