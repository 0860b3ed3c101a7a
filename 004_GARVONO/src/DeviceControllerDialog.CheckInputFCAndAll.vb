' Validates a device-settings dialog before its values are accepted. CheckInputFC checks each axis
' column of the FGridFC grid, and CheckInputAll checks the timeout and scale-correction text
' boxes. Both stop at the first bad value and show a message, as a Japanese literal when Language
' is True or a resource string otherwise. They then point the user at the bad input, through
' CheckInputErr for grid cells or by selecting and focusing a text box, and return False.
' CheckInputFC writes the shared fields d_MaxVal and d_MinVal for each column in a fixed order
' around its calls to CheckPitch and CheckDist, and Option Strict Off lets Object cell values be
' compared directly with strings.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports LangInt
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '2007/06/12 ここから
    '2007/06/12 ここまで

    '作業者デバイス設定表のデータをチェックする 20040915
    Private Function CheckInputFC() As Boolean
        ' A runtime error jumps to ErrorHandler and the function returns its default False. Every
        ' early Exit Function also returns False, because CheckInputFC is set True only after
        ' every column and CheckUseHokan pass.
        On Error GoTo ErrorHandler

        '============================================================================
        '       機能：作業者デバイス設定のエラーチェック
        '       返り：正常終了の時、TRUE を返す
        '   date：2004.3.1
        '   更新：2005.5.12
        '============================================================================

        Dim IP, i As Short, n, PUdat As Short
        ' PU is never assigned here and stays an empty string; it is passed as the first argument
        ' to the PGCHIT/2XX checks of the speed rows 6 to 9.
        Dim PU As String = ""
        Dim strSokudo As String
        ' Syosu is the number of decimal places allowed for pitch and distance. It is the pulse
        ' amount's own decimal count on Open axes, and 3 otherwise.
        Dim Syosu As Short
        Dim SpeedRetCode As Short     '速度ﾃﾞｰﾀのリターンコード

        Dim MarkType1 As Short          '設定値のマークタイプ
        Dim MSVel As String = ""         'ﾏｰｸｽﾋﾟｰﾄﾞ値
        Dim MVVel As String = ""         '作業速度値
        Dim UPVel As String              'アップ速度
        '===2011/11/09===
        Dim MINF2 As Boolean
        ' These Decimal temporaries let limit products such as 120000 × pulse amount be computed
        ' in decimal rather than in binary floating point.
        Dim valdecimal As Decimal       'VB6.0の仮置き変数
        Dim MultiDecimal As Decimal     'VB6.0の仮置き変数
        Dim ResultDecimal As Decimal    'VB6.0の仮置き変数
        '===2011/11/09===
        Dim dTmpDist As Double          '距離 2007/06/12 追加
        Dim SWN As Boolean

        '当該機種の全てについてｴﾗｰﾁｪｯｸを行う

        With FGridFC
            ' Each column from index 2 on is one axis, and its rows hold the fields: 1 use flag, 2
            ' name, 3 "Open" for unlimited, 4 pulse amount, 5 unit, 6–9 speeds, 10–12 up speed, 13
            ' pitch, 14 distance, 15 turns.
            For IP = 2 To .ColumnCount - 1
                ' A column whose row 1 holds neither "use" text is skipped entirely. Or evaluates
                ' both comparisons.
                If .Item(IP, 1).Value = "使用する" Or .Item(IP, 1).Value = My.Resources.str564 Then
                    If .Item(IP, 5).Value = "nm" OrElse .Item(IP, 5).Value = "Nano" OrElse _
                        .Item(IP, 5).Value = "度" OrElse .Item(IP, 5).Value = My.Resources.str590 OrElse _
                        .Item(IP, 5).Value = "μｍ" OrElse .Item(IP, 5).Value = My.Resources.str195 OrElse _
                        .Item(IP, 5).Value = "mm" OrElse .Item(IP, 5).Value = "Miri" Then   '2009/07/13　単位にmmが入っている場合、1パルスの移動量、移動距離の小数点以下は15桁まで

                        ' For example, an Open axis with pulse amount "0.0025" gives Syosu 4, so a
                        ' pitch of "1.23456" is rejected, while axes that are not Open allow 3
                        ' places.
                        If .Item(IP, 3).Value = "Open" Then   '無限の場合は小数部15桁まで　2009/07/13
                            If CheckSyosuKeta(.Item(IP, 4).Value, 15) = False Then
                                If Language = True Then
                                    MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1008 & " : Decimal places is to 15.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                End If
                                ' CheckInputErr receives the grid, the row and the column of the
                                ' failing cell.
                                CheckInputErr(FGridFC, 4, IP)
                                Exit Function
                            Else
                                Syosu = GetSyosuKeta(.Item(IP, 4).Value)
                            End If
                        Else                                  'それ以外は小数部3桁まで
                            Syosu = 3
                        End If
                        If CheckSyosuKeta(.Item(IP, 13).Value, Syosu) = False Then
                            If Language = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & CStr(Syosu) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & CStr(Syosu), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridFC, 13, IP)
                            Exit Function
                        End If
                        If CheckSyosuKeta(.Item(IP, 14).Value, Syosu) = False Then
                            If Language = True Then
                                MsgBox("移動距離：小数部は" & CStr(Syosu) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & CStr(Syosu), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridFC, 14, IP)
                            Exit Function
                        End If
                    End If

                    ' The axis name is checked for every used column, whatever its unit.
                    If CheckAxisName(.Item(IP, 2).Value) = False Then    '軸名称のチェック
                        CheckInputErr(FGridFC, 2, IP)
                        Exit Function
                    End If

                    ' For these fine units on Open axes, the pulse amount must also pass
                    ' CheckPulseRate.
                    If .Item(IP, 5).Value = "um" OrElse .Item(IP, 5).Value = "Nano" OrElse _
                     .Item(IP, 5).Value = "度" OrElse .Item(IP, 5).Value = My.Resources.str590 OrElse _
                     .Item(IP, 5).Value = "μｍ" OrElse .Item(IP, 5).Value = My.Resources.str195 Then
                        If .Item(IP, 3).Value = "Open" Then   '無限の時はﾊﾟﾙｽﾚートも小数部6桁まで
                            If CheckPulseRate(.Item(IP, 4).Value) = False Then
                                CheckInputErr(FGridFC, 4, IP)
                                Exit Function
                            End If
                        End If
                    End If

                    ' Each speed cell must read "mark speed:work speed" with two numeric parts.
                    ' "10:20" jumps to SPEED, while "10", "10:20:30" or "a:20" falls through the
                    ' empty branches to the error message.
                    For i = 0 To 3
                        strSokudo = .Item(IP, 6 + i).Value
                        '2015/01/20 split() action error
                        '戻り値を受ける配列を宣言
                        Dim result_Speed() As String
                        '関数で退避
                        result_Speed = strSokudo.Split(":"c)

                        '値が取得できなかった場合はspeedが範囲外の時と同じ処理
                        If UBound(result_Speed) <> 1 OrElse IsNumeric(result_Speed(0)) = False Then
                        ElseIf IsNumeric(result_Speed(1)) = False Then
                        Else
                            GoTo SPEED
                        End If

                        If Language = True Then
                            MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckInputErr(FGridFC, 6 + i, IP)
                        Exit Function

