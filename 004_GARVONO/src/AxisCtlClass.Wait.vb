' Polls a stage controller through IOobj until it reports ready or stopped, and refreshes the axis
' positions from every status reply along the way. Wait_Ready and Wait_Stop loop the same way.
' Each pass pumps UI events, stops the stage if Move_Stop_Flg is set, sends the SgObj(EnvNo)
' status query and reads the reply. It then pushes positions into the axis table through Set_Cpos,
' Set_CposAll or Set_CposAllOMEC2XX before testing a status character and the timeout. A failed
' query, write or read, or a timeout, makes the wait return False. SetAllAxisTbl fills the
' AllAxisTbl slots that the position updates write to.
Option Strict Off
Option Explicit On

Partial Friend Class AxisCtlClass
#Region "メソッドコード ---------------------------------------------------------------------------------------------------------------"
	''' <summary>
	''' pos(0) belongs to axis 1 and pos(1) to axis 2. With StrMode each entry is a raw reply,
	''' parsed through Get_Coordinate_Value. Without StrMode each entry must already be numeric, or
	''' CDbl throws.
	''' </summary>
	Public Sub Set_CposAllOMEC2XX(ByRef pos() As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean) '04/09/15
		Dim num As Double
		Dim lsl As Boolean
		Dim rate As Double
		Dim unit As String
		Dim RES As String
		Dim WrkStr As String 
		Dim WrkNum As Double
		Dim W_No As Short


		For W_No = 1 To 2
			' An axis with no registered object is skipped, so a single-axis setup updates only
			' one slot.
			If AllAxisTbl(W_No) Is Nothing Then GoTo [CONTINUE]
			lsl = EnvController.LsLev(EnvNo, W_No)
			rate = EnvController.PulseRate(EnvNo, W_No)
			unit = EnvController.unit(EnvNo, W_No)
			If StrMode Then
				RES = SgObj(EnvNo).Get_Coordinate_Value(pos(W_No - 1), W_No)
				' Spaces are stripped before IsNumeric, so a value such as "- 12.5" becomes
				' "-12.5" and is accepted rather than falling back to 0.
				WrkStr = RES.Replace(" ", "") '2012.04.05
				RES = WrkStr '2012.04.05
				If IsNumeric(RES) Then
					num = CDbl(RES)
					' When this check returns False the value is passed through Chg_Unit2 with the
					' axis pulse rate; otherwise it is stored as read.
					If Not Check_PulseMicro(MarkType, unit, lsl) Then		'04/09/15
						WrkNum = Chg_Unit2(num, rate)
						AllAxisTbl(W_No).CurrentPosition = WrkNum 
					Else
						AllAxisTbl(W_No).CurrentPosition = num 
					End If
				Else
					' A non-numeric coordinate sets the position to 0 rather than keeping the
					' previous value.
					AllAxisTbl(W_No).CurrentPosition = 0
				End If
			Else
				AllAxisTbl(W_No).CurrentPosition = CDbl(pos(W_No - 1)) 
			End If
			' The text box is written only when both the caller's DspMode and the shared Dsp_Flg
			' are set.
			If DspMode Then
				If Dsp_Flg Then
					AllAxisTbl(W_No).FormObj.TextCurrentPos(AllAxisTbl(W_No).TextCurrentPosIndex).Text = CStr(AllAxisTbl(W_No).CurrentPosition)
				End If
			End If
[CONTINUE]: 
		Next 
	End Sub

    Public Sub SetAllAxisTbl(ByRef AxisIx As Short, ByRef Obj As Object)

        ' Only indices 1 to 8 are stored; anything else is ignored without error.
        If AxisIx < 1 Or AxisIx > 8 Then Exit Sub
        AllAxisTbl(AxisIx) = Obj

    End Sub

    ''' <summary>
    ''' Returns True when the status reaches the ready character, when a stop is requested, when the
    ''' timeout setting is not positive, or when Check_Wait declines the wait. Returns False on I/O
    ''' failure or timeout.
    ''' </summary>
    Public Function Wait_Ready() As Boolean
        Dim cnt As Integer
        Dim lstSt, Status As String
        Dim ATime As Object
        Dim Timer2 As Single
        Dim TimeOut As Single
        Dim TmpStr(1) As String
        Dim RetStatus, RetLstStatus As String
        Dim ScanStat As String
        Dim AxisAll As Boolean
        Dim WrkAxisNo As Short

        cnt = 0
        Dsp_Pos_FC_Stop = True

        ' Types 73 to 75 use the PGC wait unless Mode_PGCHIT is set.
        If MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then
            If Mode_PGCHIT = False Then
                Wait_Ready = Wait_Ready_PGC
                Exit Function
            End If
        End If

        ' True is the default; only the Wait_Ready_End label turns it to False.
        Wait_Ready = True
        RetLstStatus = ""

        ' This path returns True without touching Wait_Flg.
        If Not Check_Wait() Then GoTo FuncEnd

        AxisAll = False
        ' For types 50 and 51 with AxisNo 0, each pass queries axes 1 and 2 separately and needs
        ' both to be ready.
        If MarkType = 50 Or MarkType = 51 Then
            If AxisNo = 0 Then
                AxisAll = True
            End If
        End If

        TimeOut = EnvController.CmdTimeOut(EnvNo)
        ' A timeout of zero or less skips polling entirely and returns True.
        Select Case TimeOut '04/10/06
            Case Is <= 0
                GoTo Wait_Ready_Exit
        End Select
        Timer2 = DateAndTime.Timer
        ATime = Today

        ' ScanStat is the ready character compared after UCase: "N" for devices passing
        ' Check_OPT_Dev, "R" otherwise. For those devices the queried axis is GrpNo for types 52
        ' and 53, else AxisNo with 0 mapped to 1.
        If Check_OPT_Dev(MarkType) Then
            If MarkType = 52 Or MarkType = 53 Then
                WrkAxisNo = GrpNo
            Else
                WrkAxisNo = AxisNo
                If WrkAxisNo = 0 Then WrkAxisNo = 1
            End If
            ScanStat = "N"
        Else
            ScanStat = "R"
        End If

        Do
            ' DoEvents lets the UI set Move_Stop_Flg while this loop runs.
            System.Windows.Forms.Application.DoEvents()
            ' A requested stop leaves through Wait_Ready_Exit, so the wait still returns True.
            If Move_Stop_Flg Then
                If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Or MarkType = 33 Or MarkType = 31 Or _
                    MarkType = 32 Or MarkType = 34 Then
                    StopStage()
                ElseIf MarkType = 78 Then
                    StopStage()
                Else
                    StopStageEmergency()
                End If
                Exit Do
            End If

            If MarkType = 78 AndAlso Interface_Renamed = 2 Then System.Threading.Thread.Sleep(20)

            If AxisAll Then
                WrkAxisNo = 1
            End If
            If Check_OPT_Dev(MarkType) Then
                Status = SgObj(EnvNo).StatusQ(WrkAxisNo)
            Else
                Status = SgObj(EnvNo).StatusQ
            End If
            If Status = "" Then GoTo Wait_Ready_End
            If IOobj.SGIOWrite(Status) = False Then GoTo Wait_Ready_End

            ' On interface 3 every read is followed by SG_USBStopListen, with a
            ' WAIT_USB_STOPLISTEN sleep on each side; a failure there aborts with False.
            If Interface_Renamed = 3 Then
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            If MarkType = 78 AndAlso Interface_Renamed = 2 Then
                System.Threading.Thread.Sleep(20)
            End If

            RetStatus = ""
            If IOobj.SGIORead(RetStatus) = False Then GoTo Wait_Ready_End
            If Interface_Renamed = 3 Then
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo Wait_Ready_End
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            ' The second axis reply goes into RetLstStatus so both replies are available for the
            ' combined check below.
            If AxisAll Then
                WrkAxisNo = 2
                Status = SgObj(EnvNo).StatusQ(WrkAxisNo)
                If Status = "" Then GoTo Wait_Ready_End
                If IOobj.SGIOWrite(Status) = False Then GoTo Wait_Ready_End
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If
                RetLstStatus = ""
                If IOobj.SGIORead(RetLstStatus) = False Then GoTo Wait_Ready_End
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo Wait_Ready_End
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If
            End If

            If AxisAll Then
                ' An empty reply from either axis skips the check and the pass falls through to
                ' the timeout test.
                If RetStatus <> "" And RetLstStatus <> "" Then
                    TmpStr(0) = RetStatus
                    TmpStr(1) = RetLstStatus
                    Set_CposAllOMEC2XX(TmpStr, True, True)
                    Status = SgObj(EnvNo).Get_Stage_Status(RetStatus, 3)
                    lstSt = SgObj(EnvNo).Get_Stage_Status(RetLstStatus, 3)
                    If UCase(Status) = ScanStat And UCase(lstSt) = ScanStat Then Exit Do
                End If
            Else
                If RetStatus <> "" Then
                    ' AxisNo 0 refreshes all axes from one reply; any other value refreshes only
                    ' the current axis.
                    If AxisNo = 0 Then
                        Call Set_CposAll(RetStatus, True, True)
                    Else
                        Call Set_Cpos(RetStatus, True, True)
                    End If
                    ' Bio devices carry the status in field 6 instead of field 3.
                    If Check_Bio_Dev(MarkType) Then
                        Status = SgObj(EnvNo).Get_Stage_Status(RetStatus, 6)
                    Else
                        Status = SgObj(EnvNo).Get_Stage_Status(RetStatus, 3)
                    End If
                    If UCase(Status) = ScanStat Then '04/09/15
                        ' Type 72 must see the ready character twice. The first match bumps cnt
                        ' and jumps past the timeout check; the second exits. For example, replies
                        ' "R" then "R" exit on the second poll.
                        If MarkType = 72 AndAlso cnt < 1 Then
                            cnt = cnt + 1
                            GoTo [CONTINUE]
                        Else
                            Exit Do
                        End If
                    End If
                End If
            End If

            ' Only a timeout reaches Wait_Ready_End here, returning False.
            If Check_Timer(ATime, Timer2, TimeOut) Then GoTo Wait_Ready_End
            If MarkType = 78 AndAlso Interface_Renamed = 2 Then
                System.Threading.Thread.Sleep(20)
            End If
