''' <summary>
''' Builds text commands for a motion controller with up to four axes. Every public function only
''' returns a string and sends nothing, so the caller must pass the result to a communication object
''' itself. Most axis-based functions follow one pattern. Axis 0 gives the all-axes form, with W
''' after the prefix and one field per axis. Axis 1 to MaxAxis gives a single-axis form, and any
''' other axis gives an empty string, which callers should treat as a rejected request. The only
''' instance state is the mark type, set to 61 on construction. Reply parsing is handed to
''' inGet_Coordinate_Value and inGet_Stage_Status, with 4 passed as their second argument.
''' </summary>
Friend Class SHOT304GS
    ''' <summary>
    ''' Upper bound for single-axis numbers: 1 to 4 get a single-axis command, 0 means all axes, and
    ''' anything else is rejected.
    ''' </summary>
    Private Const MaxAxis As Short = 4
    Enum SHOT304GSType
        SHOT304GS = 61
    End Enum
    ''' <summary>
    ''' Backing value for MarkType; the setter stores any value it is given without checking it
    ''' against the enum.
    ''' </summary>
    Private MarkKind As Short

    ''' <summary>
    ''' Called from New, so every instance starts with MarkKind set to 61, the value of the enum's
    ''' one member.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        MarkKind = 61
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Property MarkType() As SHOT304GSType
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As SHOT304GSType)
            MarkKind = Value
        End Set
    End Property

    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis

        End Get
    End Property
    ''' <summary>
    ''' Example: Axis 2 gives "H:2", Axis 0 gives "H:W", and Axis 5 or -1 gives "".
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        Select Case Axis
            Case 0
                ReturnOrigin = "H:W"
            Case 1 To MaxAxis
                ReturnOrigin = "H:" & Axis
            Case Else
                ReturnOrigin = ""
        End Select


    End Function
    ''' <summary>
    ''' Same axis rule as ReturnOrigin but with prefix R, so Axis 3 gives "R:3".
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        Select Case Axis
            Case 0
                ReturnLogicalOrigin = "R:W"
            Case 1 To MaxAxis
                ReturnLogicalOrigin = "R:" & Axis
            Case Else
                ReturnLogicalOrigin = ""
        End Select

    End Function
    Public Function Go() As String
        Go = "G:"
    End Function
    ''' <summary>
    ''' Each value becomes the sign text from GetAxisDir3, then P, then its magnitude. In the
    ''' all-axes form, Value2 to value4 default to 0, so axes not passed still get a field. Example:
    ''' Axis 1 with Value1 -1500 gives "M:1", then GetAxisDir3(-1500), then "P1500". The magnitude
    ''' is a Double turned to text, so 2.5 stays "2.5".
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
        Select Case Axis
            Case 0
                MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & (Math.Abs(Value1)) & GetAxisDir3(Value2) & "P" & (Math.Abs(Value2)) & GetAxisDir3(value3) & "P" & (Math.Abs(value3)) & GetAxisDir3(value4) & "P" & (Math.Abs(value4))

            Case 1 To MaxAxis
                MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & (Math.Abs(Value1))
            Case Else
                MoveRelativity = ""
        End Select

    End Function
    ''' <summary>
    ''' Same field layout and axis rule as MoveRelativity, only with prefix A.
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
        Select Case Axis
            Case 0
                MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & (Math.Abs(Value1)) & GetAxisDir3(Value2) & "P" & (Math.Abs(Value2)) & GetAxisDir3(value3) & "P" & (Math.Abs(value3)) & GetAxisDir3(value4) & "P" & (Math.Abs(value4))

            Case 1 To MaxAxis
                MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & (Math.Abs(Value1))
            Case Else
                MoveAbsolutely = ""
        End Select

    End Function


    ''' <summary>
    ''' Takes no axis and always returns "L:E", unlike StopStage, which targets one axis or all of
    ''' them.
    ''' </summary>
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"

    End Function
    Public Function StopStage(ByRef Axis As Short) As String
        Select Case Axis
            Case 0
                StopStage = "L:W"
            Case 1 To MaxAxis
                StopStage = "L:" & Axis
            Case Else
                StopStage = ""
        End Select


    End Function
    ''' <summary>
    ''' CInt(True) is -1 in VB, so Math.Abs turns Mode into 1 for True and 0 for False. Example:
    ''' Axis 3 with True gives "C:31", and Axis 0 with False gives "C:W0".
    ''' </summary>
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String

        Select Case Axis
            Case 0
                FreeHold = "C:W" & Math.Abs(CInt(Mode))
            Case 1 To MaxAxis
                FreeHold = "C:" & Axis & Math.Abs(CInt(Mode))
            Case Else
                FreeHold = ""
        End Select

    End Function
    ''' <summary>
    ''' Each Boolean is turned into direction text by GetAxisDir2. Directions 2 to 4 default to
    ''' True, so an all-axes jog with one argument still carries four direction fields. The
    ''' single-axis form uses only Dir1.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        Select Case Axis
            Case 0
                Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + GetAxisDir2(Dir3) + GetAxisDir2(Dir4)
            Case 1 To MaxAxis
                Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
            Case Else
                Jog = ""
        End Select

    End Function
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        ' All four slow/fast/rate groups are checked before Axis is looked at. So a bad value in
        ' groups 2 to 4 also makes a single-axis call return "". Limits are slow and fast 1 to
        ' 500000 and rate 0 to 1000.
        If Slow1 < 1 Or Slow1 > 500000 Or Fast1 < 1 Or Fast1 > 500000 Or Rate1 < 0 Or Rate1 > 1000 Or Slow2 < 1 Or Slow2 > 500000 Or Fast2 < 1 Or Fast2 > 500000 Or Rate2 < 0 Or Rate2 > 1000 Or Slow3 < 1 Or Slow3 > 500000 Or Fast3 < 1 Or Fast3 > 500000 Or Rate3 < 0 Or Rate3 > 1000 Or Slow4 < 1 Or Slow4 > 500000 Or Fast4 < 1 Or Fast4 > 500000 Or Rate4 < 0 Or Rate4 > 1000 Then
            Speed = ""
            Exit Function
        End If

        ' Example: Axis 1 with slow 500, fast 5000 and rate 100 gives "D:1S500F5000R100". The
        ' all-axes form repeats S, F and R for each of the four groups.
        Select Case Axis
            Case 0
                Speed = "D:W" & "S" & (Math.Abs(Slow1)) & "F" & (Math.Abs(Fast1)) & "R" & (Math.Abs(Rate1)) & "S" & (Math.Abs(Slow2)) & "F" & (Math.Abs(Fast2)) & "R" & (Math.Abs(Rate2)) & "S" & (Math.Abs(Slow3)) & "F" & (Math.Abs(Fast3)) & "R" & (Math.Abs(Rate3)) & "S" & (Math.Abs(Slow4)) & "F" & (Math.Abs(Fast4)) & "R" & (Math.Abs(Rate4))

            Case 1 To MaxAxis
                Speed = "D:" & Axis & "S" & (Math.Abs(Slow1)) & "F" & (Math.Abs(Fast1)) & "R" & (Math.Abs(Rate1))
            Case Else
                Speed = ""
        End Select

    End Function
    Public Function StatusQ() As String
        StatusQ = "Q:"

    End Function
    Public Function Status2() As String
        Status2 = "!:"

    End Function
    ''' <summary>
    ''' Hands the reply text and axis to inGet_Coordinate_Value with 4 as the count argument, and
    ''' returns its result unchanged.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Dim ackN As String
        ackN = inGet_Coordinate_Value(Qstatus, 4, Axis)
        Get_Coordinate_Value = ackN

    End Function
    ''' <summary>
    ''' Like Get_Coordinate_Value, but asks inGet_Stage_Status for the item picked by ACKNumber.
    ''' </summary>
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim ackN As String
        ackN = inGet_Stage_Status(Qstatus, 4, ACKNumber)
        Get_Stage_Status = ackN

    End Function

    ''' <summary>
    ''' Axis matters only for the pulse, speed, relativity and absolutely queries, and MemNumber
    ''' only for the memory-switch query. For those axis queries, 0 gives the W form and any other
    ''' number is written as it is, even beyond MaxAxis. The axis commands above would instead
    ''' return "" for such a number.
    ''' </summary>
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String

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
                If Axis = 0 Then
                    InsideInformation = "?:PW"
                Else
                    InsideInformation = "?:P" & Axis
                End If
            Case InsideInfo.iSpeed
                If Axis = 0 Then
                    InsideInformation = "?:DW"
                Else
                    InsideInformation = "?:D" & Axis
                End If
            Case InsideInfo.iRelativity
                If Axis = 0 Then
                    InsideInformation = "?:MW"
                Else
                    InsideInformation = "?:M" & Axis
                End If
            Case InsideInfo.iAbsolutely
                If Axis = 0 Then
                    InsideInformation = "?:AW"
                Else
                    InsideInformation = "?:A" & Axis
                End If
            Case InsideInfo.iMemSwich
                ' The switch number goes through Math.Abs, so -3 and 3 both give "?:B3".
                InsideInformation = "?:B" & Math.Abs(MemNumber)
            Case Else
                InsideInformation = ""
        End Select

    End Function
    ''' <summary>
    ''' Same layout as MoveRelativity, but values are Integer and their sign text comes from
    ''' GetAxisDir, not GetAxisDir3.
    ''' </summary>
    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        Select Case Axis
            Case 0
                ClearOrigin = "Z:W" & GetAxisDir(Value1) & "P" & (Math.Abs(Value1)) & GetAxisDir(Value2) & "P" & (Math.Abs(Value2)) & GetAxisDir(value3) & "P" & (Math.Abs(value3)) & GetAxisDir(value4) & "P" & (Math.Abs(value4))

            Case 1 To MaxAxis
                ClearOrigin = "Z:" & Axis & GetAxisDir(Value1) & "P" & (Math.Abs(Value1))
            Case Else
                ClearOrigin = ""
        End Select

    End Function
    ''' <summary>
    ''' Always builds the all-axes W form from four sign-and-magnitude fields, end X/Y then centre
    ''' X/Y, with no range checks.
    ''' </summary>
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        MoveCircle = "E:W" & GetAxisDir(EndX) & "P" & (Math.Abs(EndX)) & GetAxisDir(EndY) & "P" & (Math.Abs(EndY)) & GetAxisDir(CenX) & "P" & (Math.Abs(CenX)) & GetAxisDir(CenY) & "P" & (Math.Abs(CenY))
    End Function
    ''' <summary>
    ''' Two sign-and-magnitude fields, end X then end Y, in the W form; no axis selection or range
    ''' check.
    ''' </summary>
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        MoveLine = "K:W" & GetAxisDir(EndX) & "P" & (Math.Abs(EndX)) & GetAxisDir(EndY) & "P" & (Math.Abs(EndY))
    End Function
    Public Function ResetAlarm(ByRef Axis As Short) As String
        Select Case Axis
            Case 0
                ResetAlarm = "U:W"
            Case 1 To MaxAxis
                ResetAlarm = "U:" & Axis
            Case Else
                ResetAlarm = ""

        End Select
    End Function
    ''' <summary>
    ''' Out-of-range times are not rejected but replaced by 1: 0 and 3000 both give "W:1", while 100
    ''' gives "W:100".
    ''' </summary>
    Public Function Wait(ByRef wTime As Short) As String
        If wTime < 1 Or wTime > 2550 Then
            Wait = "W:1"
        Else
            Wait = "W:" & wTime
        End If

    End Function
    ''' <summary>
    ''' Example: Axis 2 with DivNum -8 gives "S:28", because the single-axis form writes the
    ''' absolute value right after the axis digit.
    ''' </summary>
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        Select Case Axis
            Case 0
                DivisionCount = "S:1" & DivNum
            Case 1 To MaxAxis
                DivisionCount = "S:" & Axis & (Math.Abs(DivNum))
            Case Else
                DivisionCount = ""

        End Select

    End Function
    ''' <summary>
    ''' The result starts as "", so a Func value with no case also returns an empty string. Timer
    ''' mode needs 1 to 10000. Pulse mode accepts only axis 1 or 2 and a pulse of 2 to 30000, so
    ''' axis 2 with pulse 500 gives "T:P2P500".
    ''' </summary>
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String

        OutputTrigger = ""
        Select Case Func
            Case TriggerFunction.tTimer
                If Timer_Renamed < 1 Or Timer_Renamed > 10000 Then
                    OutputTrigger = ""
                    Exit Function
                End If
                OutputTrigger = "T:T" & Timer_Renamed
            Case TriggerFunction.tPulse
                If Axis < 1 Or Axis > 2 Or Pulse < 2 Or Pulse > 30000 Then
                    OutputTrigger = ""
                    Exit Function
                End If
                OutputTrigger = "T:P" & Axis & "P" & Pulse
            Case TriggerFunction.tStop
                OutputTrigger = "T:S"
            Case TriggerFunction.tOut
                OutputTrigger = "T:M"

        End Select

    End Function
    Public Function InputIO() As String
        InputIO = "I:"

    End Function
    ''' <summary>
    ''' Outside 0 to 15 this gives "O:0" instead of an empty string, so a bad value still produces a
    ''' command that is sent as a valid one.
    ''' </summary>
    Public Function OutputIO(ByRef OutData As Short) As String
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:0"

        Else
            OutputIO = "O:" & OutData
        End If
    End Function
    ''' <summary>
    ''' Only the program-number case checks its argument: PgNumber must be 1 or 2, otherwise "" is
    ''' returned. Every other case ignores PgNumber.
    ''' </summary>
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String

        Select Case Func
            Case ProgramFunction.Remote
                RemoteControl = "P:R"
            Case ProgramFunction.Host
                RemoteControl = "P:H"
            Case ProgramFunction.PgNumber
                If PgNumber < 1 Or PgNumber > 2 Then
                    RemoteControl = ""
                    Exit Function
                End If
                RemoteControl = "P:P" & PgNumber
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
    ''' <summary>
    ''' Load maps to the suffix differently in each case. For Program, False gives U and True gives
    ''' D, so Program 2 with False is "F:P2U". For MemorySW, True gives "F:MU" and False gives
    ''' "F:MD".
    ''' </summary>
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Select Case Func
            Case FcmdFunction.Program
                If Load = False Then
                    Fcommand = "F:P" & PgNumber & "U"
                Else

                    Fcommand = "F:P" & PgNumber & "D"
                End If

            Case FcmdFunction.MemorySW
                If Load = True Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If

            Case Else
                Fcommand = ""
        End Select

    End Function
    ''' <summary>
    ''' Both numbers are written as given, with no range check, so Number 3 with Data 1 gives
    ''' "B:P3P1".
    ''' </summary>
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = "B:P" & Number & "P" & Data

    End Function
    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        LostMotionRevision = ""

    End Function
    Public Function StatusU() As String
        StatusU = ""

    End Function
    Public Function Volt() As String
        Volt = ""

    End Function
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        Get_Volt_Value = ""

    End Function
    Public Function TrackMode(ByRef Mode As Boolean) As String
        TrackMode = ""

    End Function
    Public Function Hist() As String
        Hist = ""

    End Function
End Class
