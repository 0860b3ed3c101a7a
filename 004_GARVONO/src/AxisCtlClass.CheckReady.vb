' Sends command strings built by SGobj(EnvNo) through IOobj, reads the controller's reply and
' interprets it as a voltage, an acknowledgement or a readiness state. When Interface_Renamed is
' 3, every write/read pair is padded with WAIT_USB_STOPLISTEN sleeps and closed with
' SG_USBStopListen. Check_2Acc gates the one-shot routines, and these clear Acc_Flg on both their
' normal and ErrExt exits. Wait_Ready_PGC instead repeats a position query and a flag query until
' no axis flag is "1", a stop is requested or the controller timeout passes.
Imports System
Imports System.Threading
Partial Friend Class AxisCtlClass

    Public Function GetVolt() As String
        Dim sData_Renamed, rtnstr As String
        Dim Volt As Double
        Dim TempStr As String


        'WVjg|V
        GetVolt = "0"
        TempStr = ""

        ' Voltage is read only for MarkType 12, 13, 14, 31, 32, 33 and 34.
        If MarkType <> 12 And MarkType <> 13 And MarkType <> 14 And MarkType <> 33 And MarkType <> 31 And MarkType <> 32 And MarkType <> 34 Then Exit Function
        If Check_2Acc() = False Then Exit Function


        rtnstr = SGobj(EnvNo).Volt(AxisNo)
        If rtnstr = "" Then GoTo ErrExt
        If IOobj.SGIOWrite(rtnstr) = False Then GoTo ErrExt
        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
        If IOobj.SGIORead(TempStr) = False Then GoTo ErrExt
        If Interface_Renamed = 3 Then
            Thread.Sleep(WAIT_USB_STOPLISTEN)
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrExt
            Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If


        sData_Renamed = TempStr
        ' A non-numeric reply such as "ERR" also yields "0", so callers cannot tell a failure from
        ' a true zero reading.
        If Not IsNumeric(sData_Renamed) Then
            GoTo ErrExt
        Else
            Volt = CDbl(sData_Renamed)
        End If


        Acc_Flg = False
        ' The reply is round-tripped through Double, so "12.50" is returned as "12.5".
        GetVolt = CStr(Volt)


        Exit Function


ErrExt:
        Acc_Flg = False
        GetVolt = CStr(0)
        Exit Function


    End Function

    Public Function KTrackMode(ByRef Mode As Boolean) As Boolean
        Dim rtnstr, WS As String
        ' The default True means an unsupported MarkType or a failed Check_2Acc is reported as
        ' success.
        KTrackMode = True
        WS = ""

        If MarkType <> 12 And MarkType <> 13 And MarkType <> 14 And MarkType <> 33 And MarkType <> 31 And MarkType <> 32 And MarkType <> 34 Then Exit Function

        If Check_2Acc() = False Then Exit Function

        ' Wait_Ready must succeed both before the command is sent and after it is handled, or the
        ' call returns False.
        If Wait_Ready() = False Then GoTo ErrExt

        rtnstr = SGobj(EnvNo).TrackMode(Mode)
        If rtnstr = "" Then GoTo ErrExt
        If IOobj.SGIOWrite(rtnstr) = False Then GoTo ErrExt
        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)

        'SGDK72Al[hEoO
        If AnsMode = True Then
            If IOobj.SGIORead(WS) = False Then GoTo ErrExt
            If Interface_Renamed = 3 Then
                Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrExt
                Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If

            ' The check is a case-insensitive substring search, so "ok" anywhere in the reply
            ' passes and any reply without it fails.
            If InStr(1, UCase(WS), "OK") = 0 Then GoTo ErrExt
        End If

        If Wait_Ready() = False Then GoTo ErrExt

        Acc_Flg = False

        Exit Function

