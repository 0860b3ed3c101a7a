' Sends a relative move for up to eight axes to the controller selected by EnvNo, then waits for
' it to finish, and returns True on success. Each target is first converted using the per-axis
' unit, pulse rate and limit-sensor level read from EnvController, by a rule chosen from MarkType.
' SGobj(EnvNo) builds the command string, and IOobj writes it. When AnsMode is set, each write
' must get a reply that contains OK. PGCHIT-type devices also need a separate Go command before
' they move.
Option Strict Off
Option Explicit On

Partial Friend Class AxisCtlClass

    ''' <summary>
    ''' The Vdata arguments are ByRef but are only read. Unset optional axes default to 0, so they
    ''' add no motion when a command includes them. RdyChk controls only the ready wait before
    ''' sending; the ready wait after sending always runs.
    ''' </summary>
    Public Function MoveAllAxis(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0, Optional ByRef Vdata5 As Double = 0, Optional ByRef Vdata6 As Double = 0, Optional ByRef Vdata7 As Double = 0, Optional ByRef Vdata8 As Double = 0, Optional ByRef RdyChk As Boolean = True) As Boolean
        Dim Result As String
        Dim Strings(8) As String
        Dim i As Short
        Dim val1 As Double
        Dim val2 As Double
        Dim val3 As Double
        Dim val4 As Double
        Dim val5 As Double
        Dim val6 As Double
        Dim val7 As Double
        Dim val8 As Double
        Dim AxisNo2 As Short
        Dim result2 As String
        Dim PulseRate(8) As Double
        Dim LsLev(8) As Boolean
        Dim ret As Boolean
        Dim Scalar() As Double

        ret = True
        result2 = ""

        'ＸＹ動作中でないか
        If Check_2Acc() = False Then
            ' When Check_2Acc fails, this skips the move and the waits and returns False with
            ' nothing sent; Acc_Flg is left unchanged.
            ret = False
            GoTo con_end
        End If

        '高速モード中ﾁｪｯｸ
        If RdyChk Then
            ' High-speed mode skips the wait before the move. A failed wait goes to con_err, which
            ' clears Acc_Flg and returns False.
            If HighSpeedFlg = False Then
                If Wait_Ready() = False Then
                    GoTo con_err
                End If
            End If
        End If

        '２００３．０１．２６
        '単位が強制変換されないよう修正
        For i = 1 To 8
            ' Settings are read for all eight slots, using indexes 1 to 8, even when only two to
            ' four axes are sent. Slot 0 of each array is never used.
            Strings(i) = EnvController.unit(EnvNo, i)
            PulseRate(i) = EnvController.PulseRate(EnvNo, i)
            LsLev(i) = EnvController.LsLev(EnvNo, i)
        Next i

        '2003.06.04 プロフィール保存にてTBL,Z相を使う機種に対応
        If Check_OPT_Dev(MarkType) = True Then
            ' OPT devices pass the first two values unconverted, and val3 to val8 stay 0.
            val1 = Vdata1
            val2 = Vdata2

        ElseIf Check_Bio_Dev(MarkType) = True Then
            val1 = Chg_Unit_Bio(Vdata1, PulseRate(1), Strings(1))
            val2 = Chg_Unit_Bio(Vdata2, PulseRate(2), Strings(2))
            val3 = Chg_Unit_Bio(Vdata3, PulseRate(3), Strings(3))
            val4 = Chg_Unit_Bio(Vdata4, PulseRate(4), Strings(4))

        Else
            ' Each of the first four axes is converted with Chg_Unit only when Check_PulseMicro
            ' returns False for its unit and limit-sensor level. Otherwise the value is used as
            ' given.
            If Check_PulseMicro(MarkType, Strings(1), LsLev(1)) = False Then
                val1 = Chg_Unit(Vdata1, PulseRate(1))
            Else
                val1 = Vdata1
            End If
            If Check_PulseMicro(MarkType, Strings(2), LsLev(2)) = False Then
                val2 = Chg_Unit(Vdata2, PulseRate(2))
            Else
                val2 = Vdata2
            End If
            If Check_PulseMicro(MarkType, Strings(3), LsLev(3)) = False Then
                val3 = Chg_Unit(Vdata3, PulseRate(3))
            Else
                val3 = Vdata3
            End If
            If Check_PulseMicro(MarkType, Strings(4), LsLev(4)) = False Then
                val4 = Chg_Unit(Vdata4, PulseRate(4))
            Else
                val4 = Vdata4
            End If
        End If

        ' For MarkType 74, 73 and 75 outside PGCHIT mode, these lines overwrite the values
        ' computed above. MarkType 75 converts only three axes, so val4 keeps its earlier value.
        If MarkType = 74 Then
            If Mode_PGCHIT = False Then
                val1 = Chg_Unit_PGCHIT(Vdata1, PulseRate(1))
                val2 = Chg_Unit_PGCHIT(Vdata2, PulseRate(2))
                val3 = Chg_Unit_PGCHIT(Vdata3, PulseRate(3))
                val4 = Chg_Unit_PGCHIT(Vdata4, PulseRate(4))
            End If
        End If

        If MarkType = 73 Then
            If Mode_PGCHIT = False Then

                val1 = Chg_Unit_PGCHIT(Vdata1, PulseRate(1))
                val2 = Chg_Unit_PGCHIT(Vdata2, PulseRate(2))
                val3 = Chg_Unit_PGCHIT(Vdata3, PulseRate(3))
                val4 = Chg_Unit_PGCHIT(Vdata4, PulseRate(4))
                val5 = Chg_Unit_PGCHIT(Vdata5, PulseRate(5))
                val6 = Chg_Unit_PGCHIT(Vdata6, PulseRate(6))
                val7 = Chg_Unit_PGCHIT(Vdata7, PulseRate(7))
                val8 = Chg_Unit_PGCHIT(Vdata8, PulseRate(8))
            End If
        End If

        If MarkType = 75 Then
            If Mode_PGCHIT = False Then
                val1 = Chg_Unit_PGCHIT(Vdata1, PulseRate(1))
                val2 = Chg_Unit_PGCHIT(Vdata2, PulseRate(2))
                val3 = Chg_Unit_PGCHIT(Vdata3, PulseRate(3))
            End If
        End If


        If Check_OPT_Dev(MarkType) = True Then
            If MarkType = 52 Or MarkType = 53 Then
                ' MarkType 52 and 53 address the move by group number instead of axis number.
                AxisNo2 = GrpNo
            Else
                AxisNo2 = AxisNo
            End If
            ' CInt rounds to the nearest integer with ties to even, so 2.5 becomes 2 and 3.5
            ' becomes 4. A value outside the Integer range throws OverflowException, which this
            ' method does not catch.
            Result = SGobj(EnvNo).MoveRelativity(0, CInt(val1), CInt(val2), AxisNo2)
        ElseIf Check_Bio_Dev(MarkType) = True Then
            Result = SGobj(EnvNo).MoveRelativity(0, val1, val2, val3, val4)
        ElseIf MarkType = 73 Then
            If Mode_PGCHIT = True Then
                Result = SGobj(EnvNo).MoveRelativity(0, CInt(val1), CInt(val2), CInt(val3), CInt(val4))
            Else
                Result = SGobj(EnvNo).MoveRelativity(0, CInt(val1), CInt(val2), CInt(val3), CInt(val4), CInt(val5), CInt(val6), CInt(val7), CInt(val8))
            End If

        ElseIf MarkType = 78 Then

            ReDim Scalar(1)

            ' MarkType 78 scales the raw inputs by pulse rate and ignores val1 and val2. For
            ' example, Vdata1 = 1.5 with PulseRate(1) = 1000 gives Scalar(0) = 1500.
            Scalar(0) = Vdata1 * PulseRate(1)
            Scalar(1) = Vdata2 * PulseRate(2)

            Result = CType(SGobj(EnvNo), FC911).MoveRelativity(0, CInt(Scalar(0)), CInt(Scalar(1)))


        ElseIf MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61 Or MarkType = 12 Or MarkType = 13 Or MarkType = 14 Or MarkType = 33 Or MarkType = 31 Or MarkType = 32 Or MarkType = 34 Then
            ' These MarkTypes receive the converted values as Double, with no rounding.
            Result = SGobj(EnvNo).MoveRelativity(0, val1, val2, val3, val4)
        Else
            Result = SGobj(EnvNo).MoveRelativity(0, CInt(val1), CInt(val2), CInt(val3), CInt(val4))
        End If
        ' An empty command string is treated as failure before anything is written.
        If Result = "" Then GoTo con_err
        If IOobj.SGIOWrite(Result) = False Then GoTo con_err
        ' On interface 3, a WAIT_USB_STOPLISTEN pause follows each write, and pauses also come
        ' before and after the listener stop.
        If Interface_Renamed = 3 Then System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        If AnsMode = True Then
            If IOobj.SGIORead(result2) = False Then GoTo con_err
            If Interface_Renamed = 3 Then
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo con_err 'デバイスＩＮＤは０から始まるため１を引く
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If
            ' The reply check ignores case and passes if OK appears anywhere in the reply.
            If InStr(1, UCase(result2), "OK") = 0 Then GoTo con_err
        End If
        'ヘッドコントロールコマンドを出す

        If Check_OPT_Dev(MarkType) = True Then
        ElseIf Check_PGCHIT_Dev(MarkType) = True Then

            ' Only PGCHIT devices that are not OPT devices get this Go command, because the OPT
            ' test comes first. It uses the same write, read and OK handshake as the move.
            If MarkType = 78 Then
                Result = CType(SGobj(EnvNo), FC911).Go()
            Else
                Result = SGobj(EnvNo).Go()
            End If


            If Result = "" Then
                GoTo con_err
            End If
            If IOobj.SGIOWrite(Result) = False Then
                GoTo con_err
            End If
            '応答を返す場合
            If Interface_Renamed = 3 Then System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            If AnsMode = True Then

                If IOobj.SGIORead(result2) = False Then GoTo con_err
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo con_err 'デバイスＩＮＤは０から始まるため１を引く
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                'ある場合
                If InStr(1, UCase(result2), "OK") = 0 Then
                    GoTo con_err
                End If
            End If
        End If

' Execution reaches this point by falling through after sending. OPT devices and high-speed mode
' skip the wait for motion to stop.
con_exit:
        'Ｂｕｓｙかどうかのチェック
        If Wait_Ready() = False Then GoTo con_err
        If Check_OPT_Dev(MarkType) = True Then
        Else
            If HighSpeedFlg = False Then
                If Wait_Stop() = False Then GoTo con_err
            End If
        End If
        ' Acc_Flg is cleared both here and on the error path, so it never stays set after this
        ' method returns.
        Acc_Flg = False
        GoTo con_end
con_err:
        Acc_Flg = False
        ret = False
con_end:
        Return ret
    End Function

End Class
