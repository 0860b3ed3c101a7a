' Sends absolute-move and emergency-stop commands for one axis and checks the controller's
' replies. MoveAbs picks a command builder on SGobj(EnvNo) from MarkType and the unit and pulse
' settings, writes the command through IOobj, and reads a reply that must contain "OK" when
' AnsMode is set. For non-OPT devices that Check_PGCHIT_Dev accepts, it then sends Go the same
' way, and it finishes by waiting for ready and stop. StopStageEmergency builds a stop command by
' the same MarkType rules, raises Move_Stop_Flg while it runs and clears it on both exits, then
' waits for ready or calls RestEmergency. Both methods clear Acc_Flg once a command has been
' attempted, and on interface 3 they add the same sleeps and listen-stop around each read.
Partial Friend Class AxisCtlClass


    ''' <summary>
    ''' Returns True on success. The optional values default to 0, so single-axis calls send zeros
    ''' for unused axes. Result starts True, so when Check_2Acc fails the jump to Stp returns True
    ''' with no command sent; only the Nx1 block returns False.
    ''' </summary>
    Public Function MoveAbs(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = Nothing, Optional ByRef Vdata3 As Double = Nothing, Optional ByRef Vdata4 As Double = Nothing) As Boolean

        Dim Answer As String
        Dim Result As Boolean = True 'メソッドの成否
        Dim strAns As String = "" '応答格納変数

        '開発User解説書 2012/5/31時点     Start
        Dim M As Object    '倍率
        Dim LaserPulse As Double
        '開発User解説書 2012/5/31時点     End

        '加速中は同一軸のコマンドは拒否する
        If Check_2Acc() = False Then GoTo Stp

        'レディー待ち
        If Wait_Ready() = False Then GoTo Nx1

        'OPT制御の判定処理
        If Check_OPT_Dev(MarkType) = True Then
            'OPT軸の変換処理　開発User解説書2012年5月31日現在　Start
            Dim Axis1 As Short
            ' For MarkType 52 or 53 the extra axis argument is GrpNo; for every other OPT type it
            ' repeats AxisNo.
            If MarkType = 52 Or MarkType = 53 Then
                Axis1 = GrpNo
            Else
                Axis1 = AxisNo
            End If

            ' Only Vdata1 and Vdata2 are sent. CInt rounds half to even (2.5 becomes 2, 3.5
            ' becomes 4) and throws OverflowException outside the Integer range.
            Answer = SGobj(EnvNo).MoveAbsolutely(AxisNo, CInt(Vdata1), CInt(Vdata2), Axis1)
            ' 開発User解説書 2102/5/31現在  End
        ElseIf Check_Bio_Dev(MarkType) = True Then '2012/05/02 生命科学対応
            ' All four values pass through Chg_Unit_Bio with pRate and unit, and no CInt is
            ' applied here.
            Answer = SGobj(EnvNo).MoveAbsolutely(AxisNo, _
                                                 Chg_Unit_Bio(Vdata1, pRate, unit), _
                                                 Chg_Unit_Bio(Vdata2, pRate, unit), _
                                                 Chg_Unit_Bio(Vdata3, pRate, unit), _
                                                 Chg_Unit_Bio(Vdata4, pRate, unit) _
                                                 )
        ElseIf MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then 'ブレッドボードセクションでロジック追加
            ' In PGC command mode only Vdata1 is sent. It goes through Chg_Unit unless
            ' Check_PulseMicro reports pulse units, in which case it is sent as is.
            If PGCCom.Mode_PGCHIT Then 'PGCコマンドモード対応
                '開発User解説書　2012/5/31時点       Start
                '通常の系
                If Not Check_PulseMicro(MarkType, unit, OCmode) Then
                    Answer = SGobj(EnvNo).MoveAbsolutely(AxisNo, CInt(Chg_Unit(Vdata1, pRate)))

                Else
                    'パルス系
                    Answer = SGobj(EnvNo).MoveAbsolutely(AxisNo, CInt(Vdata1))
                End If
                '開発User解説書　2012/5/31時点     End

            Else
                'ミラーＸＹの場合、補正値をパルスに乗算する
                If MSHosei <> 0 Then
                    ' Decimal multiplication avoids binary rounding before CInt: Vdata1 1000 and
                    ' MSHosei 1.5 give 1500 pulses. An MSHosei of 0 means no correction, not a
                    ' zero target.
                    Dim tempv As Object
                    Dim tempm As Object
                    tempv = CDec(Vdata1)
                    tempm = CDec(MSHosei)
                    M = tempv * tempm
                Else
                    '開発User解説書 2012/5/31時点     Start
                    M = CDec(Vdata1)
                    '開発User解説書 2012/5/31時点     End
                End If
                Answer = SGobj(EnvNo).MoveAbsolutely(AxisNo, CInt(M))
            End If
        ElseIf MarkType = 78 Then
            '2014/02/18　レーザ制御のため追加
            LaserPulse = Vdata1 * pRate
            ' LaserPulse is Vdata1 times pRate, so 2.5 with pRate 100 sends 250. DirectCast throws
            ' InvalidCastException unless SGobj(EnvNo) is an FC911.
            Answer = DirectCast(SGobj(EnvNo), FC911).MoveAbsolutely(AxisNo, CInt(LaserPulse), CInt(0))
        Else
            'パルス系ではない場合
            '通常の系
            If Not Check_PulseMicro(MarkType, unit, OCmode) Then
                '単位変換
                '開発User解説書　2012/5/31時点     Start
                If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 _
                                          Or MarkType = 61 Or MarkType = 12 _
                                          Or MarkType = 13 Or MarkType = 14 _
                                          Or MarkType = 33 Or MarkType = 31 _
                                          Or MarkType = 32 _
                                          Or MarkType = 34) _
                                        And OCmode = False Then
                    Answer = SGobj(EnvNo).MoveAbsolutely( _
                                                AxisNo, _
                                                Chg_Unit(Vdata1, pRate), _
                                                Chg_Unit(Vdata2, pRate), _
                                                Chg_Unit(Vdata3, pRate), _
                                                Chg_Unit(Vdata4, pRate) _
                                                )
                Else
                    Answer = SGobj(EnvNo).MoveAbsolutely(AxisNo, _
                                                CInt(Chg_Unit(Vdata1, pRate)), _
                                                CInt(Chg_Unit(Vdata2, pRate)), _
                                                CInt(Chg_Unit(Vdata3, pRate)), _
                                                CInt(Chg_Unit(Vdata4, pRate)) _
                                                )
                    '開発User解説書　2012/5/31時点      End
                End If
            Else
                '開発User解説書　2012/5/31時点     Start
                'SS600-SSの場合
                If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 _
                                          Or MarkType = 61 Or MarkType = 12 _
                                          Or MarkType = 13 Or MarkType = 14 _
                                          Or MarkType = 33 Or MarkType = 31 _
                                          Or MarkType = 32 _
                                          Or MarkType = 34) _
                                        And OCmode = False Then
                    'パルスに変換　API内部とパルス値を合わせるため
                    Answer = SGobj(EnvNo).MoveAbsolutely(AxisNo, Vdata1, Vdata2, Vdata3, Vdata4)
                Else
                    ' Pulse-unit values are rounded to Integer here, while the listed types above
                    ' receive the raw Doubles.
                    Answer = SGobj(EnvNo).MoveAbsolutely( _
                                                        AxisNo, _
                                                        CInt(Vdata1), _
                                                        CInt(Vdata2), _
                                                        CInt(Vdata3), _
                                                        CInt(Vdata4) _
                                                        )
                End If
                '開発User解説書　2012/5/31時点     End
            End If

        End If
        ' An empty command string counts as failure, so nothing is written.
        If Answer = "" Then
            GoTo Nx1
        Else
            '通信書く
            If IOobj.SGIOWrite(Answer) = False Then
                GoTo Nx1
            Else
                ' On interface 3 a sleep follows every write, whether or not a reply is read.
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                '通信読み込み
                If AnsMode = True Then
                    ' A reply is read only when AnsMode is set. Otherwise a successful write is
                    ' enough to go on.
                    If IOobj.SGIORead(strAns) = False Then
                        GoTo Nx1
                    Else

                        '通信読み込み
                        If Interface_Renamed = 3 Then
                            ' Sleeps, stops listening on IOobj.ID - 1, then sleeps again. If the
                            ' listen-stop fails, the move fails even though the reply has arrived.
                            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) 'V2.0.0.0①
                            'マルチスレッドエラーに統一　2016/03/30
                            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                                GoTo Nx1
                            End If
                            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) 'V2.0.0.0①　待機中スレッドIDを渡す
                        End If
                        '判定(暫定)
                        If InStr(1, UCase(strAns), "OK") = 0 Then
                            ' The check ignores case and position, so a reply such as "ok:1"
                            ' passes and a reply without OK fails the move.
                            GoTo Nx1
                        End If
                    End If
                End If
            End If
        End If

        'OPT制御の判定処理
        If Check_OPT_Dev(MarkType) = False Then
            ' Go is sent only after a successful move write, only for non-OPT devices that
            ' Check_PGCHIT_Dev accepts. Other non-OPT devices rely on the move command alone.
            If Check_PGCHIT_Dev(MarkType) = True Then '2013/10/17 PGC-HITをNT-MGとして扱う
                If MarkType = 78 Then
                    Answer = DirectCast(SGobj(EnvNo), FC911).Go()
                Else
                    Answer = SGobj(EnvNo).Go()
                End If
                ' Go goes through the same write, optional read, USB listen-stop and OK check as
                ' the move command.
                If Answer = "" Then
                    GoTo Nx1
                Else
                    '通信書く
                    If IOobj.SGIOWrite(Answer) = False Then
                        GoTo Nx1
                    Else
                        If Interface_Renamed = 3 Then
                            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                        End If

                        '通信読み込み
                        If AnsMode = True Then
                            If IOobj.SGIORead(strAns) = False Then
                                GoTo Nx1
                            Else

                                '通信読み込み
                                If Interface_Renamed = 3 Then
                                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) 'V2.0.0.0①
                                    'マルチスレッドエラーに統一　2016/03/30
                                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                                        GoTo Nx1
                                    End If
                                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) 'V2.0.0.0①　待機中スレッドIDを渡す
                                End If
                                '判定(暫定)
                                If InStr(1, UCase(strAns), "OK") = 0 Then
                                    GoTo Nx1
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Every path waits for ready again after the commands. OPT devices then skip Wait_Stop and
        ' go straight to COMMON.
        If Wait_Ready() = False Then GoTo Nx1
        If Check_OPT_Dev(MarkType) = True Then
            '仮代入
            GoTo COMMON
            '仮代入
        Else
            ' Non-OPT devices also wait for the axis to stop before reporting success.
            If Wait_Stop() = False Then GoTo Nx1
        End If

        '■2軸モード終了処理
COMMON: Acc_Flg = False
        ' Skips the error block so that Result keeps its initial True.
        GoTo Stp

' Every failure after the first Wait_Ready check lands here, clearing Acc_Flg and returning False.
Nx1:    '■エラー処理
        Acc_Flg = False
        Result = False
Stp:
        Return Result

    End Function

    ''' <summary>
    ''' Writes the fixed "BEC:" command and reads no reply, so the result reflects only the write.
    ''' StopStageEmergency calls it for MarkType 78.
    ''' </summary>
    Public Function RestEmergency() As Boolean

        Dim Result As Boolean
        Dim Answer As String

        Answer = "BEC:"
        '文字列をシリアルに書き込む  
        If IOobj.SGIOWrite(Answer) = False Then
            Result = False
        Else
            Result = True
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Move_Stop_Flg is set before any command is built and is cleared on both the success and the
    ''' error exit. The reply is read but never checked for OK.
    ''' </summary>
    Public Function StopStageEmergency() As Boolean

        '軸動作中停止フラグセット
        Move_Stop_Flg = True

        Dim Result As Boolean
        Dim Answer As String
        Dim strAns As String = "" '応答格納変数
        ' Same axis mapping as in MoveAbs: GrpNo for MarkType 52 or 53, AxisNo otherwise.
        If Check_OPT_Dev(MarkType) = True Then
            'OPT軸の変換処理　開発User解説書2012年5月31日現在　Start
            Dim Axis1 As Short
            If MarkType = 52 Or MarkType = 53 Then
                Axis1 = GrpNo
            Else
                Axis1 = AxisNo
            End If

            Answer = SGobj(EnvNo).StopStage(AxisNo, Axis1)
            ' 開発User解説書 2102/5/31現在  End
        ElseIf Check_Bio_Dev(MarkType) = True Then '2012/05/02 生命科学対応
            ' Bio devices and MarkType 70 use the plain StopStage(AxisNo). Other non-OPT types use
            ' StopStageEmergency.
            Answer = SGobj(EnvNo).StopStage(AxisNo)
        ElseIf MarkType = 70 Then         'ＧＭ制御を考慮 2013/07/04
            Answer = SGobj(EnvNo).StopStage(AxisNo)

        ElseIf MarkType = 78 Then

            Answer = DirectCast(SGobj(EnvNo), FC911).StopStageEmergency()
        Else

            Answer = SGobj(EnvNo).StopStageEmergency()

        End If
        ' An empty command or a failed write, read or listen-stop jumps to Nx1.
        If Answer = "" Then
            GoTo Nx1
        Else
            '通信書く
            If IOobj.SGIOWrite(Answer) = False Then
                GoTo Nx1
            Else
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                '通信読み込み
                If AnsMode = True Then
                    If IOobj.SGIORead(strAns) = False Then
                        GoTo Nx1
                    Else

                        '通信読み込み
                        If Interface_Renamed = 3 Then
                            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) 'V2.0.0.0①
                            'マルチスレッドエラーに統一　2016/03/30
                            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                                GoTo Nx1
                            End If
                            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) 'V2.0.0.0①　待機中スレッドIDを渡す
                        End If
                    End If
                End If
            End If
        End If

        ' For OPT, Bio and MarkType 70 devices, Move_Stop_Flg and Wait_Flg are cleared before
        ' Wait_Ready. These blocks are not exclusive, so a device matching more than one would
        ' wait more than once.
        If Check_OPT_Dev(MarkType) = True Then
            Move_Stop_Flg = False
            Wait_Flg = False
            If Wait_Ready() = False Then GoTo Nx1
        End If
        If Check_Bio_Dev(MarkType) = True Then '2012/05/02 生命科学対応
            Move_Stop_Flg = False
            Wait_Flg = False
            If Wait_Ready() = False Then GoTo Nx1
        End If
        If MarkType = 70 Then
            Move_Stop_Flg = False
            Wait_Flg = False
            If Wait_Ready() = False Then GoTo Nx1
        End If
        ' MarkType 78 skips the ready wait and instead sends the BEC: command through
        ' RestEmergency.
        If MarkType = 78 Then
            If RestEmergency() = False Then GoTo Nx1
        End If
        ' On success Acc_Flg and Move_Stop_Flg are cleared and True is returned.
        Acc_Flg = False
        Result = True
        Move_Stop_Flg = False
        Return Result

' The error path clears the same flags as the success path and returns False.
Nx1:    '■エラー処理
        Acc_Flg = False
        Result = False
        Move_Stop_Flg = False

        Return Result

    End Function
End Class
