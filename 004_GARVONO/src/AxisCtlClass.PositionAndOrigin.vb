' Reads the current axis position from a motion controller and sends origin-return and
' logical-origin commands to it. Each method checks Check_2Acc first, then builds a command string
' from SGobj(EnvNo), chosen by MarkType, and sends it with IOobj.SGIOWrite. Where a reply is read,
' the USB interface (Interface_Renamed = 3) also needs pauses and a SG_USBStopListen call after
' the exchange. State is shared through class fields such as MarkType, AxisNo, GrpNo, EnvNo,
' MSHosei, pRate and unit; GetPosition also stores its result in CurrentPosition.
Option Strict Off
Option Explicit On
Partial Friend Class AxisCtlClass

    '機器定数

    'INI ファイルから読み出し変数

    Public Function GetPosition() As String
        '現在位置を取得する
        'Function   : 戻り値が正常であればその文字列を
        '               表示用に分解する
        Dim ChkStr, Ans As String
        Dim DecPos As Double
        Dim ans_pos, Ostr As String
        Dim PosObj, HoseiObj, DivVal As Object

        ' If Check_2Acc fails, the method returns this empty string, whereas communication or
        ' parse errors return "0".
        GetPosition = ""
        ans_pos = ""

        If Not Check_2Acc() Then
            Exit Function
        End If

        Dim tmpGrpNo As Short
        'Mark_ObjのPCG-150の測定中Ｘ座標取得処理
        If Check_OPT_Dev(MarkType) Then
            ' For optical devices, MarkType 52 and 53 address the query by GrpNo and all other
            ' optical types by AxisNo; other devices use the parameterless StatusQ.
            If (MarkType = 52) Or (MarkType = 53) Then
                tmpGrpNo = GrpNo
            Else
                tmpGrpNo = AxisNo
            End If
            ChkStr = SGobj(EnvNo).StatusQ(tmpGrpNo)
        Else
            ChkStr = SGobj(EnvNo).StatusQ
        End If

        ' An empty query string means no status command could be built, and it is handled like a
        ' communication error.
        If ChkStr = "" Then
            GoTo GetPos_Err
        End If

        'SGディバイスへの書き込み
        If IOobj.SGIOWrite(ChkStr) = False Then
            GoTo GetPos_Err
        End If

        ' On USB, the pause between write and read gives the device time before listening for the
        ' reply.
        If Interface_Renamed = 3 Then
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        If IOobj.SGIORead(ans_pos) = False Then
            GoTo GetPos_Err
        End If

        If Interface_Renamed = 3 Then
            'USBでは通信の終了処理が必要
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            ' The listener index is IOobj.ID - 1. A failure here counts as an error even though a
            ' reply was already read.
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                GoTo GetPos_Err
            End If
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        'PCG-150測定中はデリミタ文字が返ってくる
        'デリミタ文字を除去する
        If (MarkType = 74) Or (MarkType = 73) Or (MarkType = 75) Then
            ' DelDelimiter takes the copy in Ostr as input and writes the text without delimiters
            ' back into ans_pos.
            Ostr = ans_pos
            DelDelimiter(Ostr, ans_pos)
        End If

        ' Extracts the coordinate for this axis from the raw reply.
        Ans = SGobj(EnvNo).Get_Coordinate_Value(ans_pos, AxisNo)

        ' Spaces are removed before the numeric check, so a reply like "- 1200" becomes "-1200"
        ' and passes.
        ChkStr = Ans.Replace(" ", "")
        Ans = ChkStr
        If Not (IsNumeric(Ans)) Then
            GoTo GetPos_Err
        End If

        Acc_Flg = False
        ' For these types with OCmode off, the raw value is divided by MSHosei in Decimal. For
        ' example, 1000 with MSHosei 4 gives "250". If MSHosei is 0, the division is skipped and
        ' the raw text is returned.
        If ((MarkType = 10) Or (MarkType = 11) _
                     Or (MarkType = 60) Or (MarkType = 61)) And (OCmode = False) Then
            DecPos = CDbl(Ans)

            If (MSHosei <> 0) Then
                PosObj = CDec(DecPos)
                HoseiObj = CDec(MSHosei)
                DivVal = PosObj / HoseiObj
                GetPosition = CStr(DivVal)
                Ans = CStr(DivVal)
            Else
                GetPosition = Ans
            End If
        ElseIf (MarkType = 62) Or (MarkType = 63) Or (MarkType = 64) _
                        Or (MarkType = 65) Or (MarkType = 66) Or (MarkType = 67) _
                        Or (MarkType = 68) Or (MarkType = 69) Then
            ' MarkType 62 to 69 are converted with Chg_Unit2_Bio using pRate and the unit text.
            DecPos = CDbl(Ans)
            Ans = CStr(Chg_Unit2_Bio(DecPos, pRate, unit))
            GetPosition = Ans
        ElseIf ((MarkType = 74) Or (MarkType = 73) Or (MarkType = 75)) Then
            DecPos = CDbl(Ans)
            ' With Mode_PGCHIT set, MarkType 73 to 75 follow the MSHosei division rule when OCmode
            ' is off. Otherwise Check_PulseMicro decides whether Chg_Unit2 converts the value.
            If (Mode_PGCHIT = True) Then
                If (OCmode = False) Then
                    If (MSHosei <> 0) Then
                        PosObj = CDec(DecPos)
                        HoseiObj = CDec(MSHosei)
                        DivVal = PosObj / HoseiObj
                        GetPosition = CStr(DivVal)
                        Ans = CStr(DivVal)
                    Else
                        GetPosition = Ans
                    End If
                Else
                    If (Check_PulseMicro(MarkType, unit, OCmode) = False) Then
                        Ans = CStr(Chg_Unit2(DecPos, pRate))
                        GetPosition = CStr(Ans)
                    Else
                        GetPosition = Ans
                    End If
                End If
            Else
                ' Without Mode_PGCHIT, a unit naming pulses in any of these three spellings
                ' returns the raw count unchanged. Any other unit is converted with
                ' Chg_Unit2_PGCHIT.
                If (InStr(1, unit, "パルス") <> 0) Or (InStr(1, unit, "ﾊﾟﾙｽ") <> 0) Or (InStr(1, unit, "Pulse") <> 0) Then
                    GetPosition = Ans
                Else
                    DecPos = CDbl(Ans)
                    Ans = CStr(Chg_Unit2_PGCHIT(DecPos, pRate))
                    GetPosition = CStr(Ans)
                End If
            End If
        ElseIf MarkType = 78 Then
            '将来的に必要な場合、単位変換する
            GetPosition = Ans
        Else
            ' For every other type, Chg_Unit2 converts the value by pRate unless Check_PulseMicro
            ' reports that the value is already in display units.
            If Check_PulseMicro(MarkType, unit, OCmode) = False Then '第3軸
                DecPos = CDbl(Ans)
                Ans = CStr(Chg_Unit2(DecPos, pRate))
                GetPosition = CStr(Ans)
            Else
                GetPosition = Ans
            End If
        End If
        ' Only a successful read updates CurrentPosition; on error the previous value is kept.
        CurrentPosition = Ans
        Exit Function

