' Performs a relative move of the current axis by one to four distances and reports success as a
' Boolean. It checks access and, when requested, waits for readiness first. It then picks a unit
' conversion and argument layout by MarkType, OCmode, unit and pRate, builds the command with
' SGobj(EnvNo).MoveRelativity, and writes it through IOobj. When AnsMode is on, each write must be
' answered with "OK". PGCHIT-type devices then get a separate Go command. Finally it waits for
' readiness and, outside OPT devices and high-speed mode, for the stop.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports sigma_usb_hit_1221
Imports SGCCom
Imports EVRAVIO
Imports System.Threading

Partial Friend Class AxisCtlClass

  'Rem 相対軸移動要求===================================================================
  'Rem 返値:ncall    O   Boolean　   I   TRUE(正常終了),FALSE(異常終了)
  'Rem 引数:Vdata1   I   ulong       I   相対データ(×10nm)
  'Rem      RdyChk   I   bool        I   動作開始後の当関数から応答を返す際、
  'Rem                                   軸、座標系'＋次の指令を受け付ける状態か
  'Rem                                   ' を確認する場合にはTRUE。省略時TRUE(2回目以降使用せず)
  'Rem      Vdata2   I   ulong       I   相対データ(×10nm) (MORGAN3000以上の機種で有効...ver1.04)
  'Rem      Vdata3   I   ulong       I   相対データ(×10nm) (MORGAN3000以上の機種で有効...ver1.04)
  'Rem      Vdata4   I   ulong       I   相対データ(×10nm) (MORGAN3000以上の機種で有効...ver1.04)
  'Rem===================================================================================
    Public Function Move(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0, Optional ByRef RdyChk As Boolean = True) As Boolean

        Dim rt As String
        Dim ncall As Boolean
        ncall = True

        Dim ans As String = ""
        Dim AxisNo2 As Short
        Dim Val_Renamed As Double

        ' A failed access check returns without clearing Acc_Flg; every exit after this point
        ' clears it.
        If Not Check_2Acc() Then Return False
        ' With a nonzero AxisNo and a zero first distance, nothing is sent and the call counts as
        ' a successful move.
        If AxisNo <> 0 And Vdata1 = 0 Then
            Acc_Flg = False
            Return ncall
        End If

        '高速作動中でないとき
        If Not RdyChk Or HighSpeedFlg Then GoTo jp0


        ' The pre-move wait runs only when RdyChk is True and HighSpeedFlg is False; otherwise
        ' control jumps straight to command building.
        If Not Wait_Ready() Then
            Acc_Flg = False
            Return False
        End If

        '（相対、パルスモード）
