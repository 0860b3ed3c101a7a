Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '####################################################################################
    '　関数名    ：CheckInputCSG
    '　機能      ：入力内容のエラーチェック
    '　返り値    ：True:エラーなし、False:エラーあり
    '　備考      ：
    '####################################################################################
    Private Function CheckInputCSG() As Boolean
        ' Any runtime error in the checks below, such as a failed late-bound comparison or
        ' conversion on a cell value, jumps to ErrorHandler instead of reaching the caller.
        On Error GoTo ErrorHandler
        Dim bBaiRitu As Boolean
        ' Assigning the function name sets the default result, so a run that passes every check
        ' and reaches Exit Function returns True without an explicit Return.
        CheckInputCSG = True
        ' i walks the axis columns, j offsets through the four speed rows, and k holds the
        ' decimal-place limit taken from the pulse size.
        Dim i, j, k As Short
        Dim strOpeAccel As String
        ' These three strings receive the speed, acceleration and deceleration parts split out by
        ' SeparateSpeed, and they are reused for both halves of every speed string.
        Dim strOpeSpeed As String = ""
        strOpeAccel = ""
        Dim bSeisu As Boolean
        Dim nTani As Short
        Dim sBuff As String
        Dim strOpeDecel As String = ""
        Dim nAns As Short
        Dim sSpeed, sTani As String
        ' Decimal is used for the bound arithmetic so that scaling by the pulse size does not pick
        ' up binary rounding before the result becomes Double.
        Dim d_PlsRate, d_PulseBuff, d_Ans As Decimal

        ' Cells are addressed as Item(column, row): each column from index 2 onward is one axis
        ' and each row is one setting of that axis, with row 1 saying whether the axis is used.
        ' Unused axes skip every check.
        With FGridCSG
            '軸設定内容チェック
            For i = 2 To .ColumnCount - 1
                '判定
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
                    '速度ユニットチェック
                    If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        '１パルス移動量少数部桁数チェック
                        nAns = CheckSyosuKeta(.Item(i, 3).Value, 15)
                        ' nAns is a Short, so True compares as -1. The check passes only when the
                        ' result converts to -1.
                        If nAns <> True Then
                            ' Language selects the Japanese literal message; otherwise the text
                            ' comes from the resource strings. The same choice is made for every
                            ' message in this method.
                            If Language Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : Decimal places is to 15.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            ' CheckInputErr is given the grid, the field row and the axis column
                            ' of the failing cell, and the immediate Return False means only the
                            ' first error found is reported.
                            CheckInputErr(FGridCSG, 3, i)
                            Return False
                        End If
                        ' Pitch and distance may have no more decimal places than the pulse size.
                        ' For example, a pulse of 0.025 gives k = 3, so a pitch of 1.2345 is
                        ' rejected.
                        k = GetSyosuKeta(.Item(i, 3).Value)
                        '移動ﾋﾟｯﾁ少数部桁数チェック
                        nAns = CheckSyosuKeta(.Item(i, 14).Value, k)
                        ' The message shows k, so the user sees the limit derived from the pulse
                        ' size.
                        If nAns <> True Then
                            If Language Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & k & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & k, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 14, i)
                            Return False
                        End If
                        ' The distance in row 15 is held to the same limit k as the pitch.
                        nAns = CheckSyosuKeta(.Item(i, 15).Value, k)
                        If nAns <> True Then
                            If Language Then
                                MsgBox("移動距離：小数部は" & k & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & k, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 15, i)
                            Return False
                        End If
                    End If
                    '軸名称チェック
                    If CheckAxisName(.Item(i, 2).Value) = False Then
                        CheckInputErr(FGridCSG, 2, i)
                        Return False
                    End If
                    '１パルス移動量のチェック
                    If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        ' Only unit-based axes get the pulse size check, and it runs after the
                        ' decimal-place check on the same cell; the axis name check just above
                        ' applies to every used axis.
                        If CheckPulseRate(.Item(i, 3).Value) = False Then
                            CheckInputErr(FGridCSG, 3, i)
                            Return False
                        End If
                    End If
                    ' Rows 6 to 9 each hold one speed string. Every one is checked, and the first
                    ' failure stops the whole check.
                    For j = 0 To 3
                        '速度データ存在チェック
                        If .Item(i, 6 + j).Value = "" Or .Item(i, 6 + j).Value = " " Then
                            ' A cell that is empty or holds a single space is rejected before any
                            ' parsing, so the Left, InStrRev and Mid steps below work on non-blank
                            ' text.
                            If Language Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + j, i)
                            Return False
                        End If
                        'レンジ取得
                        sBuff = Microsoft.VisualBasic.Left(.Item(i, 6 + j).Value, 1)
                        'レンジエラーチェック
                        If sBuff <> "1" And sBuff <> "2" Then
                            ' Only a leading 1 or 2 passes; that first character stays in sBuff
                            ' and is later handed to CheckSpeed_CSG as its fourth argument.
                            If Language Then
                                MsgBox("レンジ：1,2", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1006, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + j, i)
                            Return False
                        End If
                        'S位置取得
                        nTani = InStrRev(.Item(i, 6 + j).Value, "S")
                        'S位置エラーチェック
                        If nTani < 8 Then
                            ' InStrRev finds the last S, which must sit at position 8 or later; no
                            ' S at all gives 0 and also fails. For example, with the S at position
                            ' 9 the speed part is the 7 characters from position 2, and the
                            ' S-curve part runs from the S to the end.
                            If Language Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + j, i)
                            Return False
                        End If
                        '速度指定を取得
                        sSpeed = Mid(.Item(i, 6 + j).Value, 2, nTani - 2)
                        'ｓ字を取得
                        sTani = Mid(.Item(i, 6 + j).Value, nTani, Len(.Item(i, 6 + j).Value) - nTani + 1)
                        '速度指定を秒とpulse/sに分離
                        If SeparateSpeed(sSpeed, strOpeSpeed, strOpeAccel, strOpeDecel) = False Then
                            ' Failing to split either part of the string gives the same generic
                            ' speed-string message as a blank value.
                            If Language Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + j, i)
                            Return False
                        End If
                        '速度指定の範囲ﾁｪｯｸ
                        nAns = CheckSpeed_CSG(strOpeSpeed, strOpeAccel, strOpeDecel, sBuff)
                        ' Any nonzero result from CheckSpeed_CSG is a failure; no message is shown
                        ' here, only the failing cell is passed to CheckInputErr.
                        If nAns <> 0 Then
                            CheckInputErr(FGridCSG, 6 + j, i)
                            Return False
                        End If
                        'ｓ字を秒とpulse/sに分離
                        If SeparateSpeed(sTani, strOpeSpeed, strOpeAccel, strOpeDecel) = False Then
                            If Language Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + j, i)
                            Return False               'エラーあり
                        End If
                        ' The S-curve part is range-checked with the same range digit as the speed
                        ' part.
                        nAns = CheckSpeed_CSG(strOpeSpeed, strOpeAccel, strOpeDecel, sBuff)
                        If nAns <> 0 Then
                            CheckInputErr(FGridCSG, 6 + j, i)
                            Return False
                        End If
                    Next

                    ' A nonzero result picks the faulty field: 1 marks row 10 and 4 marks row 13.
                    nAns = CheckSpeed_CSG(.Item(i, 10).Value, .Item(i, 11).Value, .Item(i, 12).Value, .Item(i, 13).Value)
                    If nAns <> 0 Then
                        ' The result becomes a row by adding 9, so a result of 2 points at row 11
                        ' and 3 at row 12.
                        CheckInputErr(FGridCSG, nAns + 9, i)
                        Return False
                    End If

                    'ピッチのマックス、mimを設定する
                    If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        ' The pitch limit scales with the pulse size. For example, a pulse of 0.5
                        ' gives 16777214 × 0.5 = 8388607. Decimal keeps the product exact before
                        ' it is stored as Double.
                        d_PlsRate = 16777214
                        ' Val reads the leading number of the pulse-size text, so text with no
                        ' leading number gives 0 and a limit of 0.
                        d_PulseBuff = CDec(Val(.Item(i, 3).Value))
                        d_Ans = d_PlsRate * d_PulseBuff
                        ' d_MaxVal and d_MinVal are not declared in this method, so their values
                        ' live outside it and carry over from one axis to the next.
                        d_MaxVal = CDbl(d_Ans)
                        ' Unit-based axes pass True and False as the two flags to CheckPitch, and
                        ' the other axes pass False and True; the second flag also goes to
                        ' CheckDist.
                        bBaiRitu = True
                        bSeisu = False
                    Else
                        ' Other units are whole pulse counts, so the limit is 16777214 itself.
                        d_MaxVal = 16777214
                        bBaiRitu = False
                        bSeisu = True
                    End If
                    'MAXにマイナスを付ける
                    d_PlsRate = CDec(d_MaxVal)
                    ' The lower bound is the negated upper bound. For example, 8388607 becomes
                    ' -8388607.
                    d_PulseBuff = -1
                    ' The negation is done in Decimal before converting back to Double.
                    d_Ans = d_PlsRate * d_PulseBuff
                    ' For axes counted in whole pulses this gives -16777214.
                    d_MinVal = CDbl(d_Ans)

                    ' d_MaxVal and d_MinVal are set just before this call. Keep that order so this
                    ' axis never runs with the previous axis's bounds.
                    nAns = CheckPitch(.Item(i, 14).Value, bBaiRitu, bSeisu, Val(.Item(i, 3).Value), Val(.Item(i, 15).Value))
                    ' The pitch goes in as cell text, while the pulse size and the distance go in
                    ' as numbers parsed by Val.
                    If nAns <> True Then
                        CheckInputErr(FGridCSG, 14, i)
                        Return False
                    End If
                    'ピッチのマックス、mimを設定する
                    If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        ' Before CheckDist, d_MinVal becomes the pulse size (or 1 for other
                        ' units), while d_MaxVal keeps the pitch maximum.
                        d_MinVal = Val(.Item(i, 3).Value)
                    Else
                        ' For axes counted in whole pulses, the smallest accepted distance is 1.
                        d_MinVal = 1
                    End If
                    ' At this point d_MaxVal still holds the pitch maximum set above, and d_MinVal
                    ' holds the value just set.
                    nAns = CheckDist(.Item(i, 15).Value, bSeisu)
                    If nAns <> True Then
                        CheckInputErr(FGridCSG, 15, i)
                        Return False
                    End If
                    'ピッチと距離の整合性チェック
                    nAns = CheckPitchDist(.Item(i, 14).Value, .Item(i, 15).Value)
                    ' A mismatch between pitch and distance is reported on the pitch row 14.
                    If nAns <> True Then
                        CheckInputErr(FGridCSG, 14, i)
                        Return False
                    End If
                    'Mix軸チェック
                    nAns = CheckTurn(.Item(i, 16).Value, .ColumnCount - 2)
                    ' ColumnCount - 2 is the number of axis columns, since axes start at column 2;
                    ' a grid with 6 columns gives 4.
                    If nAns <> True Then
                        CheckInputErr(FGridCSG, 16, i)
                        Return False
                    End If

                End If

            Next
        End With

        '補間チェック
        nAns = CheckUseHokan(FGridCSG, 17)
        ' The interpolation check on row 17 runs once after all axes have passed, and here no cell
        ' is handed to CheckInputErr.
        If nAns <> True Then
            Return False
        End If

        ' Reaching here returns the True set at the start.
        Exit Function

' Err.Number and Err.Description still describe the error that caused the jump when this message
' is built.
ErrorHandler:
        ' Any runtime error in the checks, such as a failed conversion, lands here. It is reported
        ' and counts as invalid input.
        MsgBox("[" & Me.Text & " CheckInputCSG]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

        ' A runtime error therefore ends the check with False, the same result as a reported input
        ' error.
        Return False
    End Function

End Class