' On error the method returns "0", which the caller cannot tell apart from a real zero position.
GetPos_Err:
        Acc_Flg = False
        GetPosition = CStr(0)
        Exit Function
    End Function

    Public Function ReturnOrigin(Optional ByRef Dir_Renamed As Boolean = False) As Boolean
        'Argument   : 符号(IN)   ''96/3/4 PCG306N対応
        'Function   : 原点復帰
        Dim cmd As String
        Dim ans As String

        ' Starts True, so a Check_2Acc failure exits reporting success
        ' without sending a command.
        ReturnOrigin = True
        ans = ""


        If Not Check_2Acc() Then
            Exit Function
        End If

        ' Unless HighSpeedFlg is set, the controller must report ready before the command is sent.
        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_ReturnOrigin
            End If
        End If

        ' For MarkType 1, 2, 3 and 5, the caller's direction is replaced by the inverted RevOrigin
        ' setting, and the new value is passed back through ByRef. Axis 0 reads the setting stored
        ' for axis 1.
        If (MarkType = 3) Or (MarkType = 1) Or (MarkType = 2) Or (MarkType = 5) Then
            If AxisNo = 0 Then
                Dir_Renamed = Not CBool(EnvController.RevOrigin(EnvNo, 1))
            Else
                Dir_Renamed = Not CBool(EnvController.RevOrigin(EnvNo, AxisNo))
            End If
        End If
        Dim tmpGrpNo As Short
        'For PCG
        If Check_OPT_Dev(MarkType) Then
            If (MarkType = 52) Or (MarkType = 53) Then
                tmpGrpNo = GrpNo
            Else
                tmpGrpNo = AxisNo
            End If
            cmd = SGobj(EnvNo).ReturnOrigin(AxisNo, tmpGrpNo)
        ElseIf MarkType = 78 Then ' For FC-911
            cmd = CType(SGobj(EnvNo), FC911).ReturnOrigin(AxisNo)
        Else
            cmd = SGobj(EnvNo).ReturnOrigin(AxisNo, Dir_Renamed)
        End If


        ' An empty command means the device type gave no origin command, which counts as a
        ' failure.
        If cmd = "" Then GoTo Err_ReturnOrigin

        'SGディバイスへの書き込み
        If IOobj.SGIOWrite(cmd) = False Then
            GoTo Err_ReturnOrigin
        End If

        If Interface_Renamed = 3 Then
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        ' With AnsMode on, the reply must contain "OK" in any letter case, so "ok" also passes;
        ' any other reply is an error.
        If AnsMode = True Then
            If IOobj.SGIORead(ans) = False Then
                GoTo Err_ReturnOrigin
            End If

            If Interface_Renamed = 3 Then
                'USBでは通信の終了処理が必要
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)

                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_ReturnOrigin
                End If
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            If InStr(1, UCase(ans), "OK") = 0 Then
                GoTo Err_ReturnOrigin
            End If
        End If

        ' Waiting for ready after the command happens whatever the value of HighSpeedFlg.
        If Wait_Ready() = False Then
            GoTo Err_ReturnOrigin
        End If

        ' Optical devices return without waiting for motion to stop. Other devices wait for stop
        ' only in normal speed mode, so in high-speed mode the method returns once the controller
        ' is ready.
        If Check_OPT_Dev(MarkType) Then
            'PCGでは原点復帰終了を待たない
        Else
            If HighSpeedFlg = False Then
                If Wait_Stop() = False Then
                    GoTo Err_ReturnOrigin
                End If
            End If
        End If

        Acc_Flg = False

        Exit Function

