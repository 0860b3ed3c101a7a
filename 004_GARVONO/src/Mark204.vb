''' <summary>
''' Builds the text commands for a stage controller with up to four axes. Each function only returns
''' a string and sends nothing, so the caller must pass the result to the port. Most axis-addressed
''' builders share one dispatch: axis 0 (Wa) gives a "W" form that carries values for all four axes,
''' 1 to 4 gives a single-axis form that uses only the first value, and any other number gives an
''' empty string, which callers must treat as a rejected command. Signed values are split into a
''' direction part from the GetAxisDir helpers and a magnitude written with Math.Abs after "P". The
''' one piece of instance state, MarkKind, is set in the constructor and exposed through MarkType,
''' but none of the builders read it.
''' </summary>
Friend Class Mark204
    ''' <summary>
    ''' Exposed read-only through Max_Axis; the range checks below bound axis numbers with
    ''' AxisType.A1 and AxisType.A4 rather than with this constant.
    ''' </summary>
    Private Const MaxAxis As Short = 4

    ''' <summary>
    ''' Holds a Mark204Type value as a Short; Class_Initialize_Renamed sets it to Mark204SP, and
    ''' MarkType reads and writes it.
    ''' </summary>
    Private MarkKind As Short

    Enum Mark204Type
        Mark204SP = 24
        Mark204SPMS = 10
        Mark204AM = 9
        Mark204AMMS = 11
    End Enum

    ''' <summary>
    ''' Axis numbers as the builders write them; Wa (0) is all axes.
    ''' </summary>
    Enum AxisType
        Wa = 0
        ''' <summary>
        ''' Only A1 and A4 are named, so axes 2 and 3 are accepted as plain Short values because
        ''' they fall between these two bounds.
        ''' </summary>
        A1 = 1
        A4 = 4
    End Enum

    ''' <summary>
    ''' Called from New, so every instance starts with MarkKind equal to Mark204SP until MarkType is
    ''' set.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        MarkKind = Mark204Type.Mark204SP
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' The setter stores any value without checking it against the Mark204Type members.
    ''' </summary>
    Public Property MarkType() As Mark204Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As Mark204Type)
            MarkKind = Value
        End Set
    End Property

    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property


    ''' <summary>
    ''' Axis 3 gives "H:3", axis 0 gives "H:W", and axis 5 or -1 gives the empty string.
    ''' </summary>
    Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        If Axis = AxisType.Wa Then
            ReturnOrigin = "H:W"
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            ReturnOrigin = "H:" & CStr(Axis)
        Else
            ReturnOrigin = ""
        End If
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:ReturnLogicalOrigin
    'Function:Perform a single axis or linear interpolation movement which changes the mechanical 
    '         origin points of the controller’s coordinates as origin points in logic, 
    '         Move unit is pulse.
    'Parameter: 
    '       ByRef Axis As Short - Axis
    'Return Value:Control Program
    Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        ' Same dispatch as ReturnOrigin with the "R" prefix: 0 gives "R:W", 2 gives "R:2", and
        ' anything outside 0 to 4 gives "".
        If Axis = AxisType.Wa Then
            ReturnLogicalOrigin = "R:W"
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            ReturnLogicalOrigin = "R:" & CStr(Axis)
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:Go
    'Function:Perform a single axis or linear interpolation movement. 
    '         change coordinates as the coordinates which movement has occurred
    'Parameter: 
    '       No
    'Return Value:Control Program
    Function Go() As String
        ' Takes no axis, so the same "G:" text is produced on every call.
        Go = "G:"
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:MoveRelativity
    'Function:Perform a single axis or linear interpolation relative movement 
    '         which based on present coordinates.
    'Parameter: 
    '       ByRef Axis As Short - Axis
    '       ByRef Value1 As Double - The value of X-axis (pulse)
    '       Optional ByRef value2 As Double - The value of Y-axis 
    '       Optional ByRef value3 As Double - The value of Z-axis 
    '       Optional ByRef value4 As Double - The value of U-axis 
    'Return Value:Control Program
    Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
        ' In the all-axes form, each of the four values becomes its direction text from
        ' GetAxisDir3, then "P", then its magnitude. For example, Value1 = -1500 contributes
        ' GetAxisDir3(-1500) & "P1500". Unset optional values default to 0 and still emit a "P0"
        ' group.
        If Axis = AxisType.Wa Then
            MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir3(value2) & "P" & CStr(Math.Abs(value2)) & GetAxisDir3(value3) & "P" & CStr(Math.Abs(value3)) & GetAxisDir3(value4) & "P" & CStr(Math.Abs(value4))

        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            ' The single-axis form writes only Value1, so value2 to value4 are ignored. Because
            ' CStr formats the Double as it is, a fractional pulse count is written with its
            ' fractional part.
            MoveRelativity = "M:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            MoveRelativity = ""
        End If
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:MoveAbsolutely
    'Function:Perform a single axis or linear interpolation absolute movement 
    '         which based on present coordinates.
    'Parameter: 
    '       ByRef Axis As Short - Axis
    '       ByRef Value1 As Double - The value of X-axis (pulse)
    '       Optional ByRef value2 As Double - The value of Y-axis 
    '       Optional ByRef value3 As Double - The value of Z-axis 
    '       Optional ByRef value4 As Double - The value of U-axis 
    'Return Value:Control Program
    Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
        ' Same layout as MoveRelativity with the "A:" prefix: four signed groups for Wa, or one
        ' group for axes 1 to 4.
        If Axis = AxisType.Wa Then
            MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir3(value2) & "P" & CStr(Math.Abs(value2)) & GetAxisDir3(value3) & "P" & CStr(Math.Abs(value3)) & GetAxisDir3(value4) & "P" & CStr(Math.Abs(value4))

        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            MoveAbsolutely = ""
        End If
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:StopStageEmergency
    'Function:Emergency brake movement 
    '         Not change controller’s coordinates and clear the completion flag.
    'Parameter: 
    '       No
    'Return Value:Control Program
    Function StopStageEmergency() As String
        ' Takes no axis, so this emergency stop text is the same on every call; use StopStage for
        ' a selected axis.
        StopStageEmergency = "L:E"
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:StopStage
    'Function:Stop movement of specified axis.
    '         Not update coordinate position
    'Parameter: 
    '       ByRef Axis As Short - Axis
    'Return Value:Control Program
    Function StopStage(ByRef Axis As Short) As String
        ' Axis 0 stops all axes with "L:W", 1 to 4 stop one axis, and any other number gives "".
        If Axis = AxisType.Wa Then
            StopStage = "L:W"
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            StopStage = "L:" & CStr(Axis)
        Else
            StopStage = ""
        End If
    End Function


    Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        If Axis = AxisType.Wa Then
            ' CInt(True) is -1 in Visual Basic, and Math.Abs turns it into 1, so Mode True gives
            ' "C:W1" and False gives "C:W0". For axis 2 with Mode False, the single-axis branch
            ' gives "C:20".
            FreeHold = "C:W" & CStr(CShort(Math.Abs(CInt(Mode))))
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            FreeHold = "C:" & CStr(Axis) & CStr(CShort(Math.Abs(CInt(Mode))))
        Else
            FreeHold = ""
        End If
    End Function


    ''' <summary>
    ''' Each direction flag is turned into text by GetAxisDir2. Dir2 to Dir4 default to True and
    ''' matter only in the all-axes form.
    ''' </summary>
    Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        If Axis = AxisType.Wa Then
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + GetAxisDir2(Dir3) + GetAxisDir2(Dir4)
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
    End Function


    Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        ' All twelve values are checked even for a single-axis call, so an out-of-range Slow2 also
        ' blocks a call for axis 1. Slow and Fast must be 1 to 500000 and Rate 0 to 1000, and the
        ' defaults 1000, 5000 and 200 fall inside these limits. Slow is not compared with Fast.
        If Slow1 < 1 Or Slow1 > 500000 Or (Fast1 < 1 Or Fast1 > 500000) Or (Rate1 < 0 Or Rate1 > 1000) Or (Slow2 < 1 Or Slow2 > 500000) Or (Fast2 < 1 Or Fast2 > 500000) Or (Rate2 < 0 Or Rate2 > 1000) Or (Slow3 < 1 Or Slow3 > 500000) Or (Fast3 < 1 Or Fast3 > 500000) Or (Rate3 < 0 Or Rate3 > 1000) Or (Slow4 < 1 Or Slow4 > 500000) Or (Fast4 < 1 Or Fast4 > 500000) Or (Rate4 < 0 Or Rate4 > 1000) Then
            Speed = ""
        Else
            If Axis = AxisType.Wa Then
                ' Writes four S/F/R triplets after "D:W", in axis order 1 to 4. Math.Abs has no
                ' effect here because the check above already rejects negatives.
                Speed = "D:WS" & CStr(Math.Abs(Slow1)) & "F" & CStr(Math.Abs(Fast1)) & "R" & CStr(Math.Abs(Rate1)) & "S" & CStr(Math.Abs(Slow2)) & "F" & CStr(Math.Abs(Fast2)) & "R" & CStr(Math.Abs(Rate2)) & "S" & CStr(Math.Abs(Slow3)) & "F" & CStr(Math.Abs(Fast3)) & "R" & CStr(Math.Abs(Rate3)) & "S" & CStr(Math.Abs(Slow4)) & "F" & CStr(Math.Abs(Fast4)) & "R" & CStr(Math.Abs(Rate4))
            ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
                ' Axis 1 with Slow1 = 500, Fast1 = 5000 and Rate1 = 100 gives "D:1S500F5000R100".
                Speed = "D:" & CStr(Axis) & "S" & CStr(Math.Abs(Slow1)) & "F" & CStr(Math.Abs(Fast1)) & "R" & CStr(Math.Abs(Rate1))
            Else
                Speed = ""
            End If
        End If
    End Function


    Function StatusQ() As String
        ' The controller's reply to this query is the text that Get_Coordinate_Value and
        ' Get_Stage_Status take as Qstatus.
        StatusQ = "Q:"
    End Function


    Function Status2() As String
        Status2 = "!:"
    End Function


    Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        ' Passes the reply, the constant 4 (the same value as MaxAxis) and the axis to
        ' inGet_Coordinate_Value, and returns its result unchanged.
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 4, Axis)
    End Function


    Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        ' Passes the reply with the same constant 4 and the ACK number to inGet_Stage_Status.
        Get_Stage_Status = inGet_Stage_Status(Qstatus, 4, ACKNumber)
    End Function


    ''' <summary>
    ''' Axis is used only for the pulse, speed, relative and absolute queries. Their non-Wa branch
    ''' does not range-check it, so Axis 7 gives "?:P7". A Func value outside the listed cases gives
    ''' "".
    ''' </summary>
    Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        Select Case Func
            Case InsideInfo.iVersion
                InsideInformation = "?:V"
            Case InsideInfo.iOutputValue
                InsideInformation = "?:O"
            Case InsideInfo.iSettingW
                InsideInformation = "?:W"
            Case InsideInfo.iSettingE
                InsideInformation = "?:E"
            Case InsideInfo.iSettingK
                InsideInformation = "?:K"
            Case InsideInfo.iPulse
                If Axis = AxisType.Wa Then
                    InsideInformation = "?:PW"
                Else
                    InsideInformation = "?:P" & CStr(Axis)
                End If
            Case InsideInfo.iSpeed
                If Axis = AxisType.Wa Then
                    InsideInformation = "?:DW"
                Else
                    InsideInformation = "?:D" & CStr(Axis)
                End If
            Case InsideInfo.iRelativity
                If Axis = AxisType.Wa Then
                    InsideInformation = "?:MW"
                Else
                    InsideInformation = "?:M" & CStr(Axis)
                End If
            Case InsideInfo.iAbsolutely
                If Axis = AxisType.Wa Then
                    InsideInformation = "?:AW"
                Else
                    InsideInformation = "?:A" & CStr(Axis)
                End If
            Case InsideInfo.iMemSwich
                ' Only the magnitude of MemNumber is written, so -2 and 2 both give "?:B2".
                InsideInformation = "?:B" & CStr(Math.Abs(MemNumber))
            Case Else
                InsideInformation = ""
        End Select
    End Function


    ''' <summary>
    ''' Same layout as MoveRelativity with the "Z:" prefix, but it takes Integer values and uses
    ''' GetAxisDir instead of GetAxisDir3 for the direction text.
    ''' </summary>
    Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisType.Wa Then
            ClearOrigin = "Z:W" & GetAxisDir(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(Math.Abs(value2)) & GetAxisDir(value3) & "P" & CStr(Math.Abs(value3)) & GetAxisDir(value4) & "P" & CStr(Math.Abs(value4))
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            ClearOrigin = "Z:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            ClearOrigin = ""
        End If
    End Function


    Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        ' Always uses the all-axes "W" form and writes four signed groups in the order end X, end
        ' Y, centre X, centre Y. There is no axis argument and no range check.
        MoveCircle = "E:W" & GetAxisDir(EndX) & "P" & CStr(Math.Abs(EndX)) & GetAxisDir(EndY) & "P" & CStr(Math.Abs(EndY)) & GetAxisDir(CenX) & "P" & CStr(Math.Abs(CenX)) & GetAxisDir(CenY) & "P" & CStr(Math.Abs(CenY))
    End Function


    Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        ' Writes two signed groups, end X then end Y, after "K:W".
        MoveLine = "K:W" & GetAxisDir(EndX) & "P" & CStr(Math.Abs(EndX)) & GetAxisDir(EndY) & "P" & CStr(Math.Abs(EndY))
    End Function


    Function ResetAlarm(ByRef Axis As Short) As String
        ' Axis 0 resets all axes, 1 to 4 reset one axis, and any other number gives "".
        If Axis = AxisType.Wa Then
            ResetAlarm = "U:W"
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            ResetAlarm = "U:" & CStr(Axis)
        Else
            ResetAlarm = ""
        End If
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:Wait
    'Function:Control program sleeping the specified time
    'Parameter: 
    '       ByRef wTime As Short - The sleeping time
    'Return Value:Control Program
    Function Wait(ByRef wTime As Short) As String
        ' Unlike Speed, an out-of-range time is not rejected but replaced by 1: 0 and 3000 both
        ' give "W:1", while 100 gives "W:100".
        If (wTime < 1) Or (wTime > 2550) Then
            Wait = "W:" & CStr(1)
        Else
            Wait = "W:" & CStr(wTime)
        End If
    End Function


    Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        If Axis = AxisType.Wa Then
            ' The all-axes branch writes "S:1" followed by DivNum as given, while the single-axis
            ' branch writes the magnitude, so axis 2 with DivNum -8 gives "S:28".
            DivisionCount = "S:1" & CStr(DivNum)
        ElseIf (Axis >= AxisType.A1) And (Axis <= AxisType.A4) Then
            DivisionCount = "S:" & CStr(Axis) & CStr(Math.Abs(DivNum))
        Else
            DivisionCount = ""
        End If
    End Function


    Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        ' Preset so that a Func value matching none of the four cases returns the empty string.
        OutputTrigger = ""
        Select Case Func
            Case TriggerFunction.tTimer
                ' Timer values from 1 to 10000 are accepted; for example, 50 gives "T:T50".
                If Timer_Renamed < 1 Or Timer_Renamed > 10000 Then
                    OutputTrigger = ""
                Else
                    OutputTrigger = "T:T" & CStr(Timer_Renamed)
                End If
            Case TriggerFunction.tPulse
                ' Only axes 1 and 2 are allowed here, with Pulse from 2 to 30000, so Axis 1 with
                ' Pulse 100 gives "T:P1P100" and Axis 3 gives "".
                If Axis < 1 Or Axis > 2 Or (Pulse < 2 Or Pulse > 30000) Then
                    OutputTrigger = ""
                Else
                    OutputTrigger = "T:P" & CStr(Axis) & "P" & CStr(Pulse)
                End If
            Case TriggerFunction.tStop
                OutputTrigger = "T:S"
            Case TriggerFunction.tOut
                OutputTrigger = "T:M"
        End Select
    End Function


    Function InputIO() As String
        ' Takes no arguments, so "I:" is produced on every call.
        InputIO = "I:"
    End Function


    Function OutputIO(ByRef OutData As Short) As String
        ' Accepts 0 to 15, and any value outside that range falls back to "O:0" instead of
        ' returning an empty string.
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:0"
        Else
            OutputIO = "O:" & CStr(OutData)
        End If
    End Function


    Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        ' Every case except PgNumber ignores the second argument, and an unknown Func gives "".
        Select Case Func
            Case ProgramFunction.Remote
                RemoteControl = "P:R"
            Case ProgramFunction.Host
                RemoteControl = "P:H"
            Case ProgramFunction.PgNumber
                ' Only program numbers 1 and 2 are accepted, giving "P:P1" or "P:P2".
                If PgNumber < 1 Or PgNumber > 2 Then
                    RemoteControl = ""
                Else
                    RemoteControl = "P:P" & CStr(PgNumber)
                End If
            Case ProgramFunction.PgStart
                RemoteControl = "P:S"
            Case ProgramFunction.PgEnd
                RemoteControl = "P:E"
            Case ProgramFunction.PgPauseOn
                RemoteControl = "P:U0"
            Case ProgramFunction.PgPauseOff
                RemoteControl = "P:U1"
            Case ProgramFunction.PgCompNo
                RemoteControl = "P:C0"
            Case ProgramFunction.PgCompYes
                RemoteControl = "P:C1"
            Case ProgramFunction.TrgNo
                RemoteControl = "P:T0"
            Case ProgramFunction.TrgYes
                RemoteControl = "P:T1"
            Case Else
                RemoteControl = ""
        End Select
    End Function


    Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Select Case Func
            Case FcmdFunction.Program
                ' For Program, Load False gives "U" and Load True gives "D", so "F:P1D" is
                ' produced when Load is True.
                If Not Load Then
                    Fcommand = "F:P" & CStr(PgNumber) & "U"
                Else
                    Fcommand = "F:P" & CStr(PgNumber) & "D"
                End If
            Case FcmdFunction.MemorySW
                ' For MemorySW the mapping is the other way round: Load True gives "F:MU" and
                ' False gives "F:MD". PgNumber is not used in this case.
                If Load Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If
            Case Else
                Fcommand = ""
        End Select
    End Function


    '--------------------------------------------------------------------------------------------
    'Function Name:MemorySwitch
    'Function:Execute the setting of a parameter 
    '         which is provided in advance.
    'Parameter: 
    '       ByRef Number As Short - The number of memory switch (1~2) 
    '       ByRef Data As Short - The data of memory switch
    'Return Value:Control Program
    Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        ' Writes Number and Data unchecked, so the 1 to 2 range in the header above is not
        ' enforced; for example, 3 and 40 give "B:P3P40".
        MemorySwitch = "B:P" & CStr(Number) & "P" & CStr(Data)
    End Function


    Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        LostMotionRevision = ""
    End Function

    Function StatusU() As String
        StatusU = ""
    End Function


    Function Volt() As String
        Volt = ""
    End Function


    Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        Get_Volt_Value = ""
    End Function


    Function TrackMode(ByRef Mode As Boolean) As String
        TrackMode = ""
    End Function

    Function Hist() As String
        Hist = ""
    End Function


End Class