jp0:    If Check_OPT_Dev(MarkType) Then
            ' For MarkType 52 and 53 the last argument is GrpNo instead of AxisNo, and only the
            ' first two distances are sent, rounded by CInt.
            If MarkType = 52 Or MarkType = 53 Then
                AxisNo2 = GrpNo
            Else
                AxisNo2 = AxisNo
            End If
            rt = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1), CInt(Vdata2), AxisNo2)
        ElseIf Check_Bio_Dev(MarkType) Then
            ' Bio devices send all four distances, each converted with pRate and unit.
            rt = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit_Bio(Vdata1, pRate, unit), Chg_Unit_Bio(Vdata2, pRate, unit), Chg_Unit_Bio(Vdata3, pRate, unit), Chg_Unit_Bio(Vdata4, pRate, unit))
        ElseIf MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then
            ' These three types send only Vdata1, and its conversion depends on the PGCHIT mode
            ' and the pulse/micro check.
            If PGCCom.Mode_PGCHIT = True Then
                If Check_PulseMicro(MarkType, unit, OCmode) = False Then
                    rt = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit(Vdata1, pRate)))
                Else
                    rt = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1))
                End If
            Else
                rt = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit_PGCHIT(Vdata1, pRate)))
            End If

        ElseIf MarkType = 78 Then '#HD0.02A ADD
            ' Scaled by pRate without rounding, so Vdata1 = 200 with pRate = 2 sends 400, with a
            ' trailing 0.
            Val_Renamed = Vdata1 * pRate
            rt = DirectCast(SGobj(EnvNo), FC911).MoveRelativity(AxisNo, Val_Renamed, 0)

        ElseIf Check_PulseMicro(MarkType, unit, OCmode) = False Then
            '1ミクロンの単位で動作
            If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61 Or MarkType = 12 Or MarkType = 13 Or MarkType = 14 Or MarkType = 33 _
            Or MarkType = 31 Or MarkType = 32 Or MarkType = 34) And OCmode = False Then

                ' For the listed types with OCmode off, the converted values go out unrounded; the
                ' other branch rounds each one with CInt, so 2.5 becomes 2 and 3.5 becomes 4.
                rt = SGobj(EnvNo).MoveRelativity(AxisNo, Chg_Unit(Vdata1, pRate), Chg_Unit(Vdata2, pRate), Chg_Unit(Vdata3, pRate), Chg_Unit(Vdata4, pRate))

            Else
                '0.5ミクロンの単位で動作
                rt = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Chg_Unit(Vdata1, pRate)), CInt(Chg_Unit(Vdata2, pRate)), CInt(Chg_Unit(Vdata3, pRate)), CInt(Chg_Unit(Vdata4, pRate)))
            End If
        Else
            ' パルスマスタ
            If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61 Or MarkType = 12 Or MarkType = 13 Or MarkType = 14 Or MarkType = 33 _
            Or MarkType = 31 Or MarkType = 32 Or MarkType = 34) And OCmode = False Then

                ' Raw distances are passed here, rounded only outside the listed types.
                rt = SGobj(EnvNo).MoveRelativity(AxisNo, Vdata1, Vdata2, Vdata3, Vdata4)

            Else
                rt = SGobj(EnvNo).MoveRelativity(AxisNo, CInt(Vdata1), CInt(Vdata2), CInt(Vdata3), CInt(Vdata4))
            End If
        End If

        ' An empty command string counts as failure before anything is written.
        If rt = "" Then
            Acc_Flg = False
            Return False
        End If

        If IOobj.SGIOWrite(rt) = False Then '開始できない場合

            Acc_Flg = False
            Return False
        End If

        ' On interface 3 the code pauses WAIT_USB_STOPLISTEN after each write and on both sides of
        ' the stop-listen call.
        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)

        '応答モードならば
        If AnsMode = True Then
            ' The reply must contain "OK" after upper-casing, so "ok" passes and a reply without
            ' it fails the move.
            If IOobj.SGIORead(ans) = False Then '応答できない場合
                Acc_Flg = False
                Return False
            End If

            If Interface_Renamed = 3 Then
                Thread.Sleep(WAIT_USB_STOPLISTEN)
                ' The stop-listen call takes IOobj.ID - 1, not ID itself.
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    Acc_Flg = False
                    Return False
                End If
                Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            If InStr(1, UCase(ans), "OK") = 0 Then    '"OK"でない場合
                Acc_Flg = False
                Return False
            End If
        End If

        '----------------------------------------

        ''''OPT LOOP無の場合''''
        If Check_OPT_Dev(MarkType) Then
        ElseIf Check_PGCHIT_Dev(MarkType) Then '#4.10A ADD

            ' OPT devices are tested first, so only non-OPT PGCHIT devices get the Go command. It
            ' is written and acknowledged the same way as the move command.
            If MarkType = 78 Then '#HD0.02A ADD
                rt = DirectCast(SGobj(EnvNo), FC911).Go
            Else
                rt = SGobj(EnvNo).Go
            End If
            If rt = "" Then
                Acc_Flg = False
                Return False
            End If
            If IOobj.SGIOWrite(rt) = False Then  '開始できない場合
                Acc_Flg = False
                Return False
            End If

            If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)

            '応答モードならば
            If AnsMode = True Then
                If IOobj.SGIORead(ans) = False Then   '応答できない場合
                    Acc_Flg = False
                    Return False
                End If

                If Interface_Renamed = 3 Then
                    Thread.Sleep(WAIT_USB_STOPLISTEN)
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        Acc_Flg = False
                        Return False
                    End If
                    Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                If InStr(1, UCase(ans), "OK") = 0 Then    '"OK"でない場合
                    Acc_Flg = False
                    Return False
                End If
            End If
        End If
        '----------------------------------------

        '終了を待つ
jp2:    If Not Wait_Ready() Then
            ' This completion wait always runs once the command has started, even when the
            ' pre-move wait was skipped.
            Acc_Flg = False
            Return False
        End If
        '高速作動中でない場合
        If Check_OPT_Dev(MarkType) Then
        ElseIf HighSpeedFlg = False Then
            ' The stop wait is skipped for OPT devices and while HighSpeedFlg is set.
            If Not Wait_Stop() Then
                Acc_Flg = False
                Return False
            End If
        End If

        ' Acc_Flg is cleared on success as well, matching every failure path after the access
        ' check.
        Acc_Flg = False
        Return True
    End Function

End Class
