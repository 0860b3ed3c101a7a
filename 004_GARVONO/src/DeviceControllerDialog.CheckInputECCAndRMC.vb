' Validates the axis settings in the grids FGridECC and FGridRMC, plus a few textbox values,
' before they are accepted. Each function walks the grid columns from index 2. For each column
' whose row 1 holds the "use" label, it checks the axis name, the speed rows, and the pitch,
' distance and turn values, the last through form helpers that return -1 on success. On the first
' bad value it shows a Japanese or English message chosen by Language. It then either passes the
' grid, row and column to CheckInputErr or selects and focuses the textbox, and returns False. The
' form fields d_MaxVal and d_MinVal are assigned right before the pitch and distance helpers are
' called.
Imports LangInt.CL
Partial Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '１キーを入力されているか調べる
    'チェックOKでTrueを返す
    Private Function CheckInputECC() As Boolean
        ' Holds the status returned by the pitch, distance and turn helpers, where -1 means
        ' passed; as an Int16 it starts at 0.
        Dim ret As Int16
        ' Any runtime error in the checks jumps to ErrorHnd, so a conversion failure ends the
        ' check with False instead of propagating.
        On Error GoTo ErrorHnd
        ' The result stays True unless a check below returns False or the error handler runs.
        CheckInputECC = True
        Dim I, j As Int16
        Dim bln As Boolean
        Dim dval As Double
        Dim ival As Integer
        Dim s As String = ""
        With FGridECC
            ' The first index selects the grid column; columns 0 and 1 are never validated.
            For j = 2 To .ColumnCount - 1
                ' Either the Japanese literal or the resource string counts as "use", so a column
                ' marked in either language is checked; every other column is skipped entirely.
                If (.Item(j, 1).Value = "使用する") Or _
                   (.Item(j, 1).Value = My.Resources.str564) Then
                    If Not Me.CheckAxisName(.Item(j, 2).Value) Then
                        Me.CheckInputErr(FGridECC, 2, j)
                        Return False
                    End If
                    ' Rows 4 to 7 hold four speeds that share the 1 to 5000 range.
                    For I = 0 To 3
                        s = .Item(j, 4 + I).Value
                        ' IsNumeric runs first so that CDbl below only sees convertible text.
                        If Not IsNumeric(s) Then
                            If Language = True Then
                                MsgBox("速度エラー (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox("Speed error (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Me.CheckInputErr(FGridECC, (4 + I), j)
                            Return False
                        End If
                        dval = CDbl(s)
                        ' CInt rounds to the nearest integer, halves to even, before the range
                        ' test: "0.4" becomes 0 and fails, "4.6" becomes 5 and passes, "5000.5"
                        ' becomes 5000 and passes. A huge value such as "1E10" overflows CInt and
                        ' reaches ErrorHnd instead of this message.
                        ival = CInt(dval)
                        If ival < 1 Or ival > 5000 Then
                            If Language = True Then
                                MsgBox("速度エラー (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox("Speed error (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Me.CheckInputErr(FGridECC, (4 + I), j)
                            Return False
                        End If
                    Next I
                    ' Row 8 is a fifth speed with the same 1 to 5000 range, checked outside the
                    ' loop.
                    s = .Item(j, 8).Value
                    If Not IsNumeric(s) Then
                        If Language = True Then
                            MsgBox("速度エラー (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("Speed error (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        Me.CheckInputErr(FGridECC, 8, j)
                        Return False
                    End If
                    dval = CDbl(s)
                    ival = CInt(dval)
                    If ival < 1 Or ival > 5000 Then
                        If Language = True Then
                            MsgBox("速度エラー (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("Speed error (1->5000)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        Me.CheckInputErr(FGridECC, 8, j)
                        Return False
                    End If
                    ' Row 9 is the amplitude; unlike the speeds, 0 is accepted, giving a range of
                    ' 0 to 45 after CInt rounding.
                    s = .Item(j, 9).Value
                    If Not IsNumeric(s) Then
                        If Language = True Then
                            MsgBox("印加電圧エラー (0->45)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("Amplitude error (0->45)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        Me.CheckInputErr(FGridECC, 9, j)
                        Return False
                    End If
                    dval = CDbl(s)
                    ival = CInt(dval)
                    If ival < 0 Or ival > 45 Then
                        If Language = True Then
                            MsgBox("印加電圧エラー (0->45)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("Amplitude error (0->45)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        Me.CheckInputErr(FGridECC, 9, j)
                        Return False
                    End If

                    '## ピッチチェック
                    d_MaxVal = 9999999
                    ' bln and b are passed to CheckPitch, and b is passed again to CheckDist.
                    bln = False
                    Dim b As Boolean = True
                    ' Going through Decimal, the 9999999 in d_MaxVal is negated exactly to
                    ' -9999999, which is stored back as a Double in d_MinVal just before
                    ' CheckPitch is called.
                    Dim max As Decimal = d_MaxVal
                    Dim negMax As Decimal
                    negMax = max * -1
                    d_MinVal = Convert.ToDouble(negMax)
                    ' Pitch comes from row 10. Val of the distance in row 11 is passed along, and
                    ' Val turns non-numeric text into 0.
                    ret = Me.CheckPitch(.Item(j, 10).Value, bln, b, 1, Val(.Item(j, 11).Value))
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridECC, 10, j)
                        Return False
                    End If
                    ' The lower bound is reset to 1 before the distance check and keeps that value
                    ' after this function returns.
                    d_MinVal = 1
                    ret = Me.CheckDist(.Item(j, 11).Value, b)
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridECC, 11, j)
                        Return False
                    End If
                    ' A failed pitch and distance combination is reported on the pitch cell, row
                    ' 10, not on the distance cell.
                    ret = Me.CheckPitchDist(.Item(j, 10).Value, .Item(j, 11).Value)
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridECC, 10, j)
                        Return False
                    End If
                    ' ColumnCount - 2 equals the number of columns the loop visits, since it
                    ' starts at index 2; a grid with 6 columns passes 4.
                    ret = Me.CheckTurn(.Item(j, 12).Value, .ColumnCount - 2)
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridECC, 12, j)
                        Return False
                    End If
                End If
            Next j
        End With
        ' Val("abc") would yield 0, which lies inside 0 to 10. The IsNumeric test is what rejects
        ' non-numeric text here.
        If Not IsNumeric(TextRange.Text) Then
            If Language = True Then
                MsgBox("インポジション範囲 (0->10)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("In-position range (0->10)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            ' Selecting the whole text and focusing the box lets the user retype the value at
            ' once.
            TextRange.SelectionStart = 0
            TextRange.SelectionLength = Len(TextRange.Text)
            TextRange.Focus()
            Return False
        End If
        ' Val keeps fractions, so "9.5" passes and "10.1" fails.
        If Val(TextRange.Text) < 0 Or Val(TextRange.Text) > 10 Then
            If Language = True Then
                MsgBox("インポジション範囲 (0->10)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("In-position range (0->10)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            TextRange.SelectionStart = 0
            TextRange.SelectionLength = Len(TextRange.Text)
            TextRange.Focus()
            Return False
        End If

        ' The stop timeout needs numeric text in the range 1 to 600; with Val, "0.5" is rejected
        ' and "600" is accepted.
        If Not IsNumeric(TxtStpTimeout.Text) Then
            If Language = True Then
                MsgBox("停止確認タイムアウト (1->600)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("Stop timeout (1->600)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            TxtStpTimeout.SelectionStart = 0
            TxtStpTimeout.SelectionLength = Len(TxtStpTimeout.Text)
            TxtStpTimeout.Focus()
            Return False
        End If
        If Val(TxtStpTimeout.Text) < 1 Or Val(TxtStpTimeout.Text) > 600 Then
            If Language = True Then
                MsgBox("停止確認タイムアウト (1->600)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("Stop timeout (1->600)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            TxtStpTimeout.SelectionStart = 0
            TxtStpTimeout.SelectionLength = Len(TxtStpTimeout.Text)
            TxtStpTimeout.Focus()
            Return False
        End If

        ' ret still holds the last helper result. If no column is marked for use, ret keeps its
        ' initial 0, so the function returns False even though every visible check passed.
        If ret <> -1 Then
            Return False
        End If
        ' Leaving here returns the True set at the start.
        Exit Function
ErrorHnd:
        ' The message names this form and function, followed by the error number and description.
        MsgBox("[" & Me.Text & " CheckInputECC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInputECC = False
    End Function
    ''' <summary>
    ''' Mirrors CheckInputECC for FGridRMC, with speeds limited to 1 to 8, no amplitude row, and the
    ''' helper rows shifted up. It finishes with the command timeout box instead of the in-position
    ''' and stop-timeout boxes.
    ''' </summary>
    Private Function CheckInputRMC() As Boolean
        Dim ret As Int16
        On Error GoTo ErrorHnd
        CheckInputRMC = True
        Dim I, j As Int16
        Dim bln As Boolean
        Dim dval As Double
        Dim ival As Integer
        Dim s1 As String = ""
        With FGridRMC
            For j = 2 To .ColumnCount - 1
                If (.Item(j, 1).Value = "使用する") Or _
                   (.Item(j, 1).Value = My.Resources.str564) Then
                    If Not Me.CheckAxisName(.Item(j, 2).Value) Then
                        Me.CheckInputErr(FGridRMC, 2, j)
                        Return False
                    End If
                    ' Rows 3 to 6 hold four speeds; CInt rounding applies, so "8.4" passes and
                    ' "8.6" fails.
                    For I = 0 To 3
                        s1 = .Item(j, I + 3).Value
                        If Not IsNumeric(s1) Then
                            If Language = True Then
                                MsgBox("速度エラー (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox("Speed error (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Me.CheckInputErr(FGridRMC, I + 3, j)
                            Return False
                        End If
                        dval = CDbl(s1)
                        ival = CInt(dval)
                        If ival < 1 Or ival > 8 Then
                            If Language = True Then
                                MsgBox("速度エラー (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox("Speed error (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Me.CheckInputErr(FGridRMC, I + 3, j)
                            Return False
                        End If
                    Next I
                    ' Row 7 is a fifth speed in the same 1 to 8 range.
                    s1 = .Item(j, 7).Value
                    If Not IsNumeric(s1) Then
                        If Language = True Then
                            MsgBox("速度エラー (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("Speed error (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        Me.CheckInputErr(FGridRMC, 7, j)
                        Return False
                    End If
                    dval = CDbl(s1)
                    ival = CInt(dval)
                    If ival < 1 Or ival > 8 Then
                        If Language = True Then
                            MsgBox("速度エラー (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("Speed error (1->8)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        Me.CheckInputErr(FGridRMC, 7, j)
                        Return False
                    End If
                    '## ピッチチェック
                    d_MaxVal = 9999999
                    bln = False
                    Dim b As Boolean = True
                    Dim max As Decimal = d_MaxVal
                    Dim negMax As Decimal
                    negMax = max * -1
                    d_MinVal = Convert.ToDouble(negMax)
                    ' Pitch is in row 8 and distance in row 9, with the same d_MaxVal and d_MinVal
                    ' setup as the ECC check.
                    ret = Me.CheckPitch(.Item(j, 8).Value, bln, b, 1, Val(.Item(j, 9).Value))
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridRMC, 8, j)
                        Return False
                    End If
                    d_MinVal = 1
                    ret = Me.CheckDist(.Item(j, 9).Value, b)
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridRMC, 9, j)
                        Return False
                    End If
                    ret = Me.CheckPitchDist(.Item(j, 8).Value, .Item(j, 9).Value)
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridRMC, 8, j)
                        Return False
                    End If
                    ' The turn value is in row 10, again checked against the number of visited
                    ' columns.
                    ret = Me.CheckTurn(.Item(j, 10).Value, .ColumnCount - 2)
                    If ret <> -1 Then
                        Me.CheckInputErr(FGridRMC, 10, j)
                        Return False
                    End If
                End If
            Next j
        End With
        Dim msg As String
        If Language = True Then
            ' Both language variants state the 1 to 32767 range used below.
            msg = "ｺﾏﾝﾄﾞ確認ﾀｲﾑｱｳﾄ：1～32767"
        Else
            msg = My.Resources.str535 + " : 1 -> 32767"
        End If

        ' Text longer than five characters is rejected before Val is applied, so "123456" fails
        ' here, as would "000100".
        If Len(TextCmdTimeOut.Text) > 5 Then
            MsgBox(msg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            TextCmdTimeOut.SelectionStart = 0
            TextCmdTimeOut.SelectionLength = Len(TextCmdTimeOut.Text)
            TextCmdTimeOut.Focus()
            Return False
        Else
            ' There is no IsNumeric test, so non-numeric text gives Val 0 and fails. Val also
            ' reads leading digits, so "12ab" counts as 12 and passes. "32767" passes and "40000"
            ' fails.
            If Val(TextCmdTimeOut.Text) < 1 Or Val(TextCmdTimeOut.Text) > 32767 Then
                MsgBox(msg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                TextCmdTimeOut.SelectionStart = 0
                TextCmdTimeOut.SelectionLength = Len(TextCmdTimeOut.Text)
                TextCmdTimeOut.Focus()
                Return False
            End If
        End If

        ' As in the ECC check, ret stays 0 when no column is in use, which makes the result False.
        If ret <> -1 Then
            Return False
        End If
        Exit Function
ErrorHnd:
        MsgBox("[" & Me.Text & " CheckInputRMC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInputRMC = False
    End Function

End Class
