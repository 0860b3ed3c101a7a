''' <summary>
''' Builds text commands for a two-axis stage controller; each method returns one command string and
''' sends nothing itself. Axis-taking methods map axis 0 to both axes ("W") and 1 or 2 to a single
''' axis, and return an empty string for any other axis or for out-of-range values. Methods that
''' build no command here also return an empty string. Status text is handed to the shared parsers
''' together with the fixed axis count, and the only instance state is MarkKind, set to 4 on
''' construction.
''' </summary>
Friend Class MINI5D
    ''' <summary>
    ''' Passed to inGet_Coordinate_Value and inGet_Stage_Status as the axis count, and also the
    ''' upper bound of the single-axis checks written as literal 2 below.
    ''' </summary>
    Const MaxAxis As Short = 2

    Enum Mini5DType
        Min5D = 4
    End Enum

    Private MarkKind As Short
    ''' <summary>
    ''' Sets MarkKind to 4, the value of Min5D, so MarkType reads Min5D until a caller assigns
    ''' another value.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        MarkKind = 4
    End Sub
    Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Stores the enum in a Short field, so Get converts MarkKind back to Mini5DType.
    ''' </summary>
    Public Property MarkType() As Mini5DType
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As Mini5DType)
            MarkKind = Value
        End Set
    End Property

    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property

    ''' <summary>
    ''' Axis 0 gives "H:W" and axis 2 gives "H:2"; Dir_Renamed does not affect the result.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        If Axis = 0 Then
            ReturnOrigin = "H:W"
        ElseIf (Axis >= 1 And Axis <= 2) Then
            ReturnOrigin = "H:" & Axis
        Else
            ReturnOrigin = ""
        End If
    End Function

    ''' <summary>
    ''' Same axis mapping as ReturnOrigin with the "R:" prefix, so axis 0 gives "R:W" and axis 1
    ''' gives "R:1".
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:W"
        ElseIf (Axis >= 1 And Axis <= 2) Then
            ReturnLogicalOrigin = "R:" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function

    Public Function Go() As String
        Go = "G"
    End Function

    ''' <summary>
    ''' Each amount is split into a direction from GetAxisDir and a magnitude from Math.Abs; for
    ''' example, axis 0 with -500 and 300 gives "M:W", GetAxisDir(-500), "P500", GetAxisDir(300),
    ''' "P300". A single axis uses only Value1.
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = 0 Then
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & System.Math.Abs(Value1) & GetAxisDir(value2) & "P" & System.Math.Abs(value2)
        ElseIf (Axis >= 1 And Axis <= 2) Then
            MoveRelativity = "M:" & Axis & GetAxisDir(Value1) & "P" & System.Math.Abs(Value1)
        Else
            MoveRelativity = ""
        End If
    End Function

    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        MoveAbsolutely = ""
    End Function

    Public Function StopStageEmergency() As String
        ' Takes no axis and returns the same "L:E" text every time.
        StopStageEmergency = "L:E"
    End Function

    ''' <summary>
    ''' Axis 0 gives "L:W", and 1 or 2 gives "L:1" or "L:2".
    ''' </summary>
    Public Function StopStage(ByRef Axis As Short) As String
        If Axis = 0 Then
            StopStage = "L:W"
        ElseIf (Axis >= 1 And Axis <= 2) Then
            StopStage = "L:" & Axis
        Else
            StopStage = ""
        End If
    End Function

    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        FreeHold = ""
    End Function

    ''' <summary>
    ''' GetAxisDir2 turns each Boolean into its direction text; axis 0 appends the directions of
    ''' both Dir1 and Dir2, while a single axis uses only Dir1.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True) As String
        If Axis = 0 Then
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
        ElseIf (Axis >= 1 And Axis <= 2) Then
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
    End Function

    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        ' Range 1 accepts Slow1 and Fast1 from 1 to 125, and Range 2 accepts them from 2000 to
        ' 8000. With the default Range 2, Slow1 2000 and Fast1 5000 give "D:2F2000F5000", but
        ' Slow1 1000 gives "". Only Range, Slow1 and Fast1 appear in the output.
        If (Slow1 >= 1 And Slow1 <= 125 And Fast1 >= 1 And Fast1 <= 125 And Range = 1) Or (Slow1 >= 2000 And Slow1 <= 8000 And Fast1 >= 2000 And Fast1 <= 8000 And Range = 2) Then
            Speed = "D:" & Range & "F" & Slow1 & "F" & Fast1
        Else
            Speed = ""
        End If
    End Function

    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        ' Both pulse counts must lie from 0 to 40: 10 and 40 give "F:10,40", and 41 in either
        ' gives "".
        If Pulse1 < 0 Or Pulse1 > 40 Or Pulse2 < 0 Or Pulse2 > 40 Then
            LostMotionRevision = ""
        Else
            LostMotionRevision = "F:" & Pulse1 & "," & Pulse2
        End If
    End Function

    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function

    ''' <summary>
    ''' The axis count in MaxAxis is supplied here, so callers pass only the status text and the
    ''' axis number.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, MaxAxis, Axis)
    End Function

    ''' <summary>
    ''' Same delegation pattern as Get_Coordinate_Value, with ACKNumber forwarded as given.
    ''' </summary>
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Get_Stage_Status = inGet_Stage_Status(Qstatus, MaxAxis, ACKNumber)
    End Function

    Public Function Status2() As String
        Status2 = ""
    End Function

    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        InsideInformation = ""
    End Function

    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        ClearOrigin = ""
    End Function

    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        MoveCircle = ""
    End Function

    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        MoveLine = ""
    End Function

    Public Function ResetAlarm(ByRef Axis As Short) As String
        ResetAlarm = ""
    End Function

    Public Function Wait(ByRef wTime As Short) As String
        Wait = ""
    End Function

    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        OutputTrigger = ""
    End Function

    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        DivisionCount = ""
    End Function

    Public Function InputIO() As String
        InputIO = ""
    End Function

    Public Function OutputIO(ByRef OutData As Short) As String
        OutputIO = ""
    End Function

    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        RemoteControl = ""
    End Function

    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Fcommand = ""
    End Function

    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = ""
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
