' Per-axis command handlers for a three-axis stage form: jog, step, voltage, reset, zero,
' return-to-origin, stop, speed selection and input validation. Each entry point first finds which
' element of its control array raised the event and stores that index in the shared AxesNo. All
' later calls use AxesNo to pick the AxisControll entry and the per-axis arrays. Most commands
' claim the shared Acc_Flg through Check_2Acc and pause the position-polling Timer1 while they
' talk to the controller. Every completing path clears Acc_Flg and restarts Timer1. The move
' commands also swap in the configured speed for the move and restore the previous one afterwards.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class AxisCtlECCForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Moves the axis to its current position minus the pulse value entered in TextPulse. It runs
	''' at the configured ECC_AxisHz speed and puts the previous speed back afterwards. While the
	''' move call runs, the form is locked except for this axis's Stop button.
	''' </summary>
	Private Sub pRRButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim Idx As Integer
        Dim TmpVal As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(pRRButton) To UBound(pRRButton)
            If pRRButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        '------------------------------------------------------------
        '描画処理を一時的に中止
        '------------------------------------------------------------
        If Timer1.Enabled Then
            Timer1.Enabled = False
        End If

        'ステージから速度を取得

        If AxisControll(AxesNo).GetFrequency(TmpVal) = False Then
            If Language = True Then
                MsgBox("速度取得エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
            Else
                MsgBox("Get speed error.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End If
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If


        ' The configuration table is indexed with AxesNo + 1, so axis index 0 reads column 1. The
        ' remaining literal arguments are the same in every SetSpeed call in this file.
        If AxisControll(AxesNo).SetSpeed(EnvController.ECC_AxisHz(CtlNum, AxesNo + 1), 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If
        '----------------------------------------------------------------------------------------------------------
        Call DisableControl(Me)
        StopButton(AxesNo).Enabled = True
        StopButton(AxesNo).Focus()
        Dim Value As Integer
        Dim Data As Integer
        '位置ずれを計算
        Value = AxisControll(AxesNo).GetPosition
        '位置データ
        Data = CInt(Value - MoveDataT(AxesNo))

        ' WR_Move_Stp is cleared before each move start in this file, and the jog MouseUp handlers
        ' set it back to True.
        ECC_Module.WR_Move_Stp = False
        AxisControll(AxesNo).Move(Data, 0, 0, 0, True)
        '速度データを戻す
        If AxisControll(AxesNo).SetSpeed(TmpVal, 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        End If

        '----- 終了時に実行 -----ここから
        Call EnableControl(Me)

        Acc_Flg = False
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Press-and-hold jog. MouseDown starts continuous motion with MoveFwd, and the MouseUp handler
    ''' below ends the hold.
    ''' </summary>
    Private Sub mFFButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(mFFButton) To UBound(mFFButton)
            If mFFButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If


        ' Timer1 is off only for the MoveFwd call itself, and polling resumes as soon as the call
        ' returns.
        Timer1.Enabled = False

        ECC_Module.WR_Move_Stp = False
        '正方向に移動開始
        AxisControll(AxesNo).MoveFwd()

        ' Acc_Flg is released right after MoveFwd returns, so other commands are accepted while
        ' the jog is in progress.
        Acc_Flg = False

        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Release of the jog button. StopStage is not called here. The only effect is setting
    ''' ECC_Module.WR_Move_Stp to True, the reverse of what MouseDown set. There is no Check_2Acc
    ''' guard, so a release is never refused.
    ''' </summary>
    Private Sub mFFButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(mFFButton) To UBound(mFFButton)
            If mFFButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx
        ECC_Module.WR_Move_Stp = True
    End Sub

    ''' <summary>
    ''' Same hold-to-jog pattern as mFFButton, but the motion is started with MoveBkwd.
    ''' </summary>
    Private Sub mRRButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(mRRButton) To UBound(mRRButton)
            If mRRButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        Timer1.Enabled = False

        ECC_Module.WR_Move_Stp = False
        '負方向に移動開始
        AxisControll(AxesNo).MoveBkwd()

        Acc_Flg = False

        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Release of the backward jog. Like the forward one, it only sets WR_Move_Stp and takes no
    ''' Acc_Flg guard.
    ''' </summary>
    Private Sub mRRButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(mRRButton) To UBound(mRRButton)
            If mRRButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        ECC_Module.WR_Move_Stp = True
    End Sub

    ''' <summary>
    ''' Moves the axis by StepVal in the direction held in StepDir. The radio buttons set StepDir to
    ''' True for StepDirM and False for StepDirP. TextStep_Validating limits StepVal to 1 through
    ''' 3000.
    ''' </summary>
    Private Sub CommandStep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(CommandStep) To UBound(CommandStep)
            If CommandStep(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        Call DisableControl(Me)

        StopButton(AxesNo).Enabled = True
        StopButton(AxesNo).Focus()

        Timer1.Enabled = False

        ' On failure the form is re-enabled before the early exit. Without this, DisableControl
        ' above would leave every button and text box off.
        If AxisControll(AxesNo).StepMove(StepVal(AxesNo), StepDir(AxesNo)) = False Then
            If Language = True Then
                MsgBox("ステップ移動エラー", MsgBoxStyle.Critical, "エラー")
            Else
                MsgBox("Step move error", MsgBoxStyle.Critical, "Error")
            End If
            Call EnableControl(Me)
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If

        Call EnableControl(Me)

        Acc_Flg = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Sends the voltage last accepted by TextVolt_Validating (0 to 45). The form is not locked
    ''' here, and a failure is reported but still falls through to the normal cleanup.
    ''' </summary>
    Private Sub CommandVolt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(CommandVolt) To UBound(CommandVolt)
            If CommandVolt(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        Timer1.Enabled = False

        If (AxisControll(AxesNo).SetAmplitude(AxisVolt(AxesNo))) = False Then
            If Language = True Then
                MsgBox("電圧設定エラー", MsgBoxStyle.Critical, "エラー")
            Else
                MsgBox("Set amplitude error.", MsgBoxStyle.Critical, "Error")
            End If
        End If

        Acc_Flg = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Calls ResetPosition on the selected axis. Its position box is then set to "0" directly
    ''' instead of waiting for the next Timer1 tick.
    ''' </summary>
    Private Sub ResetButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(ResetButton) To UBound(ResetButton)
            If ResetButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        Call DisableControl(Me)

        StopButton(AxesNo).Enabled = True
        StopButton(AxesNo).Focus()

        Timer1.Enabled = False

        AxisControll(AxesNo).ResetPosition()
        TextCurrentPos(AxesNo).Text = "0"

        Call EnableControl(Me)

        Acc_Flg = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Drives the axis to position 0 at the configured ECC_AxisHz speed. It saves and restores the
    ''' previous speed the same way pRRButton_Click does.
    ''' </summary>
    Private Sub ZeroButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer
        Dim TmpVal As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(ZeroButton) To UBound(ZeroButton)
            If ZeroButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        ' Unlike pRRButton_Click, the form is locked before the speed calls. That is why each
        ' failure exit below calls EnableControl.
        Call DisableControl(Me)

        StopButton(AxesNo).Enabled = True
        StopButton(AxesNo).Focus()

        '------------------------------------------------------------
        '描画処理を一時的に中止
        '------------------------------------------------------------
        Timer1.Enabled = False

        'ステージから速度を取得

        If AxisControll(AxesNo).GetFrequency(TmpVal) = False Then
            If Language = True Then
                MsgBox("速度取得エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
            Else
                MsgBox("Get speed error.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End If
            Call EnableControl(Me)
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If


        If AxisControll(AxesNo).SetSpeed(EnvController.ECC_AxisHz(CtlNum, AxesNo + 1), 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Call EnableControl(Me)
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If

        ECC_Module.WR_Move_Stp = False
        ' Absolute target 0, with the same argument pattern pRRButton_Click uses with its computed
        ' Data.
        AxisControll(AxesNo).Move(0, 0, 0, 0, True)

        If AxisControll(AxesNo).SetSpeed(TmpVal, 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        End If

        '----- 終了時に実行 -----ここから
        Call EnableControl(Me)

        Acc_Flg = False
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Halts the selected axis. It does not go through Check_2Acc, so it is not refused while
    ''' Acc_Flg is set. It clears Acc_Flg itself.
    ''' </summary>
    Private Sub StopButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(StopButton) To UBound(StopButton)
            If StopButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        Timer1.Enabled = False

        '停止
        AxisControll(AxesNo).StopStage()

        ' Stops Timer2, so Timer2Count no longer increases after a stop.
        Timer2.Enabled = False

        Acc_Flg = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Return-to-origin with the same speed swap as the move handlers. Here GetFrequency and the
    ''' first SetSpeed run before the form is locked and before Timer1 is disabled.
    ''' </summary>
    Private Sub ReturnOriginButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer
        Dim TmpVal As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(ReturnOriginButton) To UBound(ReturnOriginButton)
            If ReturnOriginButton(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        '速度を取得
        If AxisControll(AxesNo).GetFrequency(TmpVal) = False Then
            If Language = True Then
                MsgBox("速度取得エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "エラー")
            Else
                MsgBox("Get speed error.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End If
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If

        If AxisControll(AxesNo).SetSpeed(EnvController.ECC_AxisHz(CtlNum, AxesNo + 1), 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If

        Call DisableControl(Me)
        StopButton(AxesNo).Enabled = True
        StopButton(AxesNo).Focus()

        Timer1.Enabled = False

        ECC_Module.WR_Move_Stp = False
        ' ReturnOrigin is called with False, and its result is not checked. The speed restore and
        ' cleanup always follow.
        AxisControll(AxesNo).ReturnOrigin(False)

        If AxisControll(AxesNo).SetSpeed(TmpVal, 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        End If

        Call EnableControl(Me)

        Acc_Flg = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Applies one of the four configured speeds chosen in this axis's ComboSpeed. Timer1 and the
    ''' form lock are left untouched.
    ''' </summary>
    Private Sub ComboSpeed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(ComboSpeed) To UBound(ComboSpeed)
            If ComboSpeed(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx

        ' While Load_Flg is set, nothing is sent to the controller. The check comes before
        ' Check_2Acc, so Acc_Flg is not claimed and left set.
        If Load_Flg Then Exit Sub

        '2重発信防止処理
        If Me.Check_2Acc() = False Then
            Exit Sub
        End If

        '速度を設定
        If Me.Set_Speed4(ComboSpeed(AxesNo).SelectedIndex, AxesNo) = False Then
            If Language = True Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Acc_Flg = False
            Exit Sub
        End If

        Acc_Flg = False

    End Sub

    ''' <summary>
    ''' Stores the pulse value later subtracted from the current position by pRRButton_Click. Any
    ''' numeric text is accepted and kept as a Double, with no range check.
    ''' </summary>
    Private Sub TextPulse_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(TextPulse) To UBound(TextPulse)
            If TextPulse(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx
        ' Idx still holds the matched index from the loop, so TextPulse(Idx) is the sender.
        If IsNumeric(TextPulse(Idx).Text) = False Then GoTo ErrExit

        MoveDataT(AxesNo) = CDbl(TextPulse(Idx).Text)
        Exit Sub
ErrExit:
        If Language = True Then
            MsgBox("入力エラー", MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox("Input error", MsgBoxStyle.Critical, "Error")
        End If
        ' Non-numeric input puts back the last accepted value, and Cancel keeps focus in the box
        ' until the entry is valid.
        TextPulse(Idx).Text = CStr(MoveDataT(AxesNo))
        eventArgs.Cancel = True
    End Sub

    ''' <summary>
    ''' Accepts step counts from 1 to 3000 into StepVal.
    ''' </summary>
    Private Sub TextStep_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(TextStep) To UBound(TextStep)
            If TextStep(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx
        Dim DataTemp As Double
        Dim Data As Integer
        If IsNumeric(TextStep(Idx).Text) = False Then GoTo ErrExit
        DataTemp = CDbl(TextStep(Idx).Text)
        ' This bounds check comes before CInt, so a very large number such as 1E20 takes the error
        ' path instead of overflowing.
        If DataTemp < Integer.MinValue Or DataTemp > Integer.MaxValue Then GoTo ErrExit
        Data = CInt(DataTemp)
        ' CInt rounds half to even, so "0.4" becomes 0 and is rejected, "3000.4" becomes 3000 and
        ' is accepted, and "2.5" becomes 2. The value stored just below is converted again from
        ' the text with the same rounding.
        If Data < 1 Or Data > 3000 Then GoTo ErrExit
        StepVal(AxesNo) = CInt(TextStep(Idx).Text)
        Exit Sub
ErrExit:
        If Language = True Then
            MsgBox("ステップエラー (1->3000)", MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox("Step error (1->3000)", MsgBoxStyle.Critical, "Error")
        End If
        TextStep(Idx).Text = CStr(StepVal(AxesNo))
        eventArgs.Cancel = True
    End Sub

    ''' <summary>
    ''' Accepts voltages from 0 to 45 into AxisVolt, which CommandVolt_Click sends to the axis.
    ''' </summary>
    Private Sub TextVolt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(TextVolt) To UBound(TextVolt)
            If TextVolt(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx
        Dim DataTemp As Double
        Dim Data As Integer
        If IsNumeric(TextVolt(Idx).Text) = False Then GoTo ErrExit
        DataTemp = CDbl(TextVolt(Idx).Text)
        If DataTemp < Integer.MinValue Or DataTemp > Integer.MaxValue Then GoTo ErrExit
        Data = CInt(DataTemp)
        ' With half-to-even rounding, "44.5" becomes 44 and is accepted, "45.5" becomes 46 and is
        ' rejected, and "-0.4" becomes 0 and is accepted.
        If Data < 0 Or Data > 45 Then GoTo ErrExit
        AxisVolt(AxesNo) = CInt(TextVolt(Idx).Text)
        Exit Sub
ErrExit:
        If Language = True Then
            MsgBox("印加電圧エラー (0->45)", MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox("Amplitude error (0->45)", MsgBoxStyle.Critical, "Error")
        End If
        TextVolt(Idx).Text = CStr(AxisVolt(AxesNo))
        eventArgs.Cancel = True
    End Sub

    ''' <summary>
    ''' Selecting the M radio button marks this axis's steps with StepDir = True. The P radio button
    ''' below sets False. CommandStep_Click passes the flag unchanged to StepMove.
    ''' </summary>
    Private Sub Radio_StepDirM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(Radio_StepDirM) To UBound(Radio_StepDirM)
            If Radio_StepDirM(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx
        StepDir(AxesNo) = True
    End Sub
    Private Sub Radio_StepDirP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Idx As Integer

        '軸のインデックスを保存 -> AxesNo
        For Idx = LBound(Radio_StepDirP) To UBound(Radio_StepDirP)
            If Radio_StepDirP(Idx).Equals(eventSender) Then
                AxesNo = Idx
                Exit For
            End If
        Next Idx
        StepDir(AxesNo) = False
    End Sub
    ''' <summary>
    ''' Shows only the axis 0 frame at the top and shrinks the form to 235. It also moves EndButton
    ''' and LabelErr to 163, just under that single frame. The other single-axis items follow the
    ''' same layout.
    ''' </summary>
    Private Sub Mnu_Dsp_Ax1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax1.Click

        Mnu_Dsp_All.Checked = False
        Mnu_Dsp_Ax1.Checked = True
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = False
        _FrameAxis_0.Visible = True
        _FrameAxis_0.Top = 24
        _FrameAxis_1.Visible = False
        _FrameAxis_2.Visible = False
        Me.Height = 235
        EndButton.Top = 163
        LabelErr.Top = 163
    End Sub
    Private Sub Mnu_Dsp_Ax2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax2.Click
        Mnu_Dsp_All.Checked = False
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = True
        Mnu_Dsp_Ax3.Checked = False
        _FrameAxis_1.Visible = True
        _FrameAxis_1.Top = 24
        _FrameAxis_0.Visible = False
        _FrameAxis_2.Visible = False
        Me.Height = 235
        EndButton.Top = 163
        LabelErr.Top = 163
    End Sub
    Private Sub Mnu_Dsp_Ax3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax3.Click
        Mnu_Dsp_All.Checked = False
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = True
        _FrameAxis_2.Visible = True
        _FrameAxis_2.Top = 24
        _FrameAxis_0.Visible = False
        _FrameAxis_1.Visible = False
        Me.Height = 235
        EndButton.Top = 163
        LabelErr.Top = 163
    End Sub
    ''' <summary>
    ''' Shows all three frames stacked 130 apart (24, 154, 284) and grows the form to 492. EndButton
    ''' goes to 420 and LabelErr to 430.
    ''' </summary>
    Private Sub Mnu_Dsp_All_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_All.Click
        Mnu_Dsp_All.Checked = True
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = False
        _FrameAxis_0.Visible = True
        _FrameAxis_1.Visible = True
        _FrameAxis_2.Visible = True
        _FrameAxis_0.Top = 24
        _FrameAxis_1.Top = 154
        _FrameAxis_2.Top = 284
        Me.Height = 492
        EndButton.Top = 420
        LabelErr.Top = 430
    End Sub

    ''' <summary>
    ''' Writes the CurrentPosition of the axis last stored in AxesNo into that axis's position box.
    ''' </summary>
    Sub Disp_Cpos()
        TextCurrentPos(AxesNo).Text = CStr(AxisControll(AxesNo).CurrentPosition)
    End Sub
    ''' <summary>
    ''' Test-and-set on Acc_Flg. The first caller gets True and owns the flag, and later callers get
    ''' False until it is cleared. Every caller that got True must clear Acc_Flg on each exit path,
    ''' or all guarded commands stay refused.
    ''' </summary>
    Private Function Check_2Acc() As Boolean

        '2重発信防止処理
        If Acc_Flg = True Then
            Return False
        Else
            Acc_Flg = True
            Return True
        End If

    End Function

    Private Sub EndButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EndButton.Click
        Me.Close()
    End Sub

    'コントロールをEnableにする*************************
    Public Shared Sub EnableControl(ByVal hParent As System.Windows.Forms.Control)
        ' Walks the whole control tree depth first, enabling only ButtonBase and TextBoxBase
        ' controls. That covers buttons, radio buttons, check boxes and text boxes, while combo
        ' boxes and containers keep their state. Every such control ends up enabled, even ones
        ' that were disabled before DisableControl ran.
        Dim mChild As System.Windows.Forms.Control  ' 子コントロール

        ' 子コントロールの処理
        For Each mChild In hParent.Controls
            ' 子コントロールが存在する場合は再帰呼び出し
            If mChild.HasChildren Then
                Call EnableControl(mChild)
            End If

            If TypeOf mChild Is System.Windows.Forms.ButtonBase Then mChild.Enabled = True
            If TypeOf mChild Is System.Windows.Forms.TextBoxBase Then mChild.Enabled = True

        Next
    End Sub

    'コントロールをDisableにする****************************
    Public Shared Sub DisableControl(ByVal hParent As System.Windows.Forms.Control)
        ' Mirror of EnableControl: recursively disables every ButtonBase and TextBoxBase. Callers
        ' must re-enable any control they still need, as the handlers do for StopButton.
        Dim mChild As System.Windows.Forms.Control  ' 子コントロール

        ' 子コントロールの処理
        For Each mChild In hParent.Controls
            ' 子コントロールが存在する場合は再帰呼び出し
            If mChild.HasChildren Then
                Call DisableControl(mChild)
            End If

            If TypeOf mChild Is System.Windows.Forms.ButtonBase Then mChild.Enabled = False
            If TypeOf mChild Is System.Windows.Forms.TextBoxBase Then mChild.Enabled = False

        Next
    End Sub

    ''' <summary>
    ''' Counts ticks into Timer2Count. StopButton_Click is the only place in this file that touches
    ''' Timer2, and it turns it off.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        Timer2Count = Timer2Count + 1
    End Sub

    ''' <summary>
    ''' Polls all three axes and writes each GetPosition result into its position box.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        Dim i As Short

        For i = 0 To 2
            Dim CurrentPosition As String
            '軸の現在位置を表示
            CurrentPosition = AxisControll(i).GetPosition

            TextCurrentPos(i).Text = CurrentPosition
            '原点に戻っているかのチェック**********************************************
            If SGobj(CtlNum).ECC_GetReference(i) = False Then
                Timer1.Enabled = False
                Exit For
            End If

        Next i

    End Sub


#Region "基本関数"

    ''' <summary>
    ''' Maps combo index 0, 1, 2 or 3 to the configured Speed1 through Speed4 for the axis. For
    ''' example, CNo 2 and index 1 send Speed3(CtlNum, 2). Any other CNo, or a failed SetSpeed,
    ''' returns False.
    ''' </summary>
    Private Function Set_Speed4(ByRef CNo As Short, ByRef index As Short) As Boolean
        If CNo = 0 Then
            If AxisControll(index).SetSpeed(EnvController.Speed1(CtlNum, index + 1), 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
        ElseIf CNo = 1 Then
            If AxisControll(index).SetSpeed(EnvController.Speed2(CtlNum, index + 1), 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
        ElseIf CNo = 2 Then
            If AxisControll(index).SetSpeed(EnvController.Speed3(CtlNum, index + 1), 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
        ElseIf CNo = 3 Then
            If AxisControll(index).SetSpeed(EnvController.Speed4(CtlNum, index + 1), 0, 0, 500,
                                    5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then Return False
        Else
            Return False
        End If

        Return True
    End Function

#End Region

End Class
