''' <summary>
''' Builds command strings for a stage controller with up to two axes. Each public method returns
''' the text for one command and sends nothing itself. The axis-based builders share one rule: axis
''' 0 picks a form with W after the prefix, axes 1 to MaxAxis put the axis number there, and any
''' other axis gives an empty string. The move, jog, speed and acceleration builders add pieces
''' built from their values, where the W forms use a second value and the numbered forms use only
''' the first. Reply parsing is handed to inGet_Coordinate_Value and inFC911Get_Stage_Status, and
''' MarkKind is the only instance state, touched only by the constructor and MarkType.
''' </summary>
Class FC911
    'Object of FC911

    Enum FC911Type
        ''' <summary>
        ''' The constructor stores 78 in MarkKind, so MarkType reads back FC911 on a new object.
        ''' </summary>
        FC911 = 78
    End Enum

    ''' <summary>
    ''' This is the upper bound for every numbered-axis check below and is also passed to
    ''' inGet_Coordinate_Value, so changing it widens or narrows the accepted axes of all builders
    ''' at once.
    ''' </summary>
    Private Const MaxAxis As Short = 2
    ''' <summary>
    ''' The type code is held as a Short and converted to and from FC911Type by MarkType. The setter
    ''' accepts any value of the enum type, including numbers with no named member, because nothing
    ''' checks it.
    ''' </summary>
    Private MarkKind As Short
    Private Sub Class_Initialize_Renamed()
        MarkKind = FC911Type.FC911
    End Sub
    Public Sub New()
        MyBase.New()
        ' MarkKind is set right after the base constructor, so it already holds 78 before any
        ' caller can read MarkType.
        Class_Initialize_Renamed()
    End Sub

    '        ------------------------------------ Property prcMarkTypeCommand
    Public Property MarkType() As FC911Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As FC911Type)
            MarkKind = Value
        End Set
    End Property


    '        ------------------------------------ Property Max_Axis
    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property


    '        ------------------------------------- ReturnOrigin
    Public Function ReturnOrigin(ByVal Axis As Short) As String
        ' Axis 0 gives "H:W", and axis 2 takes the next branch and gives "H:2". Axis 3 or -1 gives
        ' an empty string, which is the only sign that the axis was rejected.
        If Axis = 0 Then
            ReturnOrigin = "H:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then '         把可以下H的軸下ORIGIN
            ReturnOrigin = "H:" & Axis
        Else
            ReturnOrigin = ""
        End If
    End Function


    '        ------------------------------------- ReturnLogicalOrigin
    Public Function ReturnLogicalOrigin(ByVal Axis As Short) As String
        ' This follows the same axis rule as ReturnOrigin with prefix Z, so axis 1 gives "Z:1".
        If Axis = 0 Then
            ReturnLogicalOrigin = "Z:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then '         把可以下H的軸下ORIGIN
            ReturnLogicalOrigin = "Z:" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function


    '        ------------------------------------- ClearOrigin
    Public Function ClearOrigin(ByVal Axis As Short) As String
        ' This uses the same axis rule with prefix R, so axis 0 gives "R:W".
        If Axis = 0 Then
            ClearOrigin = "R:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            ClearOrigin = "R:" & Axis
        Else
            ClearOrigin = ""
        End If
    End Function


    Public Function Go() As String
        Go = "G"
    End Function


    '        ------------------------------------- MoveRelativity
    Public Function MoveRelativity(ByVal Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0) As String
        ' Each value piece is the GetAxisDir text, then P, then the magnitude. For Axis 1 and
        ' Value1 = -300 the result is "M:1", then GetAxisDir(-300), then "P300". Value2 appears
        ' only in the W form, and its default of 0 adds GetAxisDir(0) and "P0".
        If Axis = 0 Then
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            MoveRelativity = "M:" & Axis & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveRelativity = ""
        End If
    End Function


    '        ------------------------------------------- MoveAbsolutely
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0) As String
        ' The layout is the same as MoveRelativity, with A in place of M, so only the leading
        ' letter tells an absolute move from a relative one.
        If Axis = 0 Then
            MoveAbsolutely = "A:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            MoveAbsolutely = "A:" & Axis & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveAbsolutely = ""
        End If
    End Function


    '        --------------------------------------------- StopStageEmergency
    Public Function StopStageEmergency() As String
        ' This takes no axis and gives "L:E", while the W form of StopStage is "L:W".
        StopStageEmergency = "L:E"
    End Function


    '        ----------------------------------------------------- StopStage
    Public Function StopStage(ByVal Axis As Short) As String
        If Axis = 0 Then
            StopStage = "L:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            StopStage = "L:" & Axis
        Else
            StopStage = ""
        End If
    End Function


    '        ------------------------------------------------ FreeHold
    Public Function FreeHold(ByVal Axis As Short, ByVal Mode As Boolean) As String
        If Axis = 0 Then
            ' Negating a Boolean in Visual Basic gives 1 for True and 0 for False. So FreeHold(0,
            ' True) gives "C:W1" and FreeHold(2, False) gives "C:20".
            FreeHold = "C:W" & CShort(-Mode)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            FreeHold = "C:" & Axis & CShort(-Mode)
        Else
            FreeHold = ""
        End If
    End Function


    '        --------------------------------------------- Jog
    Public Function Jog(ByVal Axis As Short, ByVal Dir1 As Boolean, Optional ByVal Dir2 As Boolean = True) As String
        If Axis = 0 Then
            ' The W form puts a space after W, then appends the GetAxisDir2 text for Dir1 and
            ' Dir2, then H. Dir2 defaults to True when omitted.
            Jog = "JY:W " + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + "H"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            ' Axis & " " makes a string first, so + joins text here. Axis 1 gives "JY:1 ", then
            ' the GetAxisDir2 text for Dir1, then "H".
            Jog = "JY:" & (Axis & " ") + GetAxisDir2(Dir1) + "H"
        Else
            Jog = ""
        End If
    End Function


    '        ----------------------------------------------- Speed
    Public Function Speed(ByVal Axis As Short, ByVal Speed1 As Integer, Optional ByVal Speed2 As Integer = 5000000) As String
        'JCHFC110這張卡的 SLOW  低速下的上限為500PPS
        If Speed1 < 1 Or Speed2 < 1 Then
            ' Any speed below 1 is rejected before the axis is looked at, so a numbered-axis call
            ' also returns empty when Speed2 is below 1. Values that pass are positive, so
            ' Math.Abs leaves them unchanged.
            Speed = "" : Exit Function
        End If
        If Axis = 0 Then
            ' Speed(0, 100) uses the Speed2 default and gives "D:WF100F5000000", while Speed(2,
            ' 100) gives "D:2F100".
            Speed = "D:WF" & Math.Abs(Speed1) & "F" & Math.Abs(Speed2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Speed = "D:" & Axis & "F" & Math.Abs(Speed1)
        Else
            Speed = ""
        End If
    End Function


    '        -------------------------------------------------- Acceleration
    Public Function Acc(ByVal Axis As Short, ByVal Speed1 As Integer, Optional ByVal Speed2 As Integer = 2000) As String
        ' Both values must lie in 10 to 2000 inclusive, and this is checked before the axis. The
        ' Speed2 default of 2000 passes, so a single-axis call depends only on Speed1.
        If Speed1 < 10 Or Speed1 > 2000 Or Speed2 < 10 Or Speed2 > 2000 Then
            'JCHFC110這張卡的加減速限制在10~2000
            Acc = "" : Exit Function
        End If
        If Axis = 0 Then
            ' Acc(0, 50) gives "ACC:W 50,2000", and Acc(1, 50) gives "ACC:1 50".
            Acc = "ACC:W " & Math.Abs(Speed1) & "," & Math.Abs(Speed2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Acc = "ACC:" & Axis & " " & Math.Abs(Speed1)
        Else
            Acc = ""
        End If
    End Function


    '-------------------------------------------------------------
    '                      MARK-10 Comunication Command
    '-------------------------------------------------------------


    '        ------------------------------------------------- StatusQ
    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function


    '        --------------------------------------------------- Status2
    Public Function Status2() As String
        Status2 = "!:"
    End Function


    '        ---------------------------------------- Get_Coordinate_Value
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        ' MaxAxis is passed along with the reply text and the axis, so the helper gets this
        ' controller's axis count.
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, MaxAxis, Axis)
    End Function


    '        ---------------------------------------- Get_Stage_Status
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        ' 0 - X軸來源(萬分之ㄧ英吋) (有號長整數)
        ' 1 - Y軸來源(萬分之ㄧ英吋) (有號長整數)
        ' 2,3 - X軸來源(萬分之ㄧ英吋) (有號長整數)
        ' 4,5 - Y軸來源(萬分之ㄧ英吋) (有號長整數)
        Get_Stage_Status = inFC911Get_Stage_Status(Qstatus, ACKNumber)
    End Function


    '        --------------------------------------------------------- InsideInformation
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        InsideInformation = ""
    End Function


    '-------------------------------------------------------------
    '                    MARK-10 Inside Command
    '-------------------------------------------------------------


    '        ------------------------------------------------------- MoveCircle
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        MoveCircle = ""
    End Function


    '        -------------------------------------------------------- MoveLine
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        MoveLine = ""
    End Function


    '        --------------------------------------------------------- ResetAlarm
    Public Function ResetAlarm(ByRef Axis As Short) As String
        ResetAlarm = ""
    End Function


    '        ------------------------------------------------------- Wait
    Public Function Wait(ByRef wTime As Short) As String
        Wait = ""
    End Function


    '        ------------------------------------------------------- OutputTrigger
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        OutputTrigger = ""
    End Function


    '        ------------------------------------------------------- DivisionCount
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        DivisionCount = ""
    End Function


    '        ------------------------------------------------------- InputIO
    Public Function InputIO() As String
        InputIO = ""
    End Function


    '        ------------------------------------------------------- OutputIO
    Public Function OutputIO(ByRef OutData As Short) As String
        OutputIO = ""
    End Function


    '        --------------------------------------------------------- RemoteControl
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        RemoteControl = ""
    End Function


    '        --------------------------------------------------------  Fcommand
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Fcommand = ""
    End Function


    '        --------------------------------------------------------- MemorySwitch
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = ""
    End Function


    '        --------------------------------------------------------- LostMotionRevision
    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        LostMotionRevision = ""
    End Function


    '        --------------------------------------------------------- StatusU
    Public Function StatusU() As String
        StatusU = ""
    End Function


    '        --------------------------------------------------------- Volt
    Public Function Volt() As String
        Volt = ""
    End Function


    '        --------------------------------------------------------- Get_Volt_Value
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        Get_Volt_Value = ""
    End Function


    '        ---------------------------------------------------------  TrackMode
    Public Function TrackMode(ByRef Mode As Boolean) As String
        TrackMode = ""
    End Function


    '        ----------------------------------------------------------------- Hist
    Public Function Hist() As String
        Hist = ""
    End Function
End Class
