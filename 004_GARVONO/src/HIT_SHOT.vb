''' <summary>
''' Builds the text command strings for a four-axis stage controller; each public function returns
''' one command and sends nothing. Most builders share one shape: a command letter, a colon, then
''' either the axis number or "W" when AxisCW (0) addresses all four axes, followed by the
''' parameters. Signed positions are split into a direction part, obtained by passing the signed
''' value to GetAxisDir, and the absolute value after "P". Wait, OutputTrigger and OutputIO
''' substitute fixed defaults for out-of-range numbers, and every Select Case builder returns an
''' empty string for a selector it does not handle. The two Get_ functions work the other way,
''' handing a status string to PGCCom and returning the field it extracts.
''' </summary>
Friend Class HIT_SHOT

#Region "Constant Definitions"

    '======================
    '  Constant Definitions
    '======================

    Const MaxAxis As Short = 4

#End Region

#Region "Global Enum Objects"

    ''' <summary>
    ''' Axis numbers without the all-axes member; used only where a single axis must be picked out
    ''' of a status reply.
    ''' </summary>
    Enum AxisNumber4 As Integer
        AxisCn1 = 1
        AxisCn2
        AxisCn3
        AxisCn4
    End Enum

    ''' <summary>
    ''' AxisCW = 0 is the member every builder tests first: it switches to the "W" form that carries
    ''' values for all four axes, while 1 to 4 are written into the command as digits.
    ''' </summary>
    Enum AxisNumber4W As Integer
        AxisC1 = 1
        AxisC2
        AxisC3
        AxisC4
        AxisCW = 0
    End Enum

    Enum ProgramNo As Integer
        Number1 = 1
        Number2
    End Enum

    Enum TriggerFunction As Integer
        tTimer = 1
        tPulse
        tStop
        tOut
    End Enum

    ''' <summary>
    ''' These values are out of order and leave gaps. iSubVersion (12, "?:-") and iLogicalPosition
    ''' (15, "?:L") carry the names HIT8 uses for them.
    ''' </summary>
    Enum xInsideInformation As Integer
        iVersion = 1
        iPulse
        iDivide = 13
        iSpeed = 3
        ''' <summary>
        ''' InsideInformation matches these by value, and iOrgSpeed (10) has no case there, so
        ''' passing it yields an empty string.
        ''' </summary>
        iOrgSpeed = 10
        iName = 11
        iMode = 14
        iSubVersion = 12
        iLogicalPosition = 15
    End Enum

    ''' <summary>
    ''' Each member's value is the division count itself, and DivisionCount writes it into the
    ''' command as that integer.
    ''' </summary>
    Enum Division As Integer
        Full = 1
        Half = 2
        Division4 = 4
        Division5 = 5
        Division8 = 8
        Division10 = 10
        Division20 = 20
        Division25 = 25
        Division40 = 40
        Division50 = 50
        Division80 = 80
        Division100 = 100
        Division125 = 125
        Division200 = 200
        Division250 = 250
    End Enum

    ''' <summary>
    ''' RemoteControl handles only PgNumber through PgPauseOff; Remote, Host, PgCompNo, PgCompYes,
    ''' TrgNo and TrgYes fall to its empty-string case.
    ''' </summary>
    Enum ProgramFunction As Integer
        Remote = 1
        Host
        PgNumber
        PgStart
        PgEnd
        PgPauseOn
        PgPauseOff
        PgCompNo
        PgCompYes
        TrgNo
        TrgYes
    End Enum

    Enum LoadDir As Integer
        UpLoad = 0
        DownLoad
    End Enum

    Enum FcmdFunction As Integer
        Program = 1
        MemorySW
    End Enum

    Enum HITShotType As Integer
        HITShot = 3
    End Enum
#End Region

#Region "Global Variable"
    ''' <summary>
    ''' Holds the MarkType value as a Short; New sets it to HITShot (3), the only member of
    ''' HITShotType.
    ''' </summary>
    Dim MarkKind As Short

    Private Sub Class_Initialize_Renamed()
        MarkKind = HITShotType.HITShot
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
#End Region