' SPEED is reached only for well-formed speed strings, so result_Speed has exactly two elements
' here.
SPEED:
                        MSVel = result_Speed(0)     'ﾏｰｸｽﾋﾟｰﾄﾞ値をセット
                        MVVel = result_Speed(1)     '作業速度をセット

                        '2010.2.12 左十相の確認  修正***************************
                        If d_MarkType = 74 Or d_MarkType = 73 Or d_MarkType = 75 Then
                            If Mode_PGCHIT = False Then      '300以降の場合
                                SpeedRetCode = CheckSpeed_PGCHIT(PU, MSVel, MVVel)
                            Else
                                SpeedRetCode = CheckSpeed_2XX(PU, MSVel, MVVel)
                            End If
                        Else
                            SpeedRetCode = CheckSpeed_FC(MSVel, MVVel)
                        End If

                        ' A nonzero return code marks the speed cell being checked.
                        If SpeedRetCode <> 0 Then
                            CheckInputErr(FGridFC, 6 + i, IP)
                            Exit Function
                        End If
                    Next

                    '2010.2.12 左十相の確認  修正***************************
                    'アップ速度指定文字列の確認
                    If d_MarkType = 74 Or d_MarkType = 73 Or d_MarkType = 75 Then
                        'Pウエイトの場合はダミーのﾌｧﾝｸｼｮﾝを呼ぶ
                        If Mode_PGCHIT = False Then      '300以降の場合
                            ' For these types the up speed uses rows 10 to 12, while CheckSpeed_FC
                            ' receives only rows 11 and 12.
                            SpeedRetCode = CheckSpeed_PGCHIT(.Item(IP, 10).Value, .Item(IP, 11).Value, .Item(IP, 12).Value)
                        Else
                            SpeedRetCode = CheckSpeed_2XX(.Item(IP, 10).Value, .Item(IP, 11).Value, .Item(IP, 12).Value)
                        End If
                    Else
                        'アップ速度指定文字列の確認
                        SpeedRetCode = CheckSpeed_FC(.Item(IP, 11).Value, .Item(IP, 12).Value)
                    End If
                    If SpeedRetCode <> 0 Then               'アップｽﾋﾟｰﾄﾞ参照時に負荷率が設定されていない場合のエラー表示を行う
                        ' The return code selects the row to mark: 1 marks row 10, 2 marks row 11
                        ' and 3 marks row 12.
                        CheckInputErr(FGridFC, SpeedRetCode + 9, IP)    '13←9へ変更  20040908
                        Exit Function
                    End If

                    ' Open axes get a maximum scaled by the pulse amount in fine units, or a flat
                    ' maximum otherwise. Axes that are not Open get a fixed maximum.
                    If .Item(IP, 3).Value = "Open" Then   '無限の時は最大、最小値を決める
                        If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then   'Nｹｰﾌﾞﾙ（車載）
                            If .Item(IP, 5).Value = "um" OrElse .Item(IP, 5).Value = "Nano" OrElse .Item(IP, 5).Value = "度" OrElse .Item(IP, 5).Value = My.Resources.str590 Then
                                ' Example: a pulse amount of 0.5 gives d_MaxVal 60000. Val reads
                                ' only the leading number in the cell text, so text that is not
                                ' numeric gives 0 and a zero maximum.
                                valdecimal = CDec(120000)                                            '1ｍｍの1パルス移動量
                                MultiDecimal = CDec(Val(.Item(IP, 4).Value))                '1パルス移動量セット(ミクロン単位)
                                ResultDecimal = valdecimal * MultiDecimal            '設定可能な最大値に換算（ミクロン単位)
                                d_MaxVal = ResultDecimal
                                SWN = True                      '距離が単位（ミクロン単位)であればTRUE、mm単位であればfalse
                                MINF2 = False                   '目盛値最小値設定用ﾌﾗｸﾞ
                            Else
                                d_MaxVal = 120000		'設定可能な最大値(mm単位)
                                SWN = False
                                MINF2 = True
                            End If
                        Else
                            If .Item(IP, 5).Value = "um" OrElse .Item(IP, 5).Value = "Nano" OrElse _
                             .Item(IP, 5).Value = "度" OrElse .Item(IP, 5).Value = My.Resources.str590 Then
                                ' This follows the same scheme with 9999999; a pulse amount of
                                ' 0.001 gives 9999.999.
                                valdecimal = CDec(9999999)                                               '1ｍｍの1パルス移動量
                                MultiDecimal = CDec(Val(.Item(IP, 4).Value))                '1パルス移動量セット(ミクロン単位)
                                ResultDecimal = valdecimal * MultiDecimal            '設定可能な最大値に換算（ミクロン単位)
                                d_MaxVal = ResultDecimal

                                SWN = True                    '距離が単位（ミクロン単位)であればTRUE、mm単位であればfalse
                                MINF2 = False                   '目盛値最小値設定用ﾌﾗｸﾞ
                            Else
                                d_MaxVal = 9999999                       '設定可能な最大値(mm単位)
                                SWN = False
                                MINF2 = True
                            End If
                        End If
                        ' dTmpDist carries the pulse amount on Open axes, and 0.001 otherwise,
                        ' into CheckPitch.
                        dTmpDist = Val(.Item(IP, 4).Value)
                    Else
                        If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then   'Nｹｰﾌﾞﾙ（車載）       '2010.2.12 左十相の確認  2011/11/09
                            d_MaxVal = 999.999#  '設定可能な最大値(Nの4桁目は、360を超えても自動的に0にはならない 分割したときにオフセットに端数が発生し指令値がずれる)
                        Else
                            d_MaxVal = 9999999 '設定可能な最大値(mm単位)
                        End If
                        SWN = False
                        MINF2 = False
                        dTmpDist = 0.001
                    End If

                    ' While CheckPitch runs, the range is symmetric, e.g. d_MaxVal 60000 gives
                    ' d_MinVal -60000; d_MinVal is replaced below before CheckDist.
                    valdecimal = CDec(d_MaxVal)                              '設定可能な最大値
                    MultiDecimal = CDec(-1)                                         '[-1]
                    ResultDecimal = valdecimal * MultiDecimal                '設定可能な最大値にー１を乗じる
                    d_MinVal = ResultDecimal                                        '設定可能な最小値をメモリに退避

                    ' The pitch check is skipped for MarkType 73 to 75. This test reads MarkType,
                    ' while the speed checks above read d_MarkType.
                    If MarkType = 73 Or MarkType = 74 Or MarkType = 75 Then
                        '多段ピッチを算出
                    Else
                        '移動ﾋﾟｯﾁ
                        If CheckPitch(.Item(IP, 13).Value, SWN, MINF2, dTmpDist, Val(.Item(IP, 14).Value)) = False Then
                            CheckInputErr(FGridFC, 13, IP)
                            Exit Function
                        End If
                    End If

                    ' This minimum replaces the negated maximum. Open fine-unit axes use the pulse
                    ' amount, other Open axes use 1, and axes that are not Open use 0.001 for
                    ' MarkType 12 to 14 and 0 otherwise.
                    If .Item(IP, 3).Value = "Open" Then '無限の時は最小値を決める
                        If .Item(IP, 5).Value = "um" OrElse .Item(IP, 5).Value = "Nano" OrElse _
                             .Item(IP, 5).Value = "度" OrElse .Item(IP, 5).Value = My.Resources.str590 Then
                            d_MinVal = Val(.Item(IP, 4).Value)
                        Else
                            d_MinVal = 1
                        End If
                    Else
                        If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then   'Nｹｰﾌﾞﾙ（車載）     '2010.2.12 左十相の確認  2011/11/09
                            d_MinVal = 0.001
                        Else
                            d_MinVal = 0
                        End If
                    End If
                    If MarkType = 73 Or MarkType = 74 Or MarkType = 75 Then
                        '多段ピッチを算出
                    Else
                        '移動距離
                        If CheckDist(.Item(IP, 14).Value, MINF2) = False Then
                            CheckInputErr(FGridFC, 14, IP)
                            Exit Function
                        End If
                    End If

                    ' Pitch and distance are checked against each other for every mark type, and a
                    ' failure marks the pitch cell.
                    If CheckPitchDist(.Item(IP, 13).Value, .Item(IP, 14).Value) = False Then        '2007/06/12 引数変更
                        CheckInputErr(FGridFC, 13, IP)
                        Exit Function
                    End If

                    '移動回数
                    If CheckTurn(.Item(IP, 15).Value, .ColumnCount - 2) = False Then        '2007/06/12 引数変更
                        CheckInputErr(FGridFC, 15, IP)
                        Exit Function
                    End If
                End If
            Next IP
        End With
        ' Row 16 is checked once across the whole grid after the column loop. A False result
        ' returns False with no further message here.
        If CheckUseHokan(FGridFC, 16) = False Then Exit Function

        CheckInputFC = True
        Exit Function