ErrExt:
        Acc_Flg = False
        KTrackMode = False
        Exit Function
    End Function

    Public Function Check_Ready() As Boolean
        Dim SData_Renamed, rtnstr, WS As String
        Dim Status_ReadyCode As String
        Dim Ax As Short

        ' MarkType 73 to 75 without Mode_PGCHIT delegate to Check_Ready_PGC and jump to EndExt,
        ' which skips this routine's Acc_Flg reset because Check_Ready_PGC clears it itself.
        If MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then
            If Mode_PGCHIT = False Then
                Dim rtn As Boolean
                rtn = Check_Ready_PGC()
                Check_Ready = rtn
                GoTo EndExt
            End If
        End If


        If Check_2Acc() = False Then Exit Function

        ' Devices where Check_OPT_Dev is True are queried per axis (GrpNo for MarkType 52 and 53)
        ' and count as ready on "N". All others use the plain status query and count as ready on
        ' "R".
        If Check_OPT_Dev(MarkType) = True Then
            If MarkType = 52 Or MarkType = 53 Then
                Ax = GrpNo
            Else
                Ax = AxisNo
            End If
            Status_ReadyCode = "N"
            rtnstr = SGobj(EnvNo).StatusQ(Ax)
        Else
            Status_ReadyCode = "R"
            rtnstr = SGobj(EnvNo).StatusQ
        End If
        If rtnstr = "" Then GoTo ErrExt
        If IOobj.SGIOWrite(rtnstr) = False Then GoTo ErrExt
        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
        SData_Renamed = ""
        If IOobj.SGIORead(SData_Renamed) = False Then GoTo ErrExt
        If Interface_Renamed = 3 Then
            Thread.Sleep(WAIT_USB_STOPLISTEN)
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrExt
            Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        If SData_Renamed <> "" Then

            ' The field index passed to Get_Stage_Status is 6 for Bio devices and 3 otherwise. An
            ' empty reply or a non-matching field leaves the result False without going through
            ' ErrExt.
            If Check_Bio_Dev(MarkType) = True Then
                rtnstr = SGobj(EnvNo).Get_Stage_Status(SData_Renamed, 6)
            Else
                rtnstr = SGobj(EnvNo).Get_Stage_Status(SData_Renamed, 3)
            End If

            If UCase(rtnstr) = Status_ReadyCode Then Check_Ready = True

        End If

        Acc_Flg = False

        Exit Function

ErrExt:
        Acc_Flg = False
        Check_Ready = False
        Exit Function

EndExt:

    End Function

    Public Function Check_Ready_PGC() As Boolean
        Dim SData_Renamed, rtnstr, DelSData_Renamed As String
        Dim Delim() As String
        Dim Ax As Short
        If Check_2Acc() = False Then Exit Function

        rtnstr = SGobj(EnvNo).Status2
        If rtnstr = "" Then GoTo ErrExt
        If IOobj.SGIOWrite(rtnstr) = False Then GoTo ErrExt
        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
        SData_Renamed = ""
        If IOobj.SGIORead(SData_Renamed) = False Then GoTo ErrExt
        If Interface_Renamed = 3 Then
            Thread.Sleep(WAIT_USB_STOPLISTEN)
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrExt
            Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If
        If SData_Renamed = "" Then
            'G[
        Else

            ' Readiness is True only when no comma-separated flag is exactly "1". For example,
            ' "0,0,0" gives True and "0,1,0" gives False. An empty reply leaves the default False.
            DelSData_Renamed = SData_Renamed
            ' The reply is cut at IOobj.Delimiter first, because a terminator attached to the last
            ' flag would make it differ from "1".
            DelDelimiter(DelSData_Renamed, SData_Renamed)

            Check_Ready_PGC = True
            Delim = Split(SData_Renamed, ",")

            For Ax = 0 To UBound(Delim)
                If Delim(Ax) = "1" Then
                    Check_Ready_PGC = False
                    Exit For
                End If
            Next
        End If

        Acc_Flg = False
        Exit Function

