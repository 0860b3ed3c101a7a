' Validates the per-axis settings grids of this dialog before they are accepted: one routine for
' the PAT or 2-axis grid FGrid2XX and one for the OMEC grid FGridOMEC. Each walks the grid column
' by column and checks only axes whose row 1 says they are in use. On the first bad cell it shows
' a message (Japanese text when StdModule.Language is set, resource text otherwise), calls
' CheckInputErr with that grid, row and column, and returns False. Before the pitch and distance
' checks, each routine recomputes the limits held in the form fields d_MaxVal and d_MinVal, so
' their values depend on the order of the steps.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form


    '========================================================================================
    '   機能　：入力内容をチェックする(PAT)
    '   返り値：True  = 入力内容に問題なし
    '           False = 入力内容に問題あり
    '========================================================================================
    Private Function CheckInputPAT() As Boolean
        ' Any runtime error in the checks, such as a failed conversion of a cell value, jumps to
        ' ErrorHandler, which reports it and returns False.
        On Error GoTo ErrorHandler

        ' True is only the default; every failing path returns False explicitly, so True survives
        ' only when all in-use columns pass.
        CheckInputPAT = True

        ' R_Data is the column index, i picks one of the four speed rows, j holds the
        ' decimal-place limit taken from row 3, and k holds the result code of the speed checks.
        Dim i, j, k, R_Data As Short
        Dim lRate, hRate As String
        Dim EndData As String = ""
        Dim IsSpeedPulse As Boolean
        Dim IsPulse As Boolean

        ' Item takes (column, row), so each column from index 2 onward is one axis and rows 1 to
        ' 14 hold its fields.
        With FGrid2XX
            lRate = ""
            hRate = ""

            ' Columns 0 and 1 are skipped, so only columns 2 through ColumnCount - 1 are treated
            ' as axes.
            For R_Data = 2 To .ColumnCount - 1
                '使用するか
                If .Item(R_Data, 1).Value = "使用する" Or .Item(R_Data, 1).Value = My.Resources.str564 Then
                    'ピッチタイプの使用とピッチ単位が一致しているか（ピッチと移動量）
                    If .Item(R_Data, 4).Value = "μｍ" Or .Item(R_Data, 4).Value = My.Resources.str195 Or .Item(R_Data, 4).Value = "度" Or .Item(R_Data, 4).Value = My.Resources.str590 Then
                        '移動量
                        If CheckSyosuKeta(.Item(R_Data, 3).Value, 15) = False Then
                            '小数部　elseifの条件を国別に判別
                            If StdModule.Language Then
                                ' This message belongs to the check that row 3 (amount per pulse)
                                ' has at most 15 decimal places, which applies only when row 4 is
                                ' μm or degrees.
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : Decimal places is to 15.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            ' The offending cell is reported as row 3 of the current column before
                            ' returning.
                            CheckInputErr(FGrid2XX, 3, R_Data)
                            Return False
                        End If

                        ' The decimal count of row 3 becomes the limit for rows 12 and 13, so
                        ' pitch and distance can't be written more finely than the per-pulse
                        ' amount.
                        j = GetSyosuKeta(.Item(R_Data, 3).Value)

                        ''移動量と同じ小数部
                        '移動ピッチ
                        If CheckSyosuKeta(.Item(R_Data, 12).Value, j) = False Then
                            If StdModule.Language Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & CStr(j) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & CStr(j), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 12, R_Data)
                            Return False
                        End If

                        '移動距離
                        If CheckSyosuKeta(.Item(R_Data, 13).Value, j) = False Then
                            If StdModule.Language Then
                                MsgBox("移動距離：小数部は" & CStr(j) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & CStr(j), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 13, R_Data)
                            Return False
                        End If
                    End If

                    '軸名
                    If CheckAxisName(.Item(R_Data, 2).Value) = False Then
                        ' The axis name in row 2 is checked for every in-use axis, whatever its
                        ' unit.
                        CheckInputErr(FGrid2XX, 2, R_Data)
                        Return False
                    End If

                    'ピッチタイプと単位が設定されている時のみパルスレートをチェックする
                    If .Item(R_Data, 4).Value = "μｍ" Or .Item(R_Data, 4).Value = My.Resources.str195 Or .Item(R_Data, 4).Value = "度" Or .Item(R_Data, 4).Value = My.Resources.str590 Then
                        'パルスレート(PL/MTorPL/DEG)
                        If CheckPulseRate(.Item(R_Data, 3).Value) = False Then
                            ' The pulse-rate test on row 3 runs only for μm or degree units; plain
                            ' pulse axes skip it.
                            CheckInputErr(FGrid2XX, 3, R_Data)
                            Return False
                        End If
                    End If

                    '動作固有の速度をチェックするをチェックする
                    For i = 0 To 3
                        '速度指定文字列セパレート()
                        If SeparateSpeed(.Item(R_Data, 5 + i).Value, lRate, hRate, EndData) = False Then
                            ' Rows 5 to 8 each hold a speed string, which SeparateSpeed splits
                            ' into lRate, hRate and EndData. A string it can't split is reported
                            ' on that row.
                            If StdModule.Language Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 5 + i, R_Data)
                            Return False
                        End If

                        ' MarkType 72 selects the 2-axis speed rules; any other value uses the PAT
                        ' rules.
                        If (MarkType = 72) Then                 '2軸の場合
                            k = CheckSpeed_2XX(lRate, hRate, EndData)
                        Else                                    'PATの場合
                            k = CheckSpeed_PAT(lRate, hRate, EndData)
                        End If

                        ' A non-zero code from the speed check marks the speed row itself (5 + i)
                        ' as the error cell.
                        If k <> 0 Then
                            CheckInputErr(FGrid2XX, 5 + i, R_Data)
                            Return False
                        End If
                    Next i

                    '速度係数・加減速率・前スロー・後スローをチェックする
                    '2軸の場合
                    If (MarkType = 72) Then
                        ' Rows 9, 10 and 11 are passed as the three values of the same speed check
                        ' used for the speed strings.
                        k = CheckSpeed_2XX(.Item(R_Data, 9).Value, .Item(R_Data, 10).Value, .Item(R_Data, 11).Value)
                    Else    'PATの場合
                        k = CheckSpeed_PAT(.Item(R_Data, 9).Value, .Item(R_Data, 10).Value, .Item(R_Data, 11).Value)
                    End If


                    If k <> 0 Then
                        ' The code is turned into a row by adding 8, so a code of 1 marks row 9, 2
                        ' marks row 10 and 3 marks row 11.
                        CheckInputErr(FGrid2XX, k + 8, R_Data)
                        Return False
                    End If
                    Dim decMaxVal As Decimal
                    Dim decPat As Decimal
                    Dim decMulVal As Decimal
                    'ﾊﾟﾙｽ･μｍタイプなら
                    If .Item(R_Data, 4).Value = "μｍ" Or .Item(R_Data, 4).Value = My.Resources.str195 Or .Item(R_Data, 4).Value = "度" Or .Item(R_Data, 4).Value = My.Resources.str590 Then
                        ' For μm or degree units, the bound is 16777215 pulses times the per-pulse
                        ' amount. For example, a row 3 value of "0.5" gives d_MaxVal 8388607.5,
                        ' and the Decimal product keeps that exact before it is converted to
                        ' Double.
                        decMaxVal = 16777215
                        ' Val reads only the leading numeric part of the text, so non-numeric text
                        ' gives 0 and a bound of 0.
                        decPat = Val(.Item(R_Data, 3).Value)
                        decMulVal = decMaxVal * decPat
                        d_MaxVal = CDbl(decMulVal)
                        IsSpeedPulse = True
                        IsPulse = False
                    Else
                        ' For plain pulse units, the bound is the pulse count itself.
                        d_MaxVal = 16777215       'ﾊﾟﾙｽ移動量(±16777215)
                        IsSpeedPulse = False
                        IsPulse = True
                    End If
                    ' d_MinVal is the negative of d_MaxVal, giving a symmetric range; in the 0.5
                    ' example it becomes -8388607.5.
                    decMaxVal = d_MaxVal
                    decPat = -1
                    decMulVal = decMaxVal * decPat
                    d_MinVal = CDbl(decMulVal)

                    'ピッチ
                    ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                    If CheckPitch(.Item(R_Data, 12).Value, IsSpeedPulse, IsPulse, CDbl(Val(.Item(R_Data, 3).Value)), CDbl(Val(.Item(R_Data, 13).Value))) = False Then
                        ' CheckPitch got row 12, the two unit flags, the per-pulse amount from row
                        ' 3 and the distance from row 13, with the symmetric bounds just set in
                        ' d_MaxVal and d_MinVal.
                        CheckInputErr(FGrid2XX, 12, R_Data)
                        Return False
                    End If

                    'ﾊﾟﾙｽ･μｍタイプなら
                    ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                    If (.Item(R_Data, 4).Value = "μｍ" Or .Item(R_Data, 4).Value = My.Resources.str195 Or .Item(R_Data, 4).Value = "度" Or .Item(R_Data, 4).Value = My.Resources.str590) Then
                        ' Before the distance check, only the lower bound changes: it becomes one
                        ' per-pulse amount for μm or degree units, or 1 for pulses. d_MaxVal keeps
                        ' the value computed above.
                        d_MinVal = CDbl(Val(.Item(R_Data, 3).Value))
                    Else
                        d_MinVal = 1
                    End If
                    ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                    If CheckDist(.Item(R_Data, 13).Value, IsPulse) = False Then
                        ' The distance in row 13 is checked with the plain-pulse flag only.
                        CheckInputErr(FGrid2XX, 13, R_Data)
                        Return False
                    End If

                    ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                    ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                    If CheckPitchDist(.Item(R_Data, 12).Value, .Item(R_Data, 13).Value) = False Then
                        ' Pitch and distance are checked as a pair, and any failure is shown on
                        ' the pitch cell in row 12.
                        CheckInputErr(FGrid2XX, 12, R_Data)
                        Return False
                    End If

                    ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                    If CheckTurn(.Item(R_Data, 14).Value, .ColumnCount - 2) = False Then
                        ' ColumnCount - 2 is the number of axis columns; for example, 6 columns
                        ' give axes in columns 2 to 5, so CheckTurn receives 4 along with row 14.
                        CheckInputErr(FGrid2XX, 14, R_Data)
                        Return False
                    End If


                End If
            Next R_Data
        End With

        '正常終了
        Exit Function