ErrorHandler:
        ' The message names the form caption and the method, followed by the error number and
        ' description.
        MsgBox("[" + Me.Text + " CheckInputFC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Exit Function
    End Function
    '入力チェック 2001/11/15
    Private Function CheckInputAll() As Boolean
        ' The handler sets False explicitly because CheckInputAll is already True from the start.
        On Error GoTo ErrorHandler
        '============================================================================
        '       機能：スタート画面、テキストデータのエラーチェック
        '       返り：正常終了の時、TRUE を返す
        '   date：2002.5.26
        '   更新：2005.3.31
        '============================================================================
        Dim strMsg As String

        ' Starting at True means each failing check must set False before it exits.
        CheckInputAll = True

        ' The message is chosen once and shared by both checks of the field.
        If Language = True Then strMsg = "停止確認ﾀｲﾑｱｳﾄ：1～32767" Else strMsg = My.Resources.str534 & " : 1 -> 32767"
        '停止確認ﾀｲﾑｱｳﾄ
        If VB.Len(TextStopTimeOut.Text) > 5 Then
            Call MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            ' Selecting the whole text and focusing the box lets the user retype the value at
            ' once.
            TextStopTimeOut.SelectionStart = 0
            TextStopTimeOut.SelectionLength = VB.Len(TextStopTimeOut.Text)
            TextStopTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If
        ' Val reads only the leading numeric part, so "12ab" counts as 12 and passes, while empty
        ' text gives 0 and fails.
        If Val(TextStopTimeOut.Text) < 1 Or Val(TextStopTimeOut.Text) > 32767 Then
            Call MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            TextStopTimeOut.SelectionStart = 0
            TextStopTimeOut.SelectionLength = VB.Len(TextStopTimeOut.Text)
            TextStopTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If

        ' The command timeout follows the same length and range rules as the stop timeout.
        If Language = True Then strMsg = "ｺﾏﾝﾄﾞ確認ﾀｲﾑｱｳﾄ：1～32767" Else strMsg = My.Resources.str535 & " : 1 -> 32767"
        If VB.Len(TextCmdTimeOut.Text) > 5 Then
            Call MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            TextCmdTimeOut.SelectionStart = 0
            TextCmdTimeOut.SelectionLength = VB.Len(TextCmdTimeOut.Text)
            TextCmdTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If
        If Val(TextCmdTimeOut.Text) < 1 Or Val(TextCmdTimeOut.Text) > 32767 Then
            Call MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            TextCmdTimeOut.SelectionStart = 0
            TextCmdTimeOut.SelectionLength = VB.Len(TextCmdTimeOut.Text)
            TextCmdTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If

        If Language = True Then strMsg = "ﾏｸﾞﾈｽｹｰﾙ補正値：0.0001～1000" Else strMsg = My.Resources.str537 & " : 0.0001 -> 1000"
        ' The scale correction is checked only for MarkType 10, 11, 60 and 61; for other types the
        ' box is ignored.
        If MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61 Then    'ﾏｸﾞﾈｽｹｰﾙまたはPMG軸
            ' Six characters fit "0.0001" exactly, so "0.00015" is rejected by length before the
            ' range check.
            If VB.Len(TxtMSHosei.Text) > 6 Then
                Call MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                TxtMSHosei.SelectionStart = 0
                TxtMSHosei.SelectionLength = VB.Len(TxtMSHosei.Text)
                TxtMSHosei.Focus()
                CheckInputAll = False
                Exit Function
            End If
            ' Values are accepted from 0.0001 to 1000 inclusive; 0 or empty text fails.
            If Val(TxtMSHosei.Text) < 0.0001 Or Val(TxtMSHosei.Text) > 1000 Then
                Call MsgBox(strMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                TxtMSHosei.SelectionStart = 0
                TxtMSHosei.SelectionLength = VB.Len(TxtMSHosei.Text)
                TxtMSHosei.Focus()
                CheckInputAll = False
                Exit Function
            End If
        End If


        ' Reaching this line returns the True set at the start.
        Exit Function
ErrorHandler:
        MsgBox("[" + Me.Text + " CheckInputAll]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInputAll = False
    End Function
End Class
