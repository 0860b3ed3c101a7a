' Carries out one set of instructions, one axis at a time in plan order. For each axis, InstStrT
' holds the instruction: motion axes get moves, origin returns or position resets; control devices
' and external devices get command strings; measuring devices get optional waits followed by
' readings, which are stored in ResultT. MoveDoneT marks axes already handled in this pass, so
' axes that belong to one simultaneous-move group are commanded once together. Any device failure
' shows an Ignore/Abort/Retry prompt, and Retry jumps back to Reset_Point to start the whole pass
' again. The result is True on completion or when StopMeasFlg is raised, and False on Abort or on
' a runtime error.
Option Strict Off
Option Explicit On

Imports LangInt
Imports EVRAVIO
Imports SGSelect

Partial Module StdExcelModule
    '指示・計測関数
    Public Function DoMeas() As Boolean

        ' Holds the controller-communication error text, chosen once by Language. Every
        ' motion-axis failure prompt below reuses it, with the device name appended.
        Dim Msg As String
        Dim X_double As Double
        Dim v As Boolean
        Dim F_sng As Single
        ' Set to True and never changed afterwards. It is what both a normal finish and a user
        ' stop return, so only Abort or the error handler make the function return False.
        Dim Chk_Err As Boolean
        ' StartTime (today's date) and ff (seconds from Timer) capture when a "W" wait began. Both
        ' are passed to Check_Timer.
        Dim StartTime As Object
        ' Resized by ReDim before each reading to the axis's result column count, so its declared
        ' size is not used.
        Dim StrMeas(65) As String
        Dim SameNo As Short
        Dim c As Short
        ' Write index into ResultT while a reading's values are copied out.
        Dim KekkaP As Short
        Dim ff As Single
        Dim init As Boolean
        ' StartPos, CurrentPos, TotalStep and PulseRate are Object variables holding Decimals from
        ' CDec. With Option Strict Off, their arithmetic is late bound, and the result becomes a
        ' Double when assigned to X_double.
        Dim StartPos As Object
        Dim CurrentPos As Object
        Dim TotalStep As Object
        ' Eight slots filled by the RHA command, indexed by controller axis number j from 0. A
        ' controller with more than eight axes would index past the end and land in the error
        ' handler.
        Dim max_pos(7) As Double

        ' Relative steps for one simultaneous move, indexed by AxisIx - 1, so grouped axes need
        ' AxisIx from 1 to 8.
        Dim pos(7) As Double
        Dim PulseRate As Object

        ' Any runtime error jumps to Exit_Point_err, which reports it and returns False without
        ' offering a retry.
        On Error GoTo Exit_Point_err

        'エラーチェックを行う
        Chk_Err = True
        If Language Then
            Msg = "コントローラ通信処理でエラーが発生しました。"
        Else
            Msg = My.Resources.str1030
        End If
' Retry target. MoveDoneT is cleared for every axis, so a retry repeats from the first axis all
' moves and readings already done in this pass, not just the failed one.
Reset_Point:
        For i As Short = 0 To Plan.AxesCount - 1
            '軸単位で移動完了フラグを解除する
            MoveDoneT(i) = False
        Next
        ' Walks the axes in plan order. Each device-type block below is its own If, but an axis
        ' has one DevType, so at most one block acts.
        For i As Short = 0 To Plan.AxesCount - 1
            ' Pumping messages here lets the stop button set StopMeasFlg. A stop returns Chk_Err
            ' (True), not False, so callers cannot tell a stop from a completed pass by the return
            ' value.
            Application.DoEvents()
            If StopMeasFlg Then
                Return Chk_Err
            End If

            ' Skips axes already moved earlier in this pass as members of a simultaneous group.
            If Not MoveDoneT(i) Then
                If Plan.Axis(i).DevType = EnumDeviceType.AXIS Then