ErrExt:
        Acc_Flg = False
        Check_Ready_PGC = False
        Exit Function

    End Function

    ''' <summary>
    ''' Copies SSS up to, but not including, the first IOobj.Delimiter into DelSSS, or copies it
    ''' whole if there is none. Callers pass a copy as SSS and the original variable as DelSSS, so
    ''' the reply is trimmed in place. For example, "0,1" followed by the delimiter becomes "0,1".
    ''' </summary>
    Private Sub DelDelimiter(ByRef SSS As String, ByRef DelSSS As String)
        Dim Pos As Short

        Pos = InStr(SSS, IOobj.Delimiter)
        If Pos = 0 Then
            '}`^htB
            DelSSS = SSS
        Else
            DelSSS = Mid(SSS, 1, Pos - 1)
        End If
    End Sub

    Public Function Wait_Ready_PGC() As Boolean
        Dim SData_Renamed, rtnstr, DelSData_Renamed As String
        Dim Delim() As String
        Dim Ax As Short
        Dim Start, TimeOutSec As Single
        Dim Flg As Boolean
        Dim StartDate As Object

        ' Returns True at once, with no polling, when Check_Wait fails or the configured timeout
        ' is zero or negative.
        Wait_Ready_PGC = True
        If Check_Wait() = False Then Exit Function
        TimeOutSec = EnvController.CmdTimeOut(EnvNo)
        If TimeOutSec <= 0 Then Exit Function
        ' Start (the Timer value in seconds) and StartDate are passed with TimeOutSec to
        ' Check_Timer on every pass. A True result from it ends the wait through ErrExt.
        Start = DateAndTime.Timer
        StartDate = Today

        Do
            ' Queued window messages are processed on each pass before Move_Stop_Flg is tested.
            System.Windows.Forms.Application.DoEvents()


            'fbvOs
            If Move_Stop_Flg = True Then
                ' A stop request issues StopStageEmergency and leaves the loop as a success,
                ' returning True.
                StopStageEmergency()
                Exit Do
            End If


            ' Each pass first reads status to refresh positions, using Set_CposAll when AxisNo is
            ' 0 and Set_Cpos otherwise. It then reads the busy flags.
            rtnstr = SGobj(EnvNo).StatusQ
            If rtnstr = "" Then GoTo ErrExt
            If IOobj.SGIOWrite(rtnstr) = False Then GoTo ErrExt
            If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
            SData_Renamed = ""
            If IOobj.SGIORead(SData_Renamed) = False Then GoTo ErrExt
            If Interface_Renamed = 3 Then
                Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrExt
                Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If
            If SData_Renamed <> "" Then
                DelSData_Renamed = SData_Renamed
                DelDelimiter(DelSData_Renamed, SData_Renamed)
                If AxisNo = 0 Then
                    Set_CposAll(SData_Renamed, True, True)        '_CX,Y,Z,U,ÀW?
                Else
                    Set_Cpos(SData_Renamed, True, True)              '_CX,Y,Z,U,ÀW?
                End If
            End If

            rtnstr = SGobj(EnvNo).Status2
            If rtnstr = "" Then GoTo ErrExt
            If IOobj.SGIOWrite(rtnstr) = False Then GoTo ErrExt
            If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
            SData_Renamed = ""
            If IOobj.SGIORead(SData_Renamed) = False Then GoTo ErrExt
            If Interface_Renamed = 3 Then
                Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrExt
                Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If
            If SData_Renamed = "" Then
                'G[
            Else
                DelSData_Renamed = SData_Renamed
                DelDelimiter(DelSData_Renamed, SData_Renamed)

                Delim = Split(SData_Renamed, ",")
                Flg = False
                For Ax = 0 To UBound(Delim)
                    If Delim(Ax) = "1" Then
                        Flg = True
                        Exit For
                    End If
                Next
                ' Only a reply whose flags contain no "1" ends the wait. An empty flag reply
                ' simply polls again until the timeout.
                If Flg = False Then
                    Exit Do
                End If
            End If

            If Check_Timer(StartDate, Start, TimeOutSec) = True Then
                GoTo ErrExt
            End If
        Loop

        ' Wait_Flg is cleared on both the success and the error exit.
        Wait_Flg = False

        Exit Function

ErrExt:
        Wait_Flg = False
        Wait_Ready_PGC = False
        Exit Function

    End Function
End Class
