' Guards an action against repeats with a test-and-set on Acc_Flg, fills mFRValue with one value
' per axis, and enables or disables a fixed set of per-axis buttons together. SetmFRValue reads
' EnvController for controller CtlNum and writes mFRValue slots 0 to AxisCnt-1, so mFRValue must
' hold at least AxisCnt entries before it runs. The value for each axis depends on Mark_Type and
' on that axis's unit, pulse rate and, for some Mark_Type groups, LsLev.
#Region " Option & Imports "
Option Strict On
Option Explicit On
#End Region

Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form

#Region " 定数・変数 "

#End Region

#Region "Windows フォーム デザイナによって生成されたコード "
#End Region

#Region " "

    ''' <summary>
    ''' Works as a test-and-set. The first call while Acc_Flg is False sets the flag and returns
    ''' True. Any later call returns False without changing anything. Nothing here clears the flag,
    ''' so the caller that got True must set Acc_Flg back to False before another call can succeed.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        '連続動作中ならFalse
        If Acc_Flg = True Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If
    End Function

    ''' <summary>
    ''' Fills mFRValue, zero-based, for axes 1 to AxisCnt. In most Mark_Type groups an axis in pulse
    ''' units gets the base figure as is, and any other unit gets base × PulseRate, computed in
    ''' Decimal and then converted to Double. Some groups also test LsLev or use fixed values. A
    ''' Mark_Type that matches no Case writes nothing and leaves earlier values in place, and an
    ''' AxisCnt below 1 writes nothing.
    ''' </summary>
    Private Sub SetmFRValue()
        Dim i As Short
        Dim dMaxData As Decimal
        Dim dPulseRate As Decimal
        Dim dTmp As Decimal

        ' Each Case lists the Mark_Type values that share one rule. No value appears in two Cases,
        ' so the order of the Cases does not change the result.
        Select Case Mark_Type
            Case 4
                For i = 1 To AxisCnt
                    ' Or evaluates both comparisons. An axis whose unit equals either the literal
                    ' パルス or resource str194 keeps the base value unscaled.
                    If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999.0#
                    Else
                        dMaxData = 99999
                        ' CDec throws if PulseRate cannot be converted to Decimal, which stops the
                        ' fill part way, with the earlier axes already written.
                        dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                        ' Multiplying in Decimal keeps the product exact until the single
                        ' conversion to Double; for example, PulseRate 0.001 gives 99999 × 0.001 =
                        ' 99.999.
                        dTmp = decimal.Multiply(dMaxData, dPulseRate)
                        mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                    End If
                Next

            Case 5
                If EnvController.AnsMode(CtlNum) = True Then
                    For i = 1 To AxisCnt
                        If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999.0#
                        Else
                            dMaxData = 99999
                            dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                            dTmp = decimal.Multiply(dMaxData, dPulseRate)
                            mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                        End If
                    Next
                Else
                    For i = 1 To AxisCnt
                        If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999.0#
                        Else
                            dMaxData = 99999
                            dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                            dTmp = decimal.Multiply(dMaxData, dPulseRate)
                            mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                        End If
                    Next
                End If

            Case 1, 2, 3
                For i = 1 To AxisCnt
                    If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999.0#
                    Else
                        dMaxData = 99999
                        dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                        dTmp = decimal.Multiply(dMaxData, dPulseRate)
                        mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                    End If
                Next

            Case 6, 7, 24, 9, 71
                For i = 1 To AxisCnt
                    If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999.0#
                    Else
                        dMaxData = 99999
                        dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                        dTmp = decimal.Multiply(dMaxData, dPulseRate)
                        mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                    End If
                Next

            Case 10, 11, 60, 61, 74, 73, 75
                For i = 1 To AxisCnt
                    ' The unit and pulse-rate rule applies only when LsLev is True. With LsLev
                    ' False the axis gets 99999 whatever its unit. So a non-pulse axis with
                    ' PulseRate 0.01 gets 999.99 when LsLev is True, but 99999 when it is False.
                    If EnvController.LsLev(CtlNum, i) = True Then
                        If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999.0#
                        Else
                            dMaxData = 99999
                            dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                            dTmp = decimal.Multiply(dMaxData, dPulseRate)
                            mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                        End If
                    Else
                        mFRValue(i - 1) = 99999.0#
                    End If
                Next

            Case 13, 14, 12
                For i = 1 To AxisCnt
                    If EnvController.LsLev(CtlNum, i) = True Then
                        If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999.0#
                        Else
                            dMaxData = 99999
                            dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                            dTmp = decimal.Multiply(dMaxData, dPulseRate)
                            mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                        End If
                    Else
                        ' This group differs from the one above only in the LsLev False value,
                        ' 999.999, which is used without multiplying by PulseRate.
                        mFRValue(i - 1) = 999.999
                    End If
                Next

            Case 31, 32, 33, 34
                For i = 1 To AxisCnt
                    If EnvController.LsLev(CtlNum, i) = True Then
                        If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999.0#
                        Else
                            dMaxData = 99999
                            dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                            dTmp = decimal.Multiply(dMaxData, dPulseRate)
                            mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                        End If
                    Else
                        ' With LsLev False the value here is 999999, again not multiplied by
                        ' PulseRate.
                        mFRValue(i - 1) = 999999
                    End If
                Next

            Case 15
                For i = 1 To AxisCnt
                    If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999.0#
                    Else
                        dMaxData = 99999
                        dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                        dTmp = decimal.Multiply(dMaxData, dPulseRate)
                        mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                    End If
                Next

            ' The base figure here is 32767 instead of 99999, both for pulse units and for
            ' scaling; PulseRate 0.5 gives 32767 × 0.5 = 16383.5.
            Case 50, 51, 52, 53
                For i = 1 To AxisCnt
                    If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                        mFRValue(i - 1) = 32767.0#
                    Else
                        dMaxData = 32767
                        dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                        dTmp = decimal.Multiply(dMaxData, dPulseRate)
                        mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                    End If
                Next

            Case 62, 63, 64, 65, 66, 67, 68, 69
                For i = 1 To AxisCnt
                    ' Here the whole result comes from Chg_Unit2_Bio, given the base 9.999999E+7
                    ' and the axis's pulse rate and unit. There is no pulse-unit test of its own
                    ' in this group.
                    mFRValue(i - 1) = Chg_Unit2_Bio(9.999999E+7, EnvController.PulseRate(CtlNum, i), EnvController.unit(CtlNum, i))
                Next

            Case 70
                For i = 1 To AxisCnt
                    If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999.0#
                    Else
                        dMaxData = 99999
                        dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                        dTmp = decimal.Multiply(dMaxData, dPulseRate)
                        mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                    End If
                Next

            Case 72
                For i = 1 To AxisCnt
                    If EnvController.unit(CtlNum, i) = "パルス" Or EnvController.unit(CtlNum, i) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999.0#
                    Else
                        dMaxData = 99999
                        dPulseRate = CDec(EnvController.PulseRate(CtlNum, i))
                        dTmp = decimal.Multiply(dMaxData, dPulseRate)
                        mFRValue(i - 1) = System.Convert.ToDouble(dTmp)
                    End If
                Next

            Case 78
                For i = 1 To AxisCnt
                    ' Case 78 ignores PulseRate and picks a fixed value by unit. The μｍ literal or
                    ' str195 gives 999. mm, Miri, 度 or str590 gives 9. Any unit matching none of
                    ' these gives 999999.
                    If EnvController.unit(CtlNum, i) = "μｍ" Or EnvController.unit(CtlNum, i) = My.Resources.str195 Then
                        mFRValue(i - 1) = 999.0#
                    ElseIf EnvController.unit(CtlNum, i) = "mm" Or EnvController.unit(CtlNum, i) = "Miri" Then
                        mFRValue(i - 1) = 9.0#
                    ElseIf EnvController.unit(CtlNum, i) = "度" Or EnvController.unit(CtlNum, i) = My.Resources.str590 Then
                        mFRValue(i - 1) = 9.0#
                    Else
                        mFRValue(i - 1) = 999999.0#
                    End If
                Next

        End Select
    End Sub

    ''' <summary>
    ''' Sets Enabled to Flg on 64 buttons: indices 0 to 7 of the mFF, mRR, ReturnOrigin, Reset,
    ''' Zero, pFF, pRR and JOG groups. All eight indices are set regardless of AxisCnt, and then the
    ''' form repaints. Flg is passed ByRef but is only read.
    ''' </summary>
    Private Sub SetmFREnabled(ByRef Flg As Boolean)

        Dim i As Short

        For i = 0 To 7
        Next i

        ' The assignments have no order dependency; each group's eight buttons are listed index by
        ' index.
        _mFFButton_0.Enabled = Flg
        _mFFButton_1.Enabled = Flg
        _mFFButton_2.Enabled = Flg
        _mFFButton_3.Enabled = Flg
        _mFFButton_4.Enabled = Flg
        _mFFButton_5.Enabled = Flg
        _mFFButton_6.Enabled = Flg
        _mFFButton_7.Enabled = Flg
        _mRRButton_0.Enabled = Flg
        _mRRButton_1.Enabled = Flg
        _mRRButton_2.Enabled = Flg
        _mRRButton_3.Enabled = Flg
        _mRRButton_4.Enabled = Flg
        _mRRButton_5.Enabled = Flg
        _mRRButton_6.Enabled = Flg
        _mRRButton_7.Enabled = Flg
        _ReturnOriginButton_0.Enabled = Flg
        _ReturnOriginButton_1.Enabled = Flg
        _ReturnOriginButton_2.Enabled = Flg
        _ReturnOriginButton_3.Enabled = Flg
        _ReturnOriginButton_4.Enabled = Flg
        _ReturnOriginButton_5.Enabled = Flg
        _ReturnOriginButton_6.Enabled = Flg
        _ReturnOriginButton_7.Enabled = Flg
        _ResetButton_0.Enabled = Flg
        _ResetButton_1.Enabled = Flg
        _ResetButton_2.Enabled = Flg
        _ResetButton_3.Enabled = Flg
        _ResetButton_4.Enabled = Flg
        _ResetButton_5.Enabled = Flg
        _ResetButton_6.Enabled = Flg
        _ResetButton_7.Enabled = Flg
        _ZeroButton_0.Enabled = Flg
        _ZeroButton_1.Enabled = Flg
        _ZeroButton_2.Enabled = Flg
        _ZeroButton_3.Enabled = Flg
        _ZeroButton_4.Enabled = Flg
        _ZeroButton_5.Enabled = Flg
        _ZeroButton_6.Enabled = Flg
        _ZeroButton_7.Enabled = Flg
        _pFFButton_0.Enabled = Flg
        _pFFButton_1.Enabled = Flg
        _pFFButton_2.Enabled = Flg
        _pFFButton_3.Enabled = Flg
        _pFFButton_4.Enabled = Flg
        _pFFButton_5.Enabled = Flg
        _pFFButton_6.Enabled = Flg
        _pFFButton_7.Enabled = Flg
        _pRRButton_0.Enabled = Flg
        _pRRButton_1.Enabled = Flg
        _pRRButton_2.Enabled = Flg
        _pRRButton_3.Enabled = Flg
        _pRRButton_4.Enabled = Flg
        _pRRButton_5.Enabled = Flg
        _pRRButton_6.Enabled = Flg
        _pRRButton_7.Enabled = Flg
        _JOGButton_0.Enabled = Flg
        _JOGButton_1.Enabled = Flg
        _JOGButton_2.Enabled = Flg
        _JOGButton_3.Enabled = Flg
        _JOGButton_4.Enabled = Flg
        _JOGButton_5.Enabled = Flg
        _JOGButton_6.Enabled = Flg
        _JOGButton_7.Enabled = Flg
        ' Update makes the form repaint its invalidated areas at once, so the new enabled state
        ' shows even if the caller keeps the UI thread busy before returning to the message loop.
        Me.Update()
    End Sub
#End Region

End Class