''''マーク指示時の処理
                    init = SetIniIFIO(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).IOobj)
                    ' The axis's IO object is initialised again before every command. If that
                    ' fails, the usual prompt is shown; Ignore goes on to send the command anyway.
                    If Not init Then
                        ' Ignore falls through and continues with this axis, Abort returns False
                        ' at once, and Retry restarts the pass. The same three-way pattern follows
                        ' every device call below.
                        Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                            Case vbIgnore
                            Case vbAbort
                                Return False
                            Case vbRetry
                                GoTo Reset_Point
                        End Select
                    End If
                    ' A numeric instruction is an absolute target position. Anything else is
                    ' compared against the command words H, R, RH, STOP, HA, RA and RHA, and any
                    ' other text does nothing for the axis.
                    If IsNumeric(InstStrT(i)) Then
                        '取り込まれた指示値が数値ならば
                        If SameMoveColT(i) = -1 Then
                            '同時動作を行わないならば
                            If Len(InstStrT(i)) <= 10 Then
                                ' Only numeric instructions of at most ten characters are sent.
                                ' Longer ones issue no move but the axis is still marked done at
                                ' the end. When HighSpeedFlg is set, the position query is skipped
                                ' and CurrentPosition keeps whatever value was last read.
                                If Not HighSpeedFlg Then
                                    MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).GetPosition()
                                End If
                                ' The controller's Move takes a relative distance, so the absolute
                                ' target is turned into a difference from the current position.
                                StartPos = CDec(Val(InstStrT(i)))
                                CurrentPos = CDec(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).CurrentPosition)
                                ' For GSC01, the reported position is divided by the pulse rate
                                ' before comparison with the target. A rate of zero leaves it
                                ' unscaled. Example: current 1000, rate 100 gives 10, so a target
                                ' of 12.5 gives Move(2.5).
                                If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                                    PulseRate = EnvController.PulseRate(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx)
                                    If PulseRate <> 0 Then
                                        CurrentPos = CurrentPos / PulseRate
                                    End If
                                End If
                                TotalStep = StartPos - CurrentPos
                                X_double = TotalStep
                                ' A GIP101 with GIP101Mode off does not use the controller's
                                ' reported position. It uses the software-tracked GIP101PosT(i)
                                ' instead. Example: tracked 5, target 8 gives Move(3), after which
                                ' the tracked value becomes 8.
                                If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                                    If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                        StartPos = CDec(Val(InstStrT(i))) '値（指示にない場合は初期値）を取得
                                        CurrentPos = CDec(GIP101PosT(i))    '現在位置を取得
                                        TotalStep = StartPos - CurrentPos   'マイナス側を大きくする
                                        X_double = TotalStep
                                    End If
                                End If

                                v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Move(X_double)

                                ' Move returned False. The prompt names the device, looked up
                                ' through the axis's DevIx.
                                If Not v Then
                                    Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                        Case vbIgnore
                                        Case vbAbort
                                            Return False
                                        Case vbRetry
                                            GoTo Reset_Point
                                    End Select
                                End If
                                ' Post-move waits depend on the controller. RM102 pauses 50 ms and
                                ' then calls Wait_Ready_RM102; GSC01 pauses one second and then
                                ' calls Wait_Ready. GIP101 and the others move on without waiting
                                ' here.
                                If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                                    Threading.Thread.Sleep(50)
                                    MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready_RM102()
                                End If
                                If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                                    If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                        ' Records the target as the new software position, so the
                                        ' next numeric move on this axis is computed from it.
                                        GIP101PosT(i) = Val(InstStrT(i))
                                    End If
                                End If
                                If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                                    Threading.Thread.Sleep(1000)
                                    MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready()
                                End If
                            End If
                        Else
                            '同時動作を行うならば
                            For j As Short = 0 To 7
                                ' Cleared first so that axis slots with no group member get a step
                                ' of 0 in the combined call.
                                pos(j) = 0
                            Next j
                            ' Axes whose SameMoveColT holds the same number move together in one
                            ' command. A value of -1 means the axis moves alone.
                            SameNo = SameMoveColT(i)
                            ' Scans from i onward, because earlier members of the group would
                            ' already have triggered the combined move. Axis i itself is included,
                            ' so it is marked done here too.
                            For j As Short = i To Plan.AxesCount - 1
                                If Plan.Axis(j).DevType = EnumDeviceType.AXIS Then
                                    If SameMoveColT(j) = SameNo Then
                                        If Len(InstStrT(j)) <= 10 Then
                                            '指示値が10文字以下なら
                                            If Not HighSpeedFlg Then
                                                MarkCtl(Plan.Axis(j).EnvIx, Plan.Axis(j).AxisIx - 1).GetPosition()
                                            End If
                                            StartPos = CDec(Val(InstStrT(j))) '値（指示にない場合は初期値）を取得
                                            CurrentPos = CDec(MarkCtl(Plan.Axis(j).EnvIx, Plan.Axis(j).AxisIx - 1).CurrentPosition)
                                            If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                                                PulseRate = EnvController.PulseRate(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx)
                                                If PulseRate <> 0 Then
                                                    CurrentPos = CurrentPos / PulseRate
                                                End If
                                            End If
                                            TotalStep = StartPos - CurrentPos   'マイナス側を大きくする
                                            If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                                                PulseRate = EnvController.PulseRate(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx)
                                                If PulseRate <> 0 Then
                                                    TotalStep = TotalStep / PulseRate
                                                End If
                                            End If
                                            X_double = TotalStep
                                            '軸ごとに最初の指示値を保持
                                            If pos(Plan.Axis(j).AxisIx - 1) = 0 Then
                                                pos(Plan.Axis(j).AxisIx - 1) = X_double
                                            End If
                                        End If
                                        ' Every matching member is marked done, even one whose
                                        ' instruction was too long to contribute a step. The main
                                        ' loop then skips it after the combined command.
                                        MoveDoneT(j) = True
                                    End If
                                End If
                            Next j

                            '同時動作指示
                            If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC02 And PGCCom.Mode_PGCHIT = False Then
                                ' The combined command goes through axis i's controller. GSC02
                                ' outside PGCHIT mode receives all eight steps; RM102 uses slot 4
                                ' instead of the axis's own slot and receives four; every other
                                ' type receives the first four.
                                v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).MoveAllAxis(pos(0), pos(1), pos(2), pos(3), pos(4), pos(5), pos(6), pos(7))
                            ElseIf EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then

                                v = MarkCtl(Plan.Axis(i).EnvIx, 4).MoveAllAxis(pos(0), pos(1), pos(2), pos(3))
                            Else
                                v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).MoveAllAxis(pos(0), pos(1), pos(2), pos(3))
                            End If

                            If Not v Then
                                Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                    Case vbIgnore
                                    Case vbAbort
                                        Return False
                                    Case vbRetry
                                        GoTo Reset_Point
                                End Select
                            End If
                            ' The group waits the same way as a single move: RM102 50 ms plus
                            ' ready wait, GSC01 one second plus ready wait.
                            If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                                Threading.Thread.Sleep(50)
                                MarkCtl(Plan.Axis(i).EnvIx, 4).Wait_Ready_RM102()
                            End If
                            If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                                Threading.Thread.Sleep(1000)
                                MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready()
                            End If
                        End If
                    ElseIf InstStrT(i) = "H" Then
                        '取り込まれた指示がＨならば
                        v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).ReturnOrigin()

                        ' H sends the axis to its origin.
                        If Not v Then
                            Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                            Threading.Thread.Sleep(50)
                            MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready_RM102()
                        End If
                        ' After an origin return, the software-tracked GIP101 position becomes 0.
                        ' The same reset follows R, RH, HA, RA and RHA.
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                            If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                GIP101PosT(i) = 0
                            End If
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                            ' GSC01 gets a 1.5 s pause before the ready wait after an origin
                            ' return, longer than the one second used after other moves.
                            Threading.Thread.Sleep(1500)
                            MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready()
                        End If
                    ElseIf InstStrT(i) = "R" Then
                        '取り込まれた指示がＲならば
                        v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).ResetPosition()

                        If Not v Then
                            Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        End If
                        ' R resets the axis's position counter, with no ready wait afterwards.
                        ' When ClearStartPosFlg is set, only this axis's StartPosT entry is
                        ' cleared.
                        If Plan.ClearStartPosFlg Then StartPosT(i) = "0"
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                            If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                GIP101PosT(i) = 0
                            End If
                        End If
                    ElseIf InstStrT(i) = "RH" Then
                        '取り込まれた指示がＲＨならば
                        If Not HighSpeedFlg Then
                            MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).GetPosition()
                        End If
                        ' RH passes the axis's current position to ReturnLogicalOrigin. For GSC01
                        ' the position is scaled by the pulse rate as in numeric moves; for GIP101
                        ' with mode off, the tracked position is used instead.
                        StartPos = CDec(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).CurrentPosition)
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                            PulseRate = EnvController.PulseRate(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx)
                            If PulseRate <> 0 Then
                                StartPos = StartPos / PulseRate
                            End If
                        End If
                        X_double = StartPos

                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                            If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                StartPos = CDec(GIP101PosT(i))    '現在位置を取得
                                X_double = StartPos
                            End If
                        End If

                        ' ReturnLogicalOrigin receives the position obtained just above.
                        v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).ReturnLogicalOrigin(X_double)

                        If Not v Then
                            Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                            Threading.Thread.Sleep(50)
                            MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready_RM102()
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                            If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                GIP101PosT(i) = 0
                            End If
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                            Threading.Thread.Sleep(1000)
                            MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready()
                        End If
                    ElseIf InstStrT(i) = "STOP" Then
                        ' STOP runs the stop button's click handler directly. The StopMeasFlg
                        ' checks that follow decide whether the pass ends there.
                        FrmDuring.CmdStop_Click(Nothing, New System.EventArgs())
                    ElseIf InstStrT(i) = "HA" Then
                        '取り込まれた指示がHAならば
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                            ' HA homes every axis of the controller. On RM102 the call goes
                            ' through slot 4, as for the combined move.
                            v = MarkCtl(Plan.Axis(i).EnvIx, 4).ReturnOriginAll()
                        Else
                            v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).ReturnOriginAll()
                        End If

                        If Not v Then
                            Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                            Threading.Thread.Sleep(50)
                            MarkCtl(Plan.Axis(i).EnvIx, 4).Wait_Ready_RM102()
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                            If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                GIP101PosT(i) = 0
                            End If
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                            Threading.Thread.Sleep(1000)
                            MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready()
                        End If
                    ElseIf InstStrT(i) = "RA" Then
                        '取り込まれた指示がRAならば
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                            ' RA resets all position counters of the controller, using slot 4 on
                            ' RM102.
                            v = MarkCtl(Plan.Axis(i).EnvIx, 4).ResetPositionAll()
                        Else
                            v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).ResetPositionAll()
                        End If

                        If Not v Then
                            Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        End If
                        ' With ClearStartPosFlg set, RA clears StartPosT entries 0 to 3, whichever
                        ' axis carried the command.
                        If Plan.ClearStartPosFlg Then
                            For c = 0 To 3
                                StartPosT(c) = "0"
                            Next c
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                            If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                GIP101PosT(i) = 0
                            End If
                        End If
                    ElseIf InstStrT(i) = "RHA" Then
                        ' RHA gathers the current position of each of the controller's axes into
                        ' max_pos, from 0 to AxisNum - 1. Slots beyond AxisNum stay at 0.
                        For j As Short = 0 To EnvController.AxisNum(Plan.Axis(i).EnvIx) - 1
                            If Not HighSpeedFlg Then
                                MarkCtl(Plan.Axis(i).EnvIx, j).GetPosition()
                            End If
                            StartPos = CDec(MarkCtl(Plan.Axis(i).EnvIx, j).CurrentPosition)
                            If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                                PulseRate = EnvController.PulseRate(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx)
                                If PulseRate <> 0 Then
                                    StartPos = StartPos / PulseRate
                                End If
                            End If
                            max_pos(j) = StartPos

                            If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                                If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                    StartPos = CDec(GIP101PosT(i))    '現在位置を取得
                                    max_pos(j) = StartPos
                                End If
                            End If
                        Next j
                        ' All eight collected positions are passed in one call, through slot 4 on
                        ' RM102 and through the axis's own slot otherwise.
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                            v = MarkCtl(Plan.Axis(i).EnvIx, 4).ReturnLogicalOriginAll(max_pos(0), max_pos(1), max_pos(2), max_pos(3), max_pos(4), max_pos(5), max_pos(6), max_pos(7))
                        Else
                            v = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).ReturnLogicalOriginAll(max_pos(0), max_pos(1), max_pos(2), max_pos(3), max_pos(4), max_pos(5), max_pos(6), max_pos(7))
                        End If

                        If Not v Then
                            Select Case DispMeasErr2(Msg & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlRM102 Then
                            Threading.Thread.Sleep(50)
                            MarkCtl(Plan.Axis(i).EnvIx, 4).Wait_Ready_RM102()
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGIP101 Then
                            If Not EnvController.GIP101Mode(Plan.Axis(i).EnvIx) Then
                                GIP101PosT(i) = 0
                            End If
                        End If
                        If EnvController.ControllerType(Plan.Axis(i).EnvIx) = EnumCtlType.ctlGSC01 Then
                            Threading.Thread.Sleep(1000)
                            MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Wait_Ready()
                        End If
                    End If
                End If

                Application.DoEvents()
                If StopMeasFlg Then
                    Return Chk_Err
                End If

                ' A control device is sent its instruction string through DoSeigyo with the axis's
                ' IO object. An empty instruction sends nothing.
                If Plan.Axis(i).DevType = EnumDeviceType.EXTDEV And InstStrT(i) <> "" Then
                    v = DoSeigyo(ExlIFIO_Seigyo(i), Plan.Axis(i).EnvIx, InstStrT(i))
                    If Not v Then
                        ' The message language follows Language: Japanese text or a resource
                        ' string.
                        If Language Then
                            Select Case DispMeasErr2("制御器通信処理でエラーが発生しました。" & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        Else
                            Select Case DispMeasErr2(My.Resources.str1070 & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                Case vbIgnore
                                Case vbAbort
                                    Return False
                                Case vbRetry
                                    GoTo Reset_Point
                            End Select
                        End If
                    End If
                End If

                Application.DoEvents()
                If StopMeasFlg Then
                    Return Chk_Err
                End If

                ' An external device receives only the instruction string through xComm_ExtDev. No
                ' IO object or controller index is passed.
                If Plan.Axis(i).DevType = EnumDeviceType.EXTERNALDEV Then
                    If InstStrT(i) <> "" Then
                        If Not xComm_ExtDev(InstStrT(i)) Then
                            If Language Then
                                Select Case DispMeasErr2("外部機器の処理でエラーが発生しました。" & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                    Case vbIgnore
                                    Case vbAbort
                                        Return False
                                    Case vbRetry
                                        GoTo Reset_Point
                                End Select
                            Else
                                Select Case DispMeasErr2("The error occurred in the external device." & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                    Case vbIgnore
                                    Case vbAbort
                                        Return False
                                    Case vbRetry
                                        GoTo Reset_Point
                                End Select
                            End If
                        End If
                    End If
                End If

                Application.DoEvents()
                If StopMeasFlg Then
                    Return Chk_Err
                End If

                If Plan.Axis(i).DevType = EnumDeviceType.MEASURE Then
                    ' Upper-casing lets a lowercase "w" prefix count as a wait. The change is
                    ' written back into InstStrT.
                    InstStrT(i) = UCase(InstStrT(i))
                    If Left(InstStrT(i), 1) = "W" Then
                        F_sng = 0
                        ' The seconds follow the W. Example: "W2.5" gives 2.5 s; "W" alone gives
                        ' an empty string, so 0, meaning no wait but still a reading; "WX" also
                        ' gives 0.
                        F_sng = Val(Mid(InstStrT(i), 2, Len(InstStrT(i)) - 1)) '秒取出し
                        If F_sng <> 0 Then
                            ' The wait is a polling loop that keeps pumping messages, so a stop
                            ' during the wait returns at once.
                            ff = DateAndTime.Timer
                            StartTime = Today
                            Do
                                '指定秒だけ待機する
                                System.Windows.Forms.Application.DoEvents()
                                If StopMeasFlg Then
                                    Return Chk_Err
                                End If
                            Loop Until Check_Timer(StartTime, ff, F_sng)
                        End If
                        Application.DoEvents()
                        If StopMeasFlg Then
                            Return Chk_Err
                        End If
                    End If

                    ' A reading is taken only when the instruction is empty or a W wait. Any other
                    ' text leaves the device idle.
                    If InstStrT(i) = "" Or Left(InstStrT(i), 1) = "W" Then
                        ' MeasuredFlg is raised before the reading, so it stays set even if the
                        ' reading fails and Ignore is chosen.
                        MeasuredFlg = True
                        ' StrMeas is sized to this axis's result column count. A count of 0 gives
                        ' an empty array, and nothing is copied.
                        ReDim StrMeas(KekkaColNumT(i) - 1)
                        v = DoKeisoku(ExlIFIO_Seigyo(i), Plan.Axis(i).EnvIx, StrMeas)

                        If Not v Then
                            If Language Then
                                Select Case DispMeasErr2("計測器通信処理でエラーが発生しました。" & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                    Case vbIgnore
                                    Case vbAbort
                                        Return False
                                    Case vbRetry
                                        GoTo Reset_Point
                                End Select
                            Else
                                Select Case DispMeasErr2(My.Resources.str1069 & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                    Case vbIgnore
                                    Case vbAbort
                                        Return False
                                    Case vbRetry
                                        GoTo Reset_Point
                                End Select
                            End If
                        End If
                        ' The first result slot is the sum of the column counts of all earlier
                        ' axes. Example: counts {1,0,2,3} with i = 3 give offset 3, so the
                        ' readings fill ResultT(3) to ResultT(5).
                        KekkaP = 0
                        For j As Short = 0 To i - 1
                            KekkaP = KekkaP + KekkaColNumT(j)
                        Next j
                        ' Copying stops once ResultT's upper bound is passed, so readings that do
                        ' not fit are dropped. After Ignore, whatever StrMeas holds is still
                        ' copied.
                        For j As Short = 0 To CShort(UBound(StrMeas))
                            ResultT(KekkaP) = StrMeas(j)
                            KekkaP = KekkaP + 1
                            If KekkaP > UBound(ResultT) Then
                                Exit For
                            End If
                        Next j
                        If StopMeasFlg Then
                            Return Chk_Err
                        End If
                    End If
                End If

                Application.DoEvents()
                If StopMeasFlg Then
                    Return Chk_Err
                End If

                ' HIOKI devices follow the same wait, read and copy steps as the measuring block
                ' above. The difference is that the device's mark decides the reader: DMM uses
                ' DoKeisoku and KID uses DoKido.
                If Plan.Axis(i).DevType = EnumDeviceType.HIOKI Then
                    InstStrT(i) = UCase(InstStrT(i))
                    If Left(InstStrT(i), 1) = "W" Then
                        F_sng = 0
                        F_sng = Val(Mid(InstStrT(i), 2, Len(InstStrT(i)) - 1)) '秒取出し
                        If F_sng <> 0 Then
                            ff = DateAndTime.Timer
                            StartTime = Today
                            Do
                                '指定秒だけ待機する
                                System.Windows.Forms.Application.DoEvents()
                                If StopMeasFlg Then
                                    Return Chk_Err
                                End If
                            Loop Until Check_Timer(StartTime, ff, F_sng)
                        End If
                        Application.DoEvents()
                        If StopMeasFlg Then
                            Return Chk_Err
                        End If
                    End If

                    If InstStrT(i) = "" Or Left(InstStrT(i), 1) = "W" Then
                        MeasuredFlg = True
                        ReDim StrMeas(KekkaColNumT(i) - 1)
                        If DeviceList.Dev_Mark(Plan.Axis(i).DevIx) = EnumMeasMark.DMM_MARK Then
                            'DMM
                            v = DoKeisoku(ExlIFIO_Seigyo(i), Plan.Axis(i).EnvIx, StrMeas)
                        ElseIf DeviceList.Dev_Mark(Plan.Axis(i).DevIx) = EnumMeasMark.KID_MARK Then
                            'Kido
                            v = DoKido(ExlIFIO_Seigyo(i), Plan.Axis(i).EnvIx, StrMeas)
                        End If

                        If Not v Then
                            If Language Then
                                Select Case DispMeasErr2("計測器通信処理でエラーが発生しました。" & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                    Case vbIgnore
                                    Case vbAbort
                                        Return False
                                    Case vbRetry
                                        GoTo Reset_Point
                                End Select
                            Else
                                Select Case DispMeasErr2(My.Resources.str1069 & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")")
                                    Case vbIgnore
                                    Case vbAbort
                                        Return False
                                    Case vbRetry
                                        GoTo Reset_Point
                                End Select
                            End If
                        End If
                        ' Same result offset as for measuring devices: the sum of the column
                        ' counts of earlier axes.
                        KekkaP = 0
                        For j As Short = 0 To i - 1
                            KekkaP = KekkaP + KekkaColNumT(j)
                        Next j
                        For j As Short = 0 To CShort(UBound(StrMeas))
                            ResultT(KekkaP) = StrMeas(j)
                            KekkaP = KekkaP + 1
                            If KekkaP > UBound(ResultT) Then
                                Exit For
                            End If
                        Next j
                        If StopMeasFlg Then
                            Return Chk_Err
                        End If
                    End If
                End If

                Application.DoEvents()
                If StopMeasFlg Then
                    Return Chk_Err
                End If

                ' Records that axis i was handled in this pass. Only Reset_Point clears the flag
                ' again.
                MoveDoneT(i) = True
            End If
        Next i

        ' A stop and a normal finish both return Chk_Err, which is True.
        If StopMeasFlg Then
            Return Chk_Err
        End If

        Return Chk_Err

' Runtime-error exit. It reports the error number and description through Exl_Error in the chosen
' language, then returns False.
Exit_Point_err:
        'エラー処理
        If Language Then
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCr & vbLf & vbCr & vbLf & "(DoMeas " & CStr(Err.Number) & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCr & vbLf & vbCr & vbLf & "(DoMeas " & CStr(Err.Number) & " " & Err.Description & ")")
        End If
        Return False

    End Function
End Module