' Every failure after the gate returns False and clears Acc_Flg.
Err_ReturnOrigin:
        Acc_Flg = False
        ReturnOrigin = False
        Exit Function
    End Function

    Public Function ReturnOriginAll(Optional ByRef Dir_Renamed As Boolean = False) As Boolean
        'Argument   : 符号(IN)   ''96/3/4 PCG306N対応
        'Function   : 原点復帰
        Dim cmd As String
        Dim ans As String
        ' Like ReturnOrigin, an early Check_2Acc failure returns True.
        ReturnOriginAll = True
        ans = ""

        If Not Check_2Acc() Then
            Exit Function
        End If

        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_ReturnOrigin
            End If
        End If


        ' Unlike ReturnOrigin, the direction always comes from the axis 1 setting, whatever AxisNo
        ' is.
        If (MarkType = 3) Or (MarkType = 1) Or (MarkType = 2) Or (MarkType = 5) Then
            Dir_Renamed = Not CBool(EnvController.RevOrigin(EnvNo, 1))
        End If
        Dim tmpGrpNo As Short
        If Check_OPT_Dev(MarkType) Then ' For PCG
            If (MarkType = 52) Or (MarkType = 53) Then
                tmpGrpNo = GrpNo
            Else
                tmpGrpNo = AxisNo
            End If
            ' Passes 0 as the axis argument, while the group number is still chosen from GrpNo or
            ' AxisNo.
            cmd = SGobj(EnvNo).ReturnOrigin(0, tmpGrpNo)
        ElseIf MarkType = 78 Then
            ' MarkType 78 still passes AxisNo, so it sends the same command as ReturnOrigin.
            cmd = CType(SGobj(EnvNo), FC911).ReturnOrigin(AxisNo)
        Else
            cmd = SGobj(EnvNo).ReturnOrigin(0, Dir_Renamed)
        End If

        If cmd = "" Then GoTo Err_ReturnOrigin

        'SGディバイスへの書き込み
        If IOobj.SGIOWrite(cmd) = False Then
            GoTo Err_ReturnOrigin
        End If

        If Interface_Renamed = 3 Then
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(ans) = False Then
                GoTo Err_ReturnOrigin
            End If

            If Interface_Renamed = 3 Then
                'USBでは通信の終了処理が必要
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)

                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_ReturnOrigin
                End If
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            ' Same reply rule as ReturnOrigin: the text must contain "OK", ignoring case.
            If InStr(1, UCase(ans), "OK") = 0 Then
                GoTo Err_ReturnOrigin
            End If
        End If

        If Wait_Ready() = False Then
            GoTo Err_ReturnOrigin
        End If

        ' The empty branch means optical devices skip the stop wait.
        If Check_OPT_Dev(MarkType) Then
        Else
            If HighSpeedFlg = False Then ''PCG306N
                If Wait_Stop() = False Then
                    GoTo Err_ReturnOrigin
                End If
            End If
        End If

        Acc_Flg = False

        Exit Function

