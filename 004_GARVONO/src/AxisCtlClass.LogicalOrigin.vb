' Sends return-to-origin commands to the axis controller and reports success as a Boolean. The
' first two functions build a command string from the shared builder SGobj(EnvNo), chosen by
' MarkType. They write it through IOobj and, when AnsMode is set, read a reply and check it for
' "OK", then wait with Wait_Ready. The shared flags HighSpeedFlg, AnsMode and Interface_Renamed
' steer each step, and Acc_Flg is cleared on exit except on the Check_2Acc early return.
' ReturnLogicalOrigin moves back by the negated offsets, and ReturnLogicalOriginAll passes eight
' negated values to MoveAllAxis.
Partial Friend Class AxisCtlClass
    '/* 原点へ戻る */

    Public Function ResetPositionAll() As Boolean
        '/* ＡＳＩＣ送信用ストリング */
        Dim ASIC_TX As String = ""

        '//* 受信データ */
        Dim ASIC_RX As String = ""
        ' bRtn starts True, so any path that reaches the end without a failure reports success.
        Dim bRtn As Boolean = True
        Dim ModeDt As Short

        ' When Check_2Acc returns False the function returns True at once and sends nothing;
        ' because this skips FUNCTION_EXIT, Acc_Flg is left as it was.
        If Check_2Acc() = False Then
            Return bRtn
        End If

        '/* Ready状態を調べる */
        If HighSpeedFlg = False Then
            ' With HighSpeedFlg set, the wait before sending is skipped, but the Wait_Ready after
            ' sending still runs.
            If Wait_Ready() = False Then
                bRtn = False
                GoTo FUNCTION_EXIT
            End If
        End If

        If Check_OPT_Dev(MarkType) = True Then
            '/* データフォーマット  */
            If MarkType = 52 Or MarkType = 53 Then
                ' For MarkType 52 or 53 the command is addressed by GrpNo; other OPT devices use
                ' AxisNo.
                ModeDt = GrpNo
            Else
                ModeDt = AxisNo
            End If
            ASIC_TX = SGobj(EnvNo).ReturnLogicalOrigin(0, ModeDt)

        ElseIf MarkType = 78 Then       'V1.6.0.0
            ' MarkType 78 needs the FC911 overload, so SGobj(EnvNo) is cast with DirectCast, which
            ' throws InvalidCastException if the builder is of another type.
            ASIC_TX = DirectCast(SGobj(EnvNo), FC911).ReturnLogicalOrigin(0) 'V1.9.0.1
        Else
            ASIC_TX = SGobj(EnvNo).ReturnLogicalOrigin(0)  'V1.9.0.3K
        End If

        ' An empty string means the builder produced no command for this setup, so nothing is sent
        ' and the call fails.
        If ASIC_TX = "" Then
            bRtn = False
            GoTo FUNCTION_EXIT
        End If

        '/* ＡＳＩＣコマンド送信 */
        If IOobj.SGIOWrite(ASIC_TX) = False Then
            bRtn = False
            GoTo FUNCTION_EXIT
        End If

        If Interface_Renamed = 3 Then       'V1.5.3.2 Add
            ' On interface 3 a pause of WAIT_USB_STOPLISTEN follows every write, whether or not a
            ' reply is read.
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        '/* 受信モードなら */
        If AnsMode = True Then
            '/* 受信 */
            If IOobj.SGIORead(ASIC_RX) = False Then
                bRtn = False
                GoTo FUNCTION_EXIT
            End If
            If Interface_Renamed = 3 Then       'V1.5.3.2 Add
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                ' After reading, interface 3 stops listening on index IOobj.ID - 1, with pauses
                ' before and after. A failed stop fails the call even though the reply arrived.
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then   'V1.5.0 IDは１始まり
                    bRtn = False
                    GoTo FUNCTION_EXIT
                Else
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If
            End If
            '/* 受信データのベリファイ */
            If InStr(1, UCase(ASIC_RX), "OK") = 0 Then
                ' The reply passes if "OK" appears anywhere in it after upper-casing, so "ok" or
                ' "Result OK" both pass. An empty reply gives InStr 0 and fails.
                bRtn = False
                GoTo FUNCTION_EXIT
            End If
        End If

        '/* Ready状態を調べる */
        If Wait_Ready() = False Then
            ' This final Wait_Ready runs on every successful path, including when HighSpeedFlg is
            ' set.
            bRtn = False
            GoTo FUNCTION_EXIT
        End If

