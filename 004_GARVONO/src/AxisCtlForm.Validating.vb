' Checks the per-axis text inputs on the axis control form and runs the zero buttons. The pulse
' boxes 0 to 7 are checked against a limit picked from Mark_Type. For some types the limit also
' depends on EnvController.LsLev, or is worked out through Chg_Unit2_Bio. Accepted pulses go into
' MovePulse, and accepted step values from boxes 0 to 3 go into StepVal. A rejected entry shows a
' Japanese or resource message, chosen by Language, and cancels validation. Each zero button sends
' its axis to the logical origin, with controls disabled around the move, and for Mark_Type 78 it
' pauses and restarts Dsp_Pos_FC on axis 0.
Option Strict Off
Option Explicit On
Imports NationalInstruments.NI4882
Partial Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The index is 0-based, while the EnvController arrays are read with index + 1. The limit is
    ''' compared with the absolute value, so the accepted range runs from -MaxPulse to MaxPulse. For
    ''' example, with Mark_Type 4 the entry "-2097152" is rejected and "-2097151" is accepted.
    ''' </summary>
    Private Sub _TextPulse_Validating(ByVal index As Integer, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ErrMsg As String
        Dim Ret As Boolean
        Dim MaxPulse As Double

        'Check Validation of Pulse Val
        'The maximum of Pulse
        If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Then

            MaxPulse = 16777214

        ElseIf Mark_Type = 4 Then

            MaxPulse = 2097151

        ElseIf Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Then

            ' When LsLev is set for this axis the limit is 120000. Otherwise it is 999.999, so
            ' fractional entries are allowed up to that value.
            If EnvController.LsLev(CtlNum, (index + 1)) Then
                MaxPulse = 120000
            Else
                MaxPulse = 999.999
            End If

        ElseIf Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then

            If EnvController.LsLev(CtlNum, (index + 1)) Then
                MaxPulse = 120000
            Else
                MaxPulse = 999999
            End If

            'Nov. 5.2010
        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
            MaxPulse = 32767 '308.0 um *100+1000=32000--> 3.2 cm(+-)
            'End Nov. 5, 2010
        ElseIf Mark_Type = 62 Or Mark_Type = 66 Then

            ' Types 62 to 69 come in pairs that share one limit. Each limit is derived by
            ' Chg_Unit2_Bio from a fixed count and this axis's PulseRate and unit.
            MaxPulse = Chg_Unit2_Bio(99999999, EnvController.PulseRate(CtlNum, index + 1), EnvController.unit(CtlNum, index + 1))

        ElseIf Mark_Type = 63 Or Mark_Type = 67 Then

            MaxPulse = Chg_Unit2_Bio(99999998, EnvController.PulseRate(CtlNum, index + 1), EnvController.unit(CtlNum, index + 1))

        ElseIf Mark_Type = 64 Or Mark_Type = 68 Then

            MaxPulse = Chg_Unit2_Bio(99999995, EnvController.PulseRate(CtlNum, index + 1), EnvController.unit(CtlNum, index + 1))

        ElseIf Mark_Type = 65 Or Mark_Type = 69 Then

            MaxPulse = Chg_Unit2_Bio(99999990, EnvController.PulseRate(CtlNum, index + 1), EnvController.unit(CtlNum, index + 1))

            'Dec.2 2012
        ElseIf Mark_Type = 70 Then
            MaxPulse = 999999
            'End Dec.2 2012
        Else

            ' Any Mark_Type not listed above falls through to this default limit.
            MaxPulse = 9999999

        End If


        ' An index outside 0 to 7 leaves Ret True, so nothing is stored and validation passes.
        Ret = True
        If index = 0 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_0.Text) Or Math.Abs(Val(_TextPulse_0.Text)) > MaxPulse Then
                Ret = False
            Else
                ' MovePulse is written only when the check passes, so a rejected entry leaves the
                ' previous value in place.
                MovePulse(index) = CDbl(_TextPulse_0.Text)
            End If

        ElseIf index = 1 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_1.Text) Or Math.Abs(Val(_TextPulse_1.Text)) > MaxPulse Then
                Ret = False
            Else
                MovePulse(index) = CDbl(_TextPulse_1.Text)
            End If

        ElseIf index = 2 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_2.Text) Or Math.Abs(Val(_TextPulse_2.Text)) > MaxPulse Then
                Ret = False
            Else
                MovePulse(index) = CDbl(_TextPulse_2.Text)
            End If

        ElseIf index = 3 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_3.Text) Or Math.Abs(Val(_TextPulse_3.Text)) > MaxPulse Then
                Ret = False
            Else
                MovePulse(index) = CDbl(_TextPulse_3.Text)
            End If

        ElseIf index = 4 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_4.Text) Or Math.Abs(Val(_TextPulse_4.Text)) > MaxPulse Then
                Ret = False
            Else
                MovePulse(index) = CDbl(_TextPulse_4.Text)
            End If
        ElseIf index = 5 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_5.Text) Or Math.Abs(Val(_TextPulse_5.Text)) > MaxPulse Then
                Ret = False
            Else
                MovePulse(index) = CDbl(_TextPulse_5.Text)
            End If

        ElseIf index = 6 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_6.Text) Or Math.Abs(Val(_TextPulse_6.Text)) > MaxPulse Then
                Ret = False
            Else
                MovePulse(index) = CDbl(_TextPulse_6.Text)
            End If

        ElseIf index = 7 Then

            ' Check Input Value
            If Not IsNumeric(_TextPulse_7.Text) Or Math.Abs(Val(_TextPulse_7.Text)) > MaxPulse Then
                Ret = False
            Else
                MovePulse(index) = CDbl(_TextPulse_7.Text)
            End If

        End If

        If Ret = False Then

            If Language = True Then
                ' The range is shown as negative to positive MaxPulse, for example
                ' -2097151～2097151 for Mark_Type 4.
                ErrMsg = "入力エラー。" & CStr(-1.0# * MaxPulse) & "～" & CStr(MaxPulse)
            Else
                ErrMsg = My.Resources.str1023 & " " & CStr(-1.0# * MaxPulse) & " -> " & CStr(MaxPulse)
            End If

            MsgBox(ErrMsg, MsgBoxStyle.Critical, My.Application.Info.Title)
            ' Setting Cancel keeps focus in the text box until a valid value is entered.
            Cancel = True

        Else

            Cancel = False

        End If

        ' Both branches above set Cancel, so the incoming value of eventArgs.Cancel is always
        ' replaced here.
        eventArgs.Cancel = Cancel

    End Sub


    ''' <summary>
    ''' Each step box passes its own index to the shared step validator.
    ''' </summary>
    Private Sub _TextStep_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _TextStep_0.Validating
        _TextStep_Validating(0, e)
    End Sub
    Private Sub _TextStep_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _TextStep_1.Validating
        _TextStep_Validating(1, e)
    End Sub
    Private Sub _TextStep_2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _TextStep_2.Validating
        _TextStep_Validating(2, e)
    End Sub
    Private Sub _TextStep_3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _TextStep_3.Validating
        _TextStep_Validating(3, e)
    End Sub
    ''' <summary>
    ''' A step value is accepted only when it is numeric and between 1 and 12000 inclusive. For
    ''' example, "0" is rejected and "12000" is accepted. All four boxes write the single StepVal,
    ''' so the last box validated successfully decides its value.
    ''' </summary>
    Private Sub _TextStep_Validating(ByVal index As Integer, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Ret As Boolean

        Ret = True

        If index = 0 Then

            ' Fractional text such as "1.5" passes this range check.
            If Not IsNumeric(_TextStep_0.Text) Or Val(_TextStep_0.Text) > 12000 Or Val(_TextStep_0.Text) < 1 Then
                Ret = False
            End If

        ElseIf index = 1 Then

            If Not IsNumeric(_TextStep_1.Text) Or Val(_TextStep_1.Text) > 12000 Or Val(_TextStep_1.Text) < 1 Then
                Ret = False
            End If

        ElseIf index = 2 Then

            If Not IsNumeric(_TextStep_2.Text) Or Val(_TextStep_2.Text) > 12000 Or Val(_TextStep_2.Text) < 1 Then
                Ret = False
            End If

        ElseIf index = 3 Then

            If Not IsNumeric(_TextStep_3.Text) Or Val(_TextStep_3.Text) > 12000 Or Val(_TextStep_3.Text) < 1 Then
                Ret = False
            End If

        End If

        If Ret = False Then

            If Language = True Then
                MsgBox("入力エラー。1～12000", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1023 & " " & "1" & " -> " & "12000", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If


            Cancel = True

        Else

            Cancel = False

            ' StepVal is set only on success. CInt rounds fractional text, so "1.5" becomes 2.
            If index = 0 Then
                StepVal = CInt(_TextStep_0.Text)
            ElseIf index = 1 Then
                StepVal = CInt(_TextStep_1.Text)
            ElseIf index = 2 Then
                StepVal = CInt(_TextStep_2.Text)
            ElseIf index = 3 Then
                StepVal = CInt(_TextStep_3.Text)
            End If


        End If

        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Each zero button passes its axis index to the shared zero routine.
    ''' </summary>
    Private Sub _ZeroButton_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_0.Click
        _ZeroButton_Click(0, e)
    End Sub
    Private Sub _ZeroButton_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_1.Click
        _ZeroButton_Click(1, e)
    End Sub
    Private Sub _ZeroButton_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_2.Click
        _ZeroButton_Click(2, e)
    End Sub
    Private Sub _ZeroButton_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_3.Click
        _ZeroButton_Click(3, e)
    End Sub
    Private Sub _ZeroButton_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_4.Click
        _ZeroButton_Click(4, e)
    End Sub
    Private Sub _ZeroButton_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_5.Click
        _ZeroButton_Click(5, e)
    End Sub
    Private Sub _ZeroButton_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_6.Click
        _ZeroButton_Click(6, e)
    End Sub
    Private Sub _ZeroButton_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ZeroButton_7.Click
        _ZeroButton_Click(7, e)
    End Sub
    Private Sub _ZeroButton_Click(ByVal index As Integer, ByVal eventArgs As System.EventArgs)

        ' When Check_2Acc fails, the routine returns before disabling controls or moving anything.
        If Check_2Acc() = False Then

            Exit Sub

        End If

        ' Controls stay disabled for the whole move. They are re-enabled further down even if
        ' ReturnLogicalOrigin fails, because a failure only shows a message.
        SetmFREnabled(False)

        'Nov. 26, 2012 Cancel FC flag
        If Mark_Type = 78 Then
            ' For Mark_Type 78 the position display on axis 0 is told to stop, and the code waits
            ' 10 ms before clearing Acc_Flg.
            AxisControll(0).Dsp_Pos_FC_Stop = True
            System.Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If
        'End Nov. 26, 2012

        ' Max Stop
        If index = 0 Then
            ' Focus moves to the matching stop button. An index outside 0 to 7 changes no focus.
            _StopButton_0.Focus()

        ElseIf index = 1 Then
            _StopButton_1.Focus()

        ElseIf index = 2 Then
            _StopButton_2.Focus()

        ElseIf index = 3 Then
            _StopButton_3.Focus()
        ElseIf index = 4 Then
            _StopButton_4.Focus()
        ElseIf index = 5 Then
            _StopButton_5.Focus()
        ElseIf index = 6 Then
            _StopButton_6.Focus()
        ElseIf index = 7 Then
            _StopButton_7.Focus()
        End If


        Dim dParam0 As Double
        Dim dParam1 As Double
        Dim dParam2 As Double
        Dim dParam3 As Double

        ' The current position is passed as the first parameter and the other three are zero. A
        ' False result from ReturnLogicalOrigin shows an error message but does not stop the rest
        ' of the routine.
        dParam0 = AxisControll(index).CurrentPosition
        dParam1 = 0
        dParam2 = 0
        dParam3 = 0

        If Not AxisControll(index).ReturnLogicalOrigin(dParam0, dParam1, dParam2, dParam3) Then
            If Language = True Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

        End If

        Acc_Flg = False

        If Mark_Type = 78 Then
            ' For Mark_Type 78, axis 0 must report ready before the controls are enabled again.
            AxisControll(0).Wait_Ready()
        End If

        SetmFREnabled(True)

        'Nov. 26, 2012
        'Set Dsp_Pos_FC
        If Mark_Type = 78 Then
            ' The stop flag is cleared before Dsp_Pos_FC(30) is called, so the restarted display
            ' is not halted at once.
            Acc_Flg = False
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If
        'End Nov. 26, 2012

    End Sub
End Class