Err_ReturnOrigin:
        Acc_Flg = False
        ReturnOriginAll = False
        Exit Function
    End Function

    Public Function ResetPosition() As Boolean
        'Argument   : なし
        'Function   : 外部原点を設定する
        '           : 設定後の移動等については測定中画面上のカーソルをX座標に来た位置に合わせる

        Dim cmd As String
        Dim ans As String

        ' An early Check_2Acc failure returns True without sending a command.
        ResetPosition = True
        ans = ""


        If Not Check_2Acc() Then
            Exit Function
        End If

        If HighSpeedFlg = False Then
            If Wait_Ready() = False Then
                GoTo Err_ReturnOrigin
            End If
        End If

        Dim tmpGrpNo As Short
        If Check_OPT_Dev(MarkType) Then 'PCG用
            If (MarkType = 52) Or (MarkType = 53) Then
                tmpGrpNo = GrpNo
            Else
                tmpGrpNo = AxisNo
            End If
            ' The logical-origin command takes no direction argument; optical devices still get
            ' the group number chosen above.
            cmd = SGobj(EnvNo).ReturnLogicalOrigin(AxisNo, tmpGrpNo)
        ElseIf MarkType = 78 Then ' For FC-911
            cmd = CType(SGobj(EnvNo), FC911).ReturnLogicalOrigin(AxisNo)
        Else
            cmd = SGobj(EnvNo).ReturnLogicalOrigin(AxisNo)
        End If

        If cmd = "" Then GoTo Err_ReturnOrigin

        'SGディバイスへの書き込み
        If IOobj.SGIOWrite(cmd) = False Then
            GoTo Err_ReturnOrigin
        End If

        If Interface_Renamed = 3 Then
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        If AnsMode = True Then
            If IOobj.SGIORead(ans) = False Then
                GoTo Err_ReturnOrigin
            End If

            If Interface_Renamed = 3 Then
                'USBでは通信の終了処理が必要
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)

                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo Err_ReturnOrigin
                End If
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            ' Any reply without "OK" counts as a failure, even though the command was already
            ' written.
            If InStr(1, UCase(ans), "OK") = 0 Then
                GoTo Err_ReturnOrigin
            End If
        End If

        ' Only readiness is awaited here. Unlike the origin returns, there is no Wait_Stop.
        If Wait_Ready() = False Then
            GoTo Err_ReturnOrigin
        End If

        Acc_Flg = False

        Exit Function

' This shares its label name with the origin-return methods, but it sets ResetPosition to False.
Err_ReturnOrigin:
        Acc_Flg = False
        ResetPosition = False
        Exit Function
    End Function

End Class