ErrorHandler:
        ' The report names the form caption and this routine, then the error number and
        ' description.
        MsgBox("[" & Me.Text & " CheckInputPAT]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function

    '========================================================================================
    '   機能　：入力内容をチェックする(OMEC)
    '   返り値：True  = 入力内容に問題なし
    '           False = 入力内容に問題あり
    '========================================================================================
    Private Function CheckInputOMEC() As Boolean
        On Error GoTo ErrorHandler

        ' As in CheckInputPAT, True is the default, kept only when no check returns False.
        CheckInputOMEC = True

        Dim R_Data, i As Short
        Dim IsSpeedPulse As Boolean
        Dim IsPulse As Boolean

        '入力内容をチェックする｡
        With FGridOMEC
            ' This uses the same column-per-axis layout as the PAT grid, but pitch, distance and
            ' turn sit in rows 10, 11 and 12.
            For R_Data = 2 To .ColumnCount - 1
                If .Item(R_Data, 1).Value = "使用する" Or .Item(R_Data, 1).Value = My.Resources.str564 Then
                    '軸名
                    If CheckAxisName(.Item(R_Data, 2).Value) = False Then
                        CheckInputErr(FGridOMEC, 2, R_Data)
                        Return False
                    End If

                    '動作固有の速度をチェックするをチェックする
                    For i = 0 To 3
                        ' Speed rows 5 to 8 hold plain numbers. A blank value or a single space is
                        ' rejected first, then non-numeric text, then values outside 0 to 31.
                        If .Item(R_Data, 5 + i).Value = "" Or .Item(R_Data, 5 + i).Value = " " Then
                            If StdModule.Language Then
                                MsgBox("速度指定文字列エラー (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014 & " (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridOMEC, 5 + i, R_Data)
                            Return False
                        End If
                        If Not VB.IsNumeric(.Item(R_Data, 5 + i).Value) Then
                            If StdModule.Language Then
                                MsgBox("速度指定文字列エラー (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014 & " (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridOMEC, 5 + i, R_Data)
                            Return False
                        End If
                        ' For example, "31" passes, while "32" and "-1" fail. IsNumeric also
                        ' accepts a fraction such as "1.5", and it passes here because it lies
                        ' within range.
                        If Val(.Item(R_Data, 5 + i).Value) < 0 Or 31 < Val(.Item(R_Data, 5 + i).Value) Then
                            If StdModule.Language Then
                                MsgBox("速度指定文字列エラー (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014 & " (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridOMEC, 5 + i, R_Data)
                            Return False
                        End If
                    Next i

                    Dim decMaxVal As Decimal
                    Dim decPat As Decimal
                    Dim decMulVal As Decimal
                    'ﾊﾟﾙｽ･μｍタイプなら
                    If .Item(R_Data, 4).Value = "μｍ" Or .Item(R_Data, 4).Value = My.Resources.str195 Or .Item(R_Data, 4).Value = "度" Or .Item(R_Data, 4).Value = My.Resources.str590 Then
                        ' The OMEC bound is 32767 pulses. For μm or degree units it is multiplied
                        ' by the per-pulse amount, so a row 3 value of "0.5" gives 16383.5.
                        decMaxVal = 32767                            'ﾊﾟﾙｽ移動量(±32767)
                        ' Val gives a Double, which is wrapped in a Decimal so the multiplication
                        ' is done in Decimal.
                        decPat = New Decimal(CDbl(Val(.Item(R_Data, 3).Value)))
                        decMulVal = decMaxVal * decPat
                        d_MaxVal = CDbl(decMulVal)
                        IsSpeedPulse = True
                        IsPulse = False
                    Else
                        d_MaxVal = 32767
                        IsSpeedPulse = False
                        IsPulse = True
                    End If
                    ' As in CheckInputPAT, the lower bound is the negated upper bound.
                    decMaxVal = d_MaxVal
                    decPat = -1
                    decMulVal = decMaxVal * decPat
                    d_MinVal = CDbl(decMulVal)

                    'ピッチ
                    Dim k As Short = CheckPitch(.Item(R_Data, 10).Value, IsSpeedPulse, IsPulse, Val(.Item(R_Data, 3).Value), Val(.Item(R_Data, 11).Value))
                    ' The Boolean result is stored in a Short, and True converts to -1, so any
                    ' value other than -1 means the pitch in row 10 failed.
                    If k <> -1 Then
                        CheckInputErr(FGridOMEC, 10, R_Data)
                        Return False
                    End If


                    'ﾊﾟﾙｽ･μｍタイプなら
                    ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                    If (.Item(R_Data, 4).Value = "μｍ" Or .Item(R_Data, 4).Value = My.Resources.str195 Or .Item(R_Data, 4).Value = "度" Or .Item(R_Data, 4).Value = My.Resources.str590) Then
                        ' UPGRADE_WARNING: オブジェクト .Item().Value の既定プロパティをより具体的なプロパティに解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htmlfor:'をご覧ください。
                        d_MinVal = CDbl(Val(.Item(R_Data, 3).Value))
                    Else
                        ' This lower bound is again one step: the per-pulse amount, or 1 for pulse
                        ' units.
                        d_MinVal = 1
                    End If
                    ' The distance is in row 11 for OMEC.
                    If CheckDist(.Item(R_Data, 11).Value, IsPulse) = False Then
                        CheckInputErr(FGridOMEC, 11, R_Data)
                        Return False
                    End If

                    ' A failure of the pitch and distance pair is reported on the pitch cell in
                    ' row 10.
                    If CheckPitchDist(.Item(R_Data, 10).Value, .Item(R_Data, 11).Value) = False Then
                        CheckInputErr(FGridOMEC, 10, R_Data)
                        Return False
                    End If

                    ' Row 12 is checked against the number of axis columns, as in the PAT grid.
                    If CheckTurn(.Item(R_Data, 12).Value, .ColumnCount - 2) = False Then
                        CheckInputErr(FGridOMEC, 12, R_Data)
                        Return False
                    End If
                End If
            Next R_Data
        End With

        'ConL 補完機能の有効/無効のチェック
        If CheckUseHokan(FGridOMEC, 13) = False Then
            ' Row 13 (ConL interpolation) is checked once for the whole grid, after every column
            ' has passed; a failure returns False without going through ErrorHandler.
            Return False
        End If

        '正常終了
        Exit Function

ErrorHandler:
        ' The report format matches CheckInputPAT, with this routine's name.
        MsgBox("[" & Me.Text & " CheckInputOMEC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function
End Class