[CONTINUE]: 
        Loop 

Wait_Ready_Exit: 
        Wait_Flg = False

        GoTo FuncEnd

Wait_Ready_End: 
        Wait_Flg = False
        Wait_Ready = False

FuncEnd: 
    End Function

    ''' <summary>
    ''' Works like Wait_Ready but uses StopTimeOut and reads status field 2 (field 1 for bio
    ''' devices). It has no axis-pair mode and stops the stage normally for a larger list of types.
    ''' Any recognised stopped, low-power or moving character ends the loop with True.
    ''' </summary>
    Public Function Wait_Stop() As Boolean
        Dim STR As String
        Dim Status As String
        Dim ATime As Object
        Dim Timer2 As Single
        Dim TimeOut As Single
        Dim StatusData As String

        If MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then
            If Mode_PGCHIT = False Then
                Wait_Stop = Wait_Stop_PGC
                Exit Function
            End If
        End If

        Wait_Stop = True

        If Not Check_Wait() Then GoTo FuncEnd

        TimeOut = EnvController.StopTimeOut(EnvNo)
        Select Case TimeOut '04/10/06
            Case Is <= 0
                GoTo Wait_Stop_Exit
        End Select
        Timer2 = DateAndTime.Timer
        ATime = Today

        Do
            System.Windows.Forms.Application.DoEvents()
            '2008.04.02
            If Move_Stop_Flg Then
                '2008.04.02
                If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Or MarkType = 33 Or MarkType = 31 Or MarkType = 32 Or MarkType = 34 Or _
                     MarkType = 62 Or MarkType = 63 Or MarkType = 64 Or MarkType = 65 Or MarkType = 66 Or MarkType = 67 Or _
                     MarkType = 68 Or MarkType = 69 Or MarkType = 70 Then '2008.04.02
                    StopStage()
                Else
                    StopStageEmergency() '2006.9.7
                End If
                Exit Do
            End If


            STR = SgObj(EnvNo).StatusQ '04/09/15
            ' An empty query string means there is nothing to send and is treated as failure.
            If STR = "" Then GoTo Wait_Stop_End
            If IOobj.SGIOWrite(STR) = False Then GoTo Wait_Stop_End

            If Interface_Renamed = 3 Then '03/10/22
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            StatusData = ""
            If IOobj.SGIORead(StatusData) = False Then GoTo Wait_Stop_End
            If Interface_Renamed = 3 Then '03/10/22
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo Wait_Stop_End
                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            If StatusData <> "" Then
                If AxisNo = 0 Then
                    Call Set_CposAll(StatusData, True, True)
                Else
                    Call Set_Cpos(StatusData, True, True)
                End If
                If Check_Bio_Dev(MarkType) Then
                    Status = SgObj(EnvNo).Get_Stage_Status(StatusData, 1)
                Else
                    Status = SgObj(EnvNo).Get_Stage_Status(StatusData, 2)
                End If
                If Status = "K" Then 'Stopped
                    Wait_Stop = True
                    Exit Do
                ElseIf Status = "L" Or Status = "M" Or Status = "W" Then   'Low power    20020128
                    Exit Do '20060123
                ElseIf Status >= "1" And Status <= "9" Or Status >= "A" And Status <= "E" Then 'Now Moving
                    Exit Do
                End If
            End If

            ' Any other status character, or an empty reply, keeps polling until the timeout
            ' returns False.
            If Check_Timer(ATime, Timer2, TimeOut) Then GoTo Wait_Stop_End
        Loop 

Wait_Stop_Exit: 
        Wait_Flg = False
        GoTo FuncEnd

Wait_Stop_End: 
        Wait_Flg = False
        Wait_Stop = False
FuncEnd: 
    End Function
#End Region
End Class