#Region "Global Classes"

    '================
    '   Classes
    '================ 

    Public Property MarkType() As HITShotType
        Get
            ' Converts the stored Short back to the enum, so any Short assigned through the setter
            ' is returned unchanged.
            Return CType(MarkKind, HITShotType)
        End Get
        Set(ByVal Value As HITShotType)
            MarkKind = CShort(Value)
        End Set
    End Property

    ''' <summary>
    ''' AxisC2 gives "H:2" and AxisCW gives "H:W"; the result does not depend on Dir_Renamed.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As AxisNumber4W, Optional ByRef Dir_Renamed As Boolean = True) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "H:W"
        Else
            Return "H:" + CStr(CType(Axis, Integer))
        End If
    End Function
    ''' <summary>
    ''' For one axis only Value1 is written, so AxisC1 with -500 gives "M:1", then GetAxisDir(-500),
    ''' then "P500". In the W form, each omitted value defaults to 0 and still adds its direction
    ''' part and "P0", so the command always carries four groups.
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "M:W" + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1)) + GetAxisDir(value2) + "P" + CStr(Math.Abs(value2)) + GetAxisDir(value3) + "P" + CStr(Math.Abs(value3)) + GetAxisDir(value4) + "P" + CStr(Math.Abs(value4))
        Else
            Return "M:" + CStr(CType(Axis, Integer)) + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1))
        End If
    End Function
    ''' <summary>
    ''' Same layout as MoveRelativity with the letter "A"; value1 to value4 map to axes 1 to 4 in
    ''' the W form.
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "A:W" + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1)) + GetAxisDir(value2) + "P" + CStr(Math.Abs(value2)) + GetAxisDir(value3) + "P" + CStr(Math.Abs(value3)) + GetAxisDir(value4) + "P" + CStr(Math.Abs(value4))
        Else
            Return "A:" + CStr(CType(Axis, Integer)) + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1))
        End If
    End Function
    ''' <summary>
    ''' Uses the same signed-value layout as the move commands with the letter "Z", so one value per
    ''' axis is always sent.
    ''' </summary>
    Public Function ClearOrigin(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "Z:W" + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1)) + GetAxisDir(value2) + "P" + CStr(Math.Abs(value2)) + GetAxisDir(value3) + "P" + CStr(Math.Abs(value3)) + GetAxisDir(value4) + "P" + CStr(Math.Abs(value4))
        Else
            Return "Z:" + CStr(CType(Axis, Integer)) + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1))
        End If
    End Function
    ''' <summary>
    ''' Always uses the "W" form and writes four signed groups in this order: end X, end Y, centre
    ''' X, centre Y.
    ''' </summary>
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        Return "E:W" + GetAxisDir(EndX) + "P" + CStr(Math.Abs(EndX)) + GetAxisDir(EndY) + "P" + CStr(Math.Abs(EndY)) + GetAxisDir(CenX) + "P" + CStr(Math.Abs(CenX)) + GetAxisDir(CenY) + "P" + CStr(Math.Abs(CenY))
    End Function
    ''' <summary>
    ''' Two signed groups, end X then end Y, under the "K:W" prefix.
    ''' </summary>
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        Return "K:W" + GetAxisDir(EndX) + "P" + CStr(Math.Abs(EndX)) + GetAxisDir(EndY) + "P" + CStr(Math.Abs(EndY))
    End Function
    ''' <summary>
    ''' The booleans go through GetAxisDir2 and no distance is sent; in the single-axis form only
    ''' Dir1 is used and Dir2 to Dir4 are ignored.
    ''' </summary>
    Public Function Jog(ByRef Axis As AxisNumber4W, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + GetAxisDir2(Dir3) + GetAxisDir2(Dir4)
        Else
            Return "J:" & CStr(CType(Axis, Integer)) + GetAxisDir2(Dir1)
        End If
    End Function
    Public Function Go() As String
        Return "G:"
    End Function
    Public Function ReturnLogicalOrigin(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "R:W"
        Else
            Return "R:" + CStr(CType(Axis, Integer))
        End If
    End Function
    ''' <summary>
    ''' Takes no axis and always returns "L:E", unlike StopStage, which addresses a single axis or
    ''' the W form.
    ''' </summary>
    Public Function StopStageEmergency() As String
        Return "L:E"
    End Function
    Public Function StopStage(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "L:W"
        Else
            Return "L:" + CStr(CType(Axis, Integer))
        End If
    End Function
    ''' <summary>
    ''' Each axis takes an S, F and R triple, all written as absolute values. AxisC3 with 100, 2000
    ''' and 50 gives "D:3S100F2000R50". In the W form, axes 2 to 4 fall back to 1000, 5000 and 200
    ''' when not given.
    ''' </summary>
    Public Function Speed(ByRef Axis As AxisNumber4W, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "D:WS" + CStr(Math.Abs(Slow1)) + "F" + CStr(Math.Abs(Fast1)) + "R" + CStr(Math.Abs(Rate1)) + "S" + CStr(Math.Abs(Slow2)) + "F" + CStr(Math.Abs(Fast2)) + "R" + CStr(Math.Abs(Rate2)) + "S" + CStr(Math.Abs(Slow3)) + "F" + CStr(Math.Abs(Fast3)) + "R" + CStr(Math.Abs(Rate3)) + "S" + CStr(Math.Abs(Slow4)) + "F" + CStr(Math.Abs(Fast4)) + "R" + CStr(Math.Abs(Rate4))
        Else
            Return "D:" + CStr(CType(Axis, Integer)) + "S" + CStr(Math.Abs(Slow1)) + "F" + CStr(Math.Abs(Fast1)) + "R" + CStr(Math.Abs(Rate1))
        End If
    End Function
    Public Function ResetAlarm(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            Return "U:W"
        Else
            Return "U:" + CStr(CType(Axis, Integer))
        End If
    End Function
    Public Function Wait(ByRef wTime As Short) As String
        ' Values outside 1 to 2550 become "W:1" rather than raising an error, so 0 and 3000 both
        ' give "W:1", while 300 gives "W:300".
        If (wTime < 1 Or wTime > 2550) Then
            Return "W:1"
        Else
            Return "W:" + CStr(CType(wTime, Integer))
        End If
    End Function
    ''' <summary>
    ''' Timer_Renamed, Axis and Pulse matter only for the function that uses them: the timer for
    ''' tTimer, and the axis and pulse for tPulse. tStop and tOut take no arguments.
    ''' </summary>
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As AxisNumber4W = AxisNumber4W.AxisC1, Optional ByRef Pulse As Short = 100) As String
        Dim command As String = ""
        Select Case Func
            Case TriggerFunction.tTimer
                ' A timer outside 1 to 10000 falls back to "T:T1".
                If (Timer_Renamed < 1 Or Timer_Renamed > 10000) Then
                    command = ("T:T1")
                Else
                    command = "T:T" + CStr(CType(Timer_Renamed, Integer))
                End If
            Case TriggerFunction.tPulse
                ' Only axes 1 and 2 with a pulse of 2 to 30000 pass; AxisC2 with 500 gives
                ' "T:P2P500", and AxisC3, AxisCW or a pulse of 1 all produce the fixed "T:P1P100".
                If ((Axis <> AxisNumber4W.AxisC1 And Axis <> AxisNumber4W.AxisC2) Or ((Pulse < 2) Or (Pulse > 30000))) Then
                    command = ("T:P1P100")
                Else
                    command = "T:P" + CStr(CType(Axis, Integer)) + "P" + CStr(CType(Pulse, Integer))
                End If
            Case TriggerFunction.tStop
                command = ("T:S")
            Case TriggerFunction.tOut
                command = ("T:M")
        End Select
        ' command starts as "", so a Func value matching no case returns an empty string.
        OutputTrigger = command
    End Function
    Public Function FreeHold(ByRef Axis As AxisNumber4W, ByRef Mode As Boolean) As String
        If Axis = AxisNumber4W.AxisCW Then
            ' In VB True converts to -1, so -Mode is 1 for True and 0 for False; True gives
            ' "C:W1", and AxisC3 with False gives "C:30".
            Return "C:W" & CType(Math.Abs(-Mode), Integer)
        Else
            Return "C:" & CType(Axis, Integer) & CType(Math.Abs(-Mode), Integer)
        End If
    End Function
    Public Function DivisionCount(ByRef Axis As AxisNumber4W, ByRef DivNum As Division) As String
        If Axis = AxisNumber4W.AxisCW Then
            ' The W form writes the digit 1 in front of the count instead of "W", so Half gives
            ' "S:12", while AxisC2 with Division20 gives "S:220".
            Return "S:1" & CType(DivNum, Integer)
        Else
            Return "S:" & CType(Axis, Integer) & CType(DivNum, Integer)
        End If
    End Function
    Public Function StatusQ() As String
        Return "Q:"
    End Function
    Public Function Status2() As String
        Return "!:"
    End Function
    Public Function Status3() As String
        Return "Q:S"
    End Function
    ''' <summary>
    ''' Axis is read only for iPulse, iDivide and iSpeed, where AxisCW selects the "W" suffix; the
    ''' other queries take no argument.
    ''' </summary>
    Public Function InsideInformation(ByRef Func As xInsideInformation, Optional ByRef Axis As AxisNumber4W = AxisNumber4W.AxisC1, Optional ByRef MemNumber As Short = 1) As String
        Select Case Func
            Case xInsideInformation.iVersion
                Return "?:V"
            Case xInsideInformation.iSubVersion
                Return "?:-"
            Case xInsideInformation.iPulse
                If Axis = AxisNumber4W.AxisCW Then
                    Return "?:PW"
                Else
                    Return "?:P" & CType(Axis, Integer)
                End If
            Case xInsideInformation.iDivide
                If Axis = AxisNumber4W.AxisCW Then
                    Return "?:SW"
                Else
                    Return "?:S" & CType(Axis, Integer)
                End If
            Case xInsideInformation.iSpeed
                If Axis = AxisNumber4W.AxisCW Then
                    Return "?:DW"
                Else
                    Return "?:D" & CType(Axis, Integer)
                End If
            Case xInsideInformation.iName
                Return "?:N"
            Case xInsideInformation.iMode
                Return "?:Z"
            Case xInsideInformation.iLogicalPosition
                Return "?:L"
            Case Else : Return ""
        End Select
    End Function
    Public Function InputIO() As String
        Return "I:"
    End Function
    ''' <summary>
    ''' Accepts 0 to 15 and writes it as a decimal number; anything outside that range sends "O:0".
    ''' </summary>
    Public Function OutputIO(ByRef OutData As Short) As String
        If OutData < 0 Or OutData > 15 Then
            Return "O:0"
        Else
            Return "O:" + CStr(CType(OutData, Integer))
        End If
    End Function
    ''' <summary>
    ''' PgNumber is written only by the PgNumber case, so Number2 gives "P:P2". Pause on maps to
    ''' "U0" and pause off to "U1".
    ''' </summary>
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String
        Select Case Func
            Case ProgramFunction.PgNumber
                Return "P:P" + CStr(CType(PgNumber, Integer))
            Case ProgramFunction.PgStart
                Return "P:S"
            Case ProgramFunction.PgEnd
                Return "P:E"
            Case ProgramFunction.PgPauseOn
                Return "P:U0"
            Case ProgramFunction.PgPauseOff
                Return "P:U1"
            Case Else : Return ""
        End Select
    End Function
    ''' <summary>
    ''' For Program, the program number goes between "P" and the direction letter, so Number1 with
    ''' DownLoad gives "F:P1D". MemorySW ignores PgNumber.
    ''' </summary>
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As LoadDir, ByRef PgNumber As ProgramNo) As String
        Select Case Func
            Case FcmdFunction.Program
                If Load = LoadDir.UpLoad Then
                    Return "F:P" + CStr(CType(PgNumber, Integer)) + "U"
                Else
                    Return "F:P" + CStr(CType(PgNumber, Integer)) + "D"
                End If
            Case FcmdFunction.MemorySW
                If Load = LoadDir.UpLoad Then
                    Return "F:MU"
                Else
                    Return "F:MD"
                End If
            Case Else : Return ""
        End Select

    End Function
    ''' <summary>
    ''' PGCCom extracts the value for the chosen axis from the status text, and every space is then
    ''' removed from it before it is returned.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As AxisNumber4) As String
        Dim data As String = PGCCom.in4Get_Coordinate_Value(Qstatus, Axes)
        Dim temp As String = data.Replace(" ", "")
        Return temp
    End Function
    ''' <summary>
    ''' Returns the PGCCom result as it is, without trimming it like Get_Coordinate_Value does.
    ''' </summary>
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim data As String = PGCCom.in4Get_Stage_Status(Qstatus, ACKNumber)
        Return data
    End Function
    ''' <summary>
    ''' Only 0 and 1 produce a command; any other Short returns an empty string.
    ''' </summary>
    Public Function ChangeMode(ByRef Mode As Short) As String
        Select Case Mode
            Case 0
                Return "Z:0"
            Case 1
                Return "Z:1"
            Case Else : Return ""
        End Select
    End Function
#End Region

End Class