FUNCTION_EXIT:
        '2軸一括処理の場合はこの場所でAcc_Flgの停止をする。2軸目の処理は別スレッドに切り出した
        '一括中で必要な箇所は全て停止処理をする
        '2軸目の処理時に2軸目の停止を行うと他のモジュールでの停止・初期化を行うまでは別の処理に
        '行ったときにエラーとなるため
        Acc_Flg = False
        Return bRtn
    End Function

    '============================================================================
    '/*------------------------------------------------------------------------*/
    '/*  関 数 名：ReturnLogicalOrigin                                         */
    '/*  機    能：原点に戻る                                              */
    '/*  返 り 値：True  ; 正常終了                                            */
    '/*          ：False ; エラー                                              */
    '/*==============================================================================
    Public Function ReturnLogicalOrigin(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0) As Boolean
        '/* ＡＳＩＣ送信用ストリング */
        Dim ASIC_TX As String = ""

        '//* 受信データ */
        Dim ASIC_RX As String = ""
        Dim bRtn As Boolean = True
        Dim GrpNum As Short

        ' This is the same early exit as in ResetPositionAll: it returns True with no command and
        ' leaves Acc_Flg unchanged.
        If Check_2Acc() = False Then
            Return bRtn
        ElseIf AxisNo <> 0 And Vdata1 = 0 Then
            ' For any axis other than 0, a first offset of zero means there is nothing to move.
            ' The function clears Acc_Flg and returns True without sending.
            Acc_Flg = False
            GoTo FUNCTION_EXIT
        End If

        '/* Ready状態を調べる */
        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                bRtn = False
                GoTo FUNCTION_EXIT
            End If
        End If

        If Check_OPT_Dev(MarkType) = True Then
            '/* データフォーマット  */
            If MarkType = 52 Or MarkType = 53 Then
                GrpNum = GrpNo
            Else
                GrpNum = AxisNo
            End If
            ' Offsets are negated to move back by the given amount, then rounded by CInt, which
            ' rounds halves to even: Vdata1 = 2.5 gives -2 and 3.5 gives -4. Vdata3 and Vdata4 are
            ' not used here.
            ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1 * -1), CInt(Vdata2 * -1), GrpNum)
        ElseIf Check_Bio_Dev(MarkType) = True Then
            ' Each of the four offsets is converted by Chg_Unit_Bio with pRate and unit, then
            ' negated, with no CInt rounding.
            ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit_Bio(Vdata1, pRate, unit) * -1, Chg_Unit_Bio(Vdata2, pRate, unit) * -1, Chg_Unit_Bio(Vdata3, pRate, unit) * -1, Chg_Unit_Bio(Vdata4, pRate, unit) * -1)
            '///* データフォーマット  */'V1.5.4.0 Add
        ElseIf (MarkType = 74 Or MarkType = 73 Or MarkType = 75) Then
            ' For MarkType 73, 74 and 75 only Vdata1 is sent. When PGCCom.Mode_PGCHIT is set it is
            ' converted by Chg_Unit unless Check_PulseMicro is True, in which case the raw value
            ' is rounded. Otherwise Chg_Unit_PGCHIT does the conversion.
            If PGCCom.Mode_PGCHIT = True Then
                If Check_PulseMicro(MarkType, unit, OCmode) = False Then
                    ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit(Vdata1, pRate) * -1))
                Else
                    ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1) * -1)
                End If
            Else
                ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit_PGCHIT(Vdata1, pRate) * -1))    '//* データフォーマット  */
            End If
        ElseIf MarkType = 78 Then       'V1.6.0.0
            ' MarkType 78 sends only Vdata1, rounded and then negated, with 0 as the third
            ' argument.
            ASIC_TX = DirectCast(SGobj(EnvNo), FC911).MoveRelativity(AxisNo, CInt(Vdata1) * -1, 0)      '//* データフォーマット  */
        Else
            If Check_PulseMicro(MarkType, unit, OCmode) = False Then
                ' For the listed MarkTypes with OCmode False, the negated converted values are
                ' passed without CInt. All other types round each value to an integer first.
                If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61 Or MarkType = 12 Or MarkType = 13 Or MarkType = 14 Or MarkType = 33 Or MarkType = 31 Or MarkType = 32 Or MarkType = 34) And OCmode = False Then 'V2.0.0.5J Add mirrorC対応
                    ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit(Vdata1, pRate) * -1, Chg_Unit(Vdata2, pRate) * -1, Chg_Unit(Vdata3, pRate) * -1, Chg_Unit(Vdata4, pRate) * -1)    '/* データフォーマット  */
                Else
                    ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit(Vdata1, pRate) * -1), CInt(Chg_Unit(Vdata2, pRate) * -1), CInt(Chg_Unit(Vdata3, pRate) * -1), CInt(Chg_Unit(Vdata4, pRate) * -1))    '/* データフォーマット  */
                End If
            Else
                ' The same split applies when Check_PulseMicro is True, except that the raw
                ' offsets are used without Chg_Unit conversion.
                If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61 Or MarkType = 12 Or MarkType = 13 Or MarkType = 14 Or MarkType = 33 Or MarkType = 31 Or MarkType = 32 Or MarkType = 34) And OCmode = False Then 'V2.0.0.5J Add mirrorC対応
                    ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, Vdata1 * -1, Vdata2 * -1, Vdata3 * -1, Vdata4 * -1)    '/* データフォーマット  */
                Else
                    ASIC_TX = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1 * -1), CInt(Vdata2 * -1), CInt(Vdata3 * -1), CInt(Vdata4 * -1))    '/* データフォーマット  */
                End If

            End If
        End If

        If ASIC_TX = "" Then
            bRtn = False
            GoTo FUNCTION_EXIT
        End If

        '/* ＡＳＩＣコマンド送信 */
        If IOobj.SGIOWrite(ASIC_TX) = False Then
            bRtn = False
            GoTo FUNCTION_EXIT
        End If

        If Interface_Renamed = 3 Then       'V1.5.3.2 Add
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        '/* 受信モードなら */
        If AnsMode = True Then
            '/* 受信 */
            If IOobj.SGIORead(ASIC_RX) = False Then
                bRtn = False
                GoTo FUNCTION_EXIT
            End If
            If Interface_Renamed = 3 Then       'V1.5.3.2 Add
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then   'V1.5.0 IDは１始まり
                    bRtn = False
                    GoTo FUNCTION_EXIT
                Else
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If
            End If
            '/* 受信データのベリファイ */
            If InStr(1, UCase(ASIC_RX), "OK") = 0 Then
                bRtn = False
                GoTo FUNCTION_EXIT
            End If
        End If


        ' After the move command, only PGCHIT devices need a separate Go command, sent with the
        ' same write, pause, read and verify sequence. OPT devices and the remaining types go
        ' straight to the ready wait.
        If Check_OPT_Dev(MarkType) = True Then      'V1.5.4.1
            '//* OPとEtherの場合はGoしないので、ここで終了 */
        ElseIf Check_PGCHIT_Dev(MarkType) = True Then      'V1.5.4.1
            If MarkType = 78 Then       'V1.6.0.0
                ' This is the same FC911 cast as for the move command, so a builder of another
                ' type throws here too.
                ASIC_TX = DirectCast(SGobj(EnvNo), FC911).Go()    'V1.6.3.0FC911X
            Else
                ASIC_TX = SGobj(EnvNo).Go()
            End If
            If ASIC_TX = "" Then
                bRtn = False
                GoTo FUNCTION_EXIT
            End If
            '/* ＡＳＩＣコマンド送信 */
            If IOobj.SGIOWrite(ASIC_TX) = False Then
                bRtn = False
                GoTo FUNCTION_EXIT
            End If

            If Interface_Renamed = 3 Then       'V1.5.3.2 Add
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            '/* 受信モードなら */
            If AnsMode = True Then
                '/* 受信 */
                If IOobj.SGIORead(ASIC_RX) = False Then
                    bRtn = False
                    GoTo FUNCTION_EXIT
                End If
                If Interface_Renamed = 3 Then       'V1.5.3.2 Add
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then   'V1.5.0 IDは１始まり
                        bRtn = False
                        GoTo FUNCTION_EXIT
                    Else
                        System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    End If
                End If
                '/* 受信データのベリファイ */
                If InStr(1, UCase(ASIC_RX), "OK") = 0 Then
                    bRtn = False
                    GoTo FUNCTION_EXIT
                End If
            End If

        End If

        '/* Ready状態を調べる */
        If Wait_Ready() = False Then
            bRtn = False
            GoTo FUNCTION_EXIT
        End If

        '/* Ready状態を調べる */
        If Check_OPT_Dev(MarkType) = True Then
        Else
            ' Wait_Stop is skipped for OPT devices and when HighSpeedFlg is set. Otherwise success
            ' needs both Wait_Ready and Wait_Stop to pass.
            If HighSpeedFlg = False Then
                If Wait_Stop() = False Then
                    bRtn = False
                    GoTo FUNCTION_EXIT
                End If
            End If
        End If

FUNCTION_EXIT:
        ' Every path reaches this point except the Check_2Acc early return, so Acc_Flg is cleared
        ' on success, on failure and on the zero-offset skip.
        Acc_Flg = False
        Return bRtn
    End Function


    Public Function ReturnLogicalOriginAll(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0, Optional ByRef Vdata5 As Double = 0, Optional ByRef Vdata6 As Double = 0, Optional ByRef Vdata7 As Double = 0 _
                        , Optional ByRef Vdata8 As Double = 0) As Boolean

        Dim bRtn As Boolean = True

        ' All eight values are negated and handed to MoveAllAxis with True as the last argument.
        ' There is no Check_2Acc test here, and Acc_Flg is cleared whatever MoveAllAxis returns.
        bRtn = MoveAllAxis(Vdata1 * -1, Vdata2 * -1, Vdata3 * -1, Vdata4 * -1, Vdata5 * -1, Vdata6 * -1, Vdata7 * -1 _
                           , Vdata8 * -1, True)
        If bRtn = False Then
            GoTo FUNCTION_EXIT
        End If

FUNCTION_EXIT:
        Acc_Flg = False
        Return bRtn
    End Function
End Class
