''' <summary>
''' Builds short text commands for a device with up to four axes: each method returns a string made
''' of a command letter, a colon, an axis selector and values, and sends nothing itself. An axis
''' value of 0 (AxisCW) selects a "W" form carrying values for all four axes, while 1 to 4 produce a
''' single-axis form that carries only the first value. Out-of-range arguments are replaced by a
''' fixed default command rather than raising an error, and unmatched selector values yield an empty
''' string. The only instance state is MarkKind, which the constructor sets. The two reply helpers
''' near the end pass their input to PGCCom and return its result.
''' </summary>
Friend Class PGC04_SHOT
    Public Enum AxisNumber4
        AxisCn1 = 1
        AxisCn2 = 2
        AxisCn3 = 3
        AxisCn4 = 4
    End Enum
    ''' <summary>
    ''' Value 0 is the all-axes selector that every builder tests first, and it is emitted as "W".
    ''' Values 1 to 4 are written as their digits, because CStr on an enum yields its numeric value.
    ''' </summary>
    Public Enum AxisNumber4W
        AxisCW = 0
        AxisC1 = 1
        AxisC2 = 2
        AxisC3 = 3
        AxisC4 = 4
    End Enum
    Public Enum xInsideInformation
        iVersion = 1
        iPulse = 2
        iDivide = 13
        iSpeed = 3
        iOrgSpeed = 10
        iName = 11
        iMode = 14
        iUnitPulse = 12
        iDistance = 12
        iUserCommand = 15
        iLoader = 15
    End Enum
    Public Enum FcmdFunction
        Program = 1
        MemorySW = 2
    End Enum
    Public Enum LoadDir
        UpLoad = 0
        DownLoad = 1
    End Enum
    ''' <summary>
    ''' The numeric value of each member is what DivisionCount writes into the command, so Half is
    ''' sent as "2" and Division250 as "250".
    ''' </summary>
    Public Enum Division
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
    Public Enum PGC04ShotType
        PGC04Shot = 1
    End Enum
    ''' <summary>
    ''' Holds the value behind MarkType; the constructor sets it to PGC04Shot, the only member of
    ''' PGC04ShotType.
    ''' </summary>
    Private MarkKind As Short
    Public Enum TriggerFunction
        tTimer = 1
        tPulse = 2
        tStop = 3
        tOut = 4
    End Enum
    '****************************************************************
    Public Enum ProgramNo
        Number1 = 1
        Number2 = 2
    End Enum
    Public Enum ProgramFunction
        Remote = 1
        Host = 2
        PgNumber = 3
        PgStart = 4
        PgEnd = 5
        PgPauseOn = 6
        PgPauseOff = 7
        PgCompNo = 8
        PgCompYes = 9
        TrgNo = 10
        TrgYes = 11
    End Enum
    '****************************************************************
    Public Property MarkType() As PGC04ShotType
        Get
            MarkType = CType(MarkKind, PGC04ShotType)
        End Get
        Set(ByVal Value As PGC04ShotType)
            MarkKind = Value
        End Set
    End Property
    Private Const MaxAxis As Short = 4


    ''' <summary>
    ''' The result depends only on Axis: AxisC2 gives "H:2" and AxisCW gives "H:W". Like the other
    ''' builders here, it takes its parameters ByRef but only reads them, so the caller's variables
    ''' are left unchanged.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As AxisNumber4W, Optional ByRef Dir_Renamed As Boolean = True) As String
        If Axis = AxisNumber4W.AxisCW Then
            ReturnOrigin = "H:W"
        Else
            ReturnOrigin = "H:" & CStr(Axis)
        End If
    End Function

    ''' <summary>
    ''' The single-axis form uses only Value1. Each value is written as GetAxisDir's result for that
    ''' value, then "P" and the unsigned magnitude from Math.Abs, so -300 and 300 produce the same
    ''' digits and differ only in what GetAxisDir returns.
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            ' value2 to value4 default to 0, so a "W" command always carries four groups even when
            ' the caller passes one value.
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            MoveRelativity = "M:" & CStr(Axis) & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function
    ''' <summary>
    ''' Builds exactly the same groups as MoveRelativity; only the leading letter changes, from "M"
    ''' to "A".
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            MoveAbsolutely = "A:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function

    ''' <summary>
    ''' Uses the same value layout as the two move builders, with the letter "Z".
    ''' </summary>
    Public Function ClearOrigin(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String

        If Axis = AxisNumber4W.AxisCW Then
            ClearOrigin = "Z:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            ClearOrigin = "Z:" & CStr(Axis) & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function

    ''' <summary>
    ''' Always uses the "W" form, with four groups in fixed order: end X, end Y, centre X, centre Y.
    ''' </summary>
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String

        MoveCircle = "E:W" & GetAxisDir(EndX) & "P" & Math.Abs(EndX) & GetAxisDir(EndY) & "P" & Math.Abs(EndY) & GetAxisDir(CenX) & "P" & Math.Abs(CenX) & GetAxisDir(CenY) & "P" & Math.Abs(CenY)
    End Function
    ''' <summary>
    ''' Like MoveCircle but with only the end point, so it has two groups after "K:W".
    ''' </summary>
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String

        MoveLine = "K:W" & GetAxisDir(EndX) & "P" & Math.Abs(EndX) & GetAxisDir(EndY) & "P" & Math.Abs(EndY)
    End Function
    ''' <summary>
    ''' Direction flags are turned into text by GetAxisDir2, with no "P" or magnitude. The
    ''' single-axis form uses only Dir1, and Dir2 to Dir4 default to True for the "W" form.
    ''' </summary>
    Public Function Jog(ByRef Axis As AxisNumber4W, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        If Axis = AxisNumber4W.AxisCW Then
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + GetAxisDir2(Dir3) + GetAxisDir2(Dir4)
        Else
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        End If
    End Function
    Public Function Go() As String
        Go = "G:"
    End Function
    'UPGRADE_NOTE: Class_Initialize は、Visual Basic 6.0 のコード用に Microsoft Visual Basic 6.0 アップグレード ウィザード によりアップグレードされました。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
    Private Sub Class_Initialize_Renamed()
        MarkKind = PGC04ShotType.PGC04Shot
    End Sub
    ''' <summary>
    ''' Class_Initialize_Renamed must run here, because MarkKind would otherwise stay 0, which
    ''' matches no PGC04ShotType member.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Function ReturnLogicalOrigin(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            ReturnLogicalOrigin = "R:W"
        Else
            ReturnLogicalOrigin = "R:" & CStr(Axis)
        End If
    End Function

    ''' <summary>
    ''' Takes no axis, so the result is always the fixed string "L:E", unlike StopStage, which names
    ''' an axis or "W".
    ''' </summary>
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function
    Public Function StopStage(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            StopStage = "L:W"
        Else
            StopStage = "L:" & CStr(Axis)
        End If
    End Function
    ''' <summary>
    ''' Each axis gets an S/F/R triple taken from its Slow, Fast and Rate arguments, all made
    ''' unsigned with Math.Abs. For example, axis 1 with 500, 2000 and 100 gives "D:1S500F2000R100".
    ''' In the "W" form, axes 2 to 4 fall back to 1000/5000/200 unless the caller supplies values.
    ''' </summary>
    Public Function Speed(ByRef Axis As AxisNumber4W, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200) As String
        If Axis = AxisNumber4W.AxisCW Then
            Speed = "D:WS" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1) & "S" & Math.Abs(Slow2) & "F" & Math.Abs(Fast2) & "R" & Math.Abs(Rate2) & "S" & Math.Abs(Slow3) & "F" & Math.Abs(Fast3) & "R" & Math.Abs(Rate3) & "S" & Math.Abs(Slow4) & "F" & Math.Abs(Fast4) & "R" & Math.Abs(Rate4)
        Else
            Speed = "D:" & CStr(Axis) & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
        End If
    End Function
    Public Function ResetAlarm(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            ResetAlarm = "U:W"
        Else
            ResetAlarm = "U:" & CStr(Axis)
        End If
    End Function
    ''' <summary>
    ''' Accepts 1 to 2550 inclusive; anything outside, including 0 or a negative value, becomes
    ''' "W:1". For example, 500 gives "W:500" and 3000 gives "W:1".
    ''' </summary>
    Public Function Wait(ByRef wTime As Short) As String
        If wTime < 1 Or wTime > 2550 Then
            Wait = "W:1"
        Else
            Wait = "W:" & CStr(wTime)
        End If
    End Function
    ''' <summary>
    ''' Starts as an empty string, so a Func outside the four cases returns "". Timer_Renamed, Axis
    ''' and Pulse are read only by the case that needs them.
    ''' </summary>
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As AxisNumber4W = AxisNumber4W.AxisC1, Optional ByRef Pulse As Short = 100) As String
        OutputTrigger = ""
        Select Case Func
            Case TriggerFunction.tTimer
                ' The timer must lie between 1 and 10000; 0 gives "T:T1" and 250 gives "T:T250".
                If Timer_Renamed < 1 Or Timer_Renamed > 10000 Then
                    OutputTrigger = "T:T1"
                Else
                    OutputTrigger = "T:T" & CStr(Timer_Renamed)
                End If
            Case TriggerFunction.tPulse
                ' Only axes 1 and 2 with a pulse count of 2 to 30000 are accepted. AxisC2 with 500
                ' gives "T:P2P500", while AxisC3 or a pulse of 1 falls back to "T:P1P100". AxisCW
                ' is rejected here too.
                If (Axis <> AxisNumber4W.AxisC1 And Axis <> AxisNumber4W.AxisC2) Or (Pulse < 2 Or Pulse > 30000) Then
                    OutputTrigger = "T:P1P100"
                Else
                    OutputTrigger = "T:P" & CStr(Axis) & "P" & CStr(Pulse)
                End If
            Case TriggerFunction.tStop
                OutputTrigger = "T:S"
            Case TriggerFunction.tOut
                OutputTrigger = "T:M"
        End Select
    End Function
    Public Function FreeHold(ByRef Axis As AxisNumber4W, ByRef Mode As Boolean) As String
        If Axis = AxisNumber4W.AxisCW Then
            ' CDbl(True) is -1 in Visual Basic, so Math.Abs turns True into 1 and False stays 0.
            ' For example, AxisC3 with True gives "C:31".
            FreeHold = "C:W" & CStr(CShort(Math.Abs(CDbl(Mode))))
        Else
            FreeHold = "C:" & CStr(Axis) & CStr(CShort(Math.Abs(CDbl(Mode))))
        End If
    End Function
    Public Function DivisionCount(ByRef Axis As AxisNumber4W, ByRef DivNum As Division) As String

        ' In the "W" case the axis digit is a literal 1, so the result is identical to that for
        ' AxisC1: Division20 gives "S:120" either way. The axis and division digits are joined
        ' with no separator, so AxisC2 with Division4 gives "S:24".
        If Axis = AxisNumber4W.AxisCW Then
            DivisionCount = "S:1" & CStr(DivNum)
        Else
            DivisionCount = "S:" & CStr(Axis) & CStr(DivNum)
        End If
    End Function
    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function
    Public Function Status2() As String
        Status2 = "!:"
    End Function
    Public Function Status3() As String
        Status3 = "Q:S"
    End Function

    ''' <summary>
    ''' The result depends only on Func and, for pulse, divide and speed queries, on Axis; MemNumber
    ''' does not appear in the body. iOrgSpeed (10) matches no case and returns "".
    ''' </summary>
    Public Function InsideInformation(ByRef Func As xInsideInformation, Optional ByRef Axis As AxisNumber4W = AxisNumber4W.AxisC1, Optional ByRef MemNumber As Short = 1) As String
        Select Case Func
            Case xInsideInformation.iVersion
                InsideInformation = "?:V"
            ' 12 ("?:-") is iUnitPulse/iDistance and 15 ("?:L") is iUserCommand/iLoader, the
            ' names PGC04 and HSC103 use.
            Case 12
                InsideInformation = "?:-"
            ' As with the command builders, AxisCW gives a "W" suffix and axes 1 to 4 give their
            ' digit, so iPulse with AxisC4 gives "?:P4".
            Case xInsideInformation.iPulse
                If Axis = AxisNumber4W.AxisCW Then
                    InsideInformation = "?:PW"
                Else
                    InsideInformation = "?:P" & CStr(Axis)
                End If
            Case xInsideInformation.iDivide
                If Axis = AxisNumber4W.AxisCW Then
                    InsideInformation = "?:SW"
                Else
                    InsideInformation = "?:S" & CStr(Axis)
                End If
            Case xInsideInformation.iSpeed
                If Axis = AxisNumber4W.AxisCW Then
                    InsideInformation = "?:DW"
                Else
                    InsideInformation = "?:D" & CStr(Axis)
                End If
            Case xInsideInformation.iName
                InsideInformation = "?:N"
            Case xInsideInformation.iMode
                InsideInformation = "?:Z"
            Case 15
                InsideInformation = "?:L"
            Case Else
                InsideInformation = ""
        End Select
    End Function

    Public Function InputIO() As String
        InputIO = "I:"
    End Function

    ''' <summary>
    ''' Accepts 0 to 15 inclusive; any other value becomes "O:0". For example, 9 gives "O:9" and 16
    ''' gives "O:0".
    ''' </summary>
    Public Function OutputIO(ByRef OutData As Short) As String
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:0"
        Else
            OutputIO = "O:" & CStr(OutData)
        End If
    End Function

    ''' <summary>
    ''' Only five ProgramFunction members produce a command. Remote, Host, PgCompNo, PgCompYes,
    ''' TrgNo and TrgYes reach Case Else and return "". PgNumber is read only for
    ''' ProgramFunction.PgNumber, where Number2 gives "P:P2".
    ''' </summary>
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String
        Select Case Func
            Case ProgramFunction.PgNumber
                RemoteControl = "P:P" & CStr(PgNumber)
            Case ProgramFunction.PgStart
                RemoteControl = "P:S"
            Case ProgramFunction.PgEnd
                RemoteControl = "P:E"
            Case ProgramFunction.PgPauseOn
                RemoteControl = "P:U0"
            Case ProgramFunction.PgPauseOff
                RemoteControl = "P:U1"
            Case Else
                RemoteControl = ""
        End Select
    End Function

    ''' <summary>
    ''' PgNumber is used only for the Program case: Program, DownLoad and Number2 give "F:P2D".
    ''' MemorySW ignores it and gives "F:MU" or "F:MD".
    ''' </summary>
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As LoadDir, ByRef PgNumber As ProgramNo) As String
        Select Case Func
            Case FcmdFunction.Program
                If Load = LoadDir.UpLoad Then
                    Fcommand = "F:P" & CStr(PgNumber) & "U"
                Else
                    Fcommand = "F:P" & CStr(PgNumber) & "D"
                End If
            Case FcmdFunction.MemorySW
                If Load = LoadDir.UpLoad Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If
            Case Else
                Fcommand = ""
        End Select
    End Function

    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As AxisNumber4) As String
        Dim Result_str As String
        ' Every space in the string returned by PGCCom.in4Get_Coordinate_Value is removed, not
        ' just leading or trailing ones.
        Result_str = PGCCom.in4Get_Coordinate_Value(Qstatus, Axes).Replace(" ", "")
        Get_Coordinate_Value = Result_str
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Get_Stage_Status = PGCCom.in4Get_Stage_Status(Qstatus, ACKNumber)
    End Function

    ''' <summary>
    ''' Only 0 and 1 are accepted, giving "Z:0" and "Z:1"; any other value returns "", so callers
    ''' get no command rather than a default.
    ''' </summary>
    Public Function ChangeMode(ByRef Mode As Short) As String
        Select Case Mode
            Case 0
                ChangeMode = "Z:0"
            Case 1
                ChangeMode = "Z:1"
            Case Else
                ChangeMode = ""
        End Select
    End Function
End Class
