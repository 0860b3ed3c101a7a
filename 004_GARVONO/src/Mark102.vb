Option Strict Off
Option Explicit On

''' <summary>
''' Builds text commands for a two-axis stage controller and only returns the strings. Axis 0
''' addresses both axes as "W", axes 1 and 2 address a single axis, and any other axis value gives
''' an empty string. An empty string is the "no command" result throughout the class.
''' </summary>
Friend Class Mark102

    '===================================================================================
    ' Program   : MARK102 control class
    ' Create    : 2002/05/16
    ' Copy from SG01_mark102 library .
    '===================================================================================

    Private Const MaxAxis As Short = 2 'Maximum Axis

    ''' <summary>
    ''' Selects the command format. The constructor sets Mark102, and any other value takes the
    ''' alternate branch in Go and Speed.
    ''' </summary>
    Private MarkKind As Short

    Private Sub Class_Initialize_Renamed()
        '初期化
        MarkKind = Mark102Type.Mark102
    End Sub

    Sub New()
        MyBase.New()
        Call Class_Initialize_Renamed()
    End Sub

    'Mark102.MarkTypePropertyの設定

    Property MarkType() As Mark102Type
        Get
            'Get property of current mark type
            MarkType = MarkKind
        End Get
        Set(ByVal Value As Mark102Type)
            MarkKind = Value
        End Set
    End Property

    '===================================================================================
    ' Program   : Mark102.MaxAxis Property
    '
    ' Explanation : this property will be returned the number of the maximum axis an 
    '           actual using controller have.
    '
    ' Create    : 2002/05/16
    '===================================================================================
    Public ReadOnly Property Max_Axis() As Short
        Get
            ' Always 2, matching the axis range 1 to 2 accepted by the command builders.
            Max_Axis = MaxAxis
        End Get
    End Property

    '===================================================================================
    ' Program   : Mark102.ReturnOrigin Method
    '
    ' Explanation : this method will be returned the command of "Datum setting".
    '           and If you want to check command message, please except below.
    '
    '           aMark102.ReturnOrigin (Axis_,True)
    '           giving argument, "Value_ must be except 0(W:ALL) .
    '           Axis [0-2]:0 = W:ALL, [0-2]:1 = W:ALL
    '
    '           Dir_ [TRUE-FALSE]:TRUE = +, FALSE = -
    '
    ' Create    : 2002/05/16
    '===================================================================================
    Public Function ReturnOrigin(ByRef Axis As Short,
            Optional ByRef Dir_Renamed As Boolean = True) As String
        '"Datum setting" [H:] command

        'generate command message
        If Axis = 0 Then
            ' Both axes are homed in the direction given by Dir_Renamed, written as the text
            ' GetAxisDir2 returns after "H:W".
            ReturnOrigin = "H:W" + GetAxisDir2(Dir_Renamed)
        ElseIf Axis >= 1 And Axis <= 2 Then
            ' With Option Strict Off, + joins these strings the same way &, so axis 1 gives "H:1"
            ' followed by the direction text.
            ReturnOrigin = "H:" & CStr(Axis) + GetAxisDir2(Dir_Renamed)
        Else
            'no Axis
            ReturnOrigin = ""
        End If

    End Function

    '===================================================================================
    ' Program   : Mark102.ReturnLogicalOrigin Method
    '
    ' Explanation : this method will be returned the command of "Setting logical position origin on the current position".
    '           and If you want to check command message, please except below.
    '
    '           aMark102.ReturnOrigin (Axis_)
    '           giving argument, "Value_ must be except 0(W:ALL) .
    '           Axis [0-2]:0 = W:ALL, [0-2]:1 = W:ALL
    '
    '
    ' Create    : 2002/05/16
    '===================================================================================
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String

        'generate command message
        If Axis = 0 Then
            ' Axis 0 gives "R:W" and axis 2 gives "R:2". This command takes no value and no
            ' direction.
            ReturnLogicalOrigin = "R:W"
        ElseIf Axis >= 1 And Axis <= 2 Then
            ReturnLogicalOrigin = "R:" & CStr(Axis)
        Else
            'no Axis
            ReturnLogicalOrigin = ""
        End If
    End Function

    '===================================================================================
    ' Program   : Mark102.Go method
    '
    ' Explanation : this method will be returned the command of "Start moving".
    '           and If you want to check command message, please except below.
    '
    '           aMark102.Go
    '
    ' Create    : 2002/05/17
    '===================================================================================
    Public Function Go() As String
        ''Start moving" [G:][G] command

        'generate command message
        If MarkKind = Mark102Type.Mark102 Then
            ' Only Mark102 uses the form with a colon. Mark102M5P and any other value get a bare
            ' "G".
            Go = "G:"
        Else
            Go = "G"
        End If
    End Function

    '===================================================================================
    ' Program   : Mark102.MoveRelativity Method
    '
    ' Explanation : this method will be returned the command of "Move R & Th axis Relatively".
    '           and If you want to check command message, please except below.
    '
    '           aMark102.MoveRelativity (Axis_)
    '           giving argument, "Value_ must be except 0 .
    '           Axis [0-2]:0 = W:ALL, [0-2]:1 = W:ALL
    '
    '
    ' Create    : 2002/05/16
    '===================================================================================
    Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer,
            Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0,
            Optional ByRef value4 As Integer = 0) As String
        '"Move R & Th axis Relatively" [M:W][+-]P[Data] [d] command

        'generate command message
        If Axis = 0 Then
            ' For both axes, Value1 drives axis 1 and value2 drives axis 2, and value3 and value4
            ' are not used. The sign goes through GetAxisDir and the magnitude follows "P", so
            ' axis 1 with Value1 = -500 gives "M:1", the direction text, then "P500".
            ' Integer.MinValue makes Math.Abs raise an OverflowException.
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(System.Math.Abs(value2))
        ElseIf Axis >= 1 And Axis <= 2 Then
            MoveRelativity = "M:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
        Else
            'no  Axis
            MoveRelativity = ""
        End If
    End Function

    '===================================================================================
    ' Program   : Mark102.MoveAbsolutely Method
    '
    ' Explanation : this method will be returned the command of "Move R & Th axis Absolutely".
    '           and If you want to check command message, please except below.
    '
    '           aMark102.MoveRelativity (Axis_)
    '           giving argument, "Value_ must be except 0 .
    '           Axis [0-2]:0 = W:ALL, [0-2]:1 = W:ALL
    '
    '
    ' Create    : 2002/05/16
    '===================================================================================
    Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer,
            Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0,
            Optional ByRef value4 As Integer = 0) As String
        'Move R & Th axis Absolutely [A:][W][+-]P[Data] [d] command
        MoveAbsolutely = ""
    End Function

    '===================================================================================
    ' Program   : Mark102.StopStageEmergency Method
    '
    ' Explanation : this method will be returned the command of "Stop stage emergency".
    '           and If you want to check command message, please except below.
    '
    '           aMark102.StopStageEmergency
    '           giving argument, "Value_ must be except 0 .
    '           Axis [0-2]:0 = W:ALL, [0-2]:1 = W:ALL
    '
    '
    ' Create    : 2002/05/17
    '===================================================================================
    Function StopStageEmergency() As String
        '"Stop stage emergency" [L:W][E][Data] command

        'generate command message
        StopStageEmergency = "L:E"

    End Function

    '===================================================================================
    ' Program   : Mark102.StopStage Method
    '
    ' Explanation : this method will be returned the command of "Stop stage".
    '           and If you want to check command message, please except below.
    '
    '           aMark102.StopStage
    '           giving argument, "Value_ must be except 0 .
    '           Axis [0-2]:0 = W:ALL, [0-2]:1 = W:ALL
    '
    '
    ' Create    : 2002/05/17
    '===================================================================================
    Function StopStage(ByRef Axis As Short) As String
        '"Stop stage" [L:][W][Data] command

        'generate command message
        If Axis >= 1 And Axis <= 2 Then
            ' Axis 0 has no both-axes form here and returns an empty string.
            StopStage = "L:" & CStr(Axis)
        Else
            'no  Axis
            StopStage = ""
        End If

    End Function

    '===================================================================================
    ' Program   : Mark102.FreeHold Method
    '
    ' Explanation : this method will be returned the command of "On the current position, 
    '               set on/off as the holding a stage position".
    '               When Mode is True, the command will be setted ON.
    '               When Mode is False),the command will be setted OFF
    '           and If you want to check command message, please except below.
    '
    ' Create    : 2002/05/17
    '===================================================================================
    Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        ''"On the current position, set on/off as the holding a stage position" [C:][W][Data] command

        'generate command message
        If Axis >= 1 And Axis <= 2 Then
            'freehold on/off command
            FreeHold = "C:" & CStr(Axis) & CStr(System.Math.Abs(CShort(Mode)))
        Else
            'no Axis
            FreeHold = ""
        End If
    End Function

    '===================================================================================
    ' Program   : Mark102.Jog method
    '
    ' Create    : 2002/05/17
    '===================================================================================
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean,
            Optional ByRef Dir2 As Boolean = True) As String
        ''Jog" [J:][W][+-] command

        'generate command message
        If Axis = 0 Then
            ' Dir1 sets axis 1 and Dir2 sets axis 2. A single axis uses only Dir1 and ignores
            ' Dir2.
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
        ElseIf Axis >= 1 And Axis <= 2 Then
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            'no Axis
            Jog = ""
        End If
    End Function

    '===================================================================================
    ' Program   : Mark102.Speed method
    '
    ' Create    : 2002/05/17
    '===================================================================================
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer,
            ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000,
            Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200,
            Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000,
            Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000,
            Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String

        'argument check
        If Slow1 < 1 Or Slow1 > 20000 Or (Fast1 < 1 Or Fast1 > 20000) Or (Rate1 < 0 Or Rate1 > 1000) Or (Slow2 < 1 Or Slow2 > 20000) Or (Fast2 < 1 Or Fast2 > 20000) Or (Rate2 < 0 Or Rate2 > 1000) Then
            ' Slow and Fast must lie in 1 to 20000 and Rate in 0 to 1000 for sets 1 and 2. One
            ' value out of range empties the whole command. Sets 3 and 4 are not checked and never
            ' appear in the output.
            Speed = ""
            Exit Function
        End If

        'generate command message
        If MarkKind = Mark102Type.Mark102 Then
            'generate command message
            If Axis = 0 Then
                'generate command message
                Speed = "D:WS" & CStr(System.Math.Abs(Slow1)) & "F" & CStr(System.Math.Abs(Fast1)) & "R" & CStr(System.Math.Abs(Rate1)) & "S" & CStr(System.Math.Abs(Slow2)) & "F" & CStr(System.Math.Abs(Fast2)) & "R" & CStr(System.Math.Abs(Rate2))
            ElseIf Axis >= 1 And Axis <= 2 Then
                ' Speed(1, 500, 5000, 200) gives "D:1S500F5000R200". Only the first set is written
                ' for a single axis.
                Speed = "D:" & CStr(Axis) & "S" & CStr(System.Math.Abs(Slow1)) & "F" & CStr(System.Math.Abs(Fast1)) & "R" & CStr(System.Math.Abs(Rate1))
            Else
                'no Axis
                Speed = ""
            End If
        Else
            ' In the alternate format Axis is ignored, Range (1 or 2) follows "D:", and both sets
            ' are always written. For example, Range 2 with Slow1 500, Fast1 5000, Rate1 200 and
            ' the defaults for set 2 gives "D:2S500F5000R200S1000F5000R200".
            If Range >= 1 And Range <= 2 Then
                'generate command message
                Speed = "D:" & CStr(Range) & "S" & CStr(System.Math.Abs(Slow1)) & "F" & CStr(System.Math.Abs(Fast1)) & "R" & CStr(System.Math.Abs(Rate1)) & "S" & CStr(System.Math.Abs(Slow2)) & "F" & CStr(System.Math.Abs(Fast2)) & "R" & CStr(System.Math.Abs(Rate2))
            Else
                'no Axis
                Speed = ""
            End If
        End If
    End Function

    Function StatusQ() As String
        'status" Q: command
        StatusQ = "Q:"
    End Function

    Function Status2() As String
        'status" !: command
        Status2 = "!:"
    End Function

    Function InsideInformation(ByRef Func As InsideInfo,
            Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String

        'generate command message
        Select Case Func
            'Version
            Case InsideInfo.iVersion
                ' Only the version query produces a command. Every other InsideInfo value gives an
                ' empty string, and Axis and MemNumber are not used.
                InsideInformation = "?:V"
            Case Else
                'no command message
                InsideInformation = ""
        End Select
    End Function

    ''' <summary>
    ''' Passes 2 as the axis count to the shared parser together with the status text and the axis.
    ''' </summary>
    Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        'mark102 and M5P get same command.

        'generate command message
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axis)
    End Function

    ''' <summary>
    ''' Passes 2 as the axis count to the shared parser together with the status text and the
    ''' acknowledgement number.
    ''' </summary>
    Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        'mark102 and M5P get same command.

        'generate command message
        Get_Stage_Status = inGet_Stage_Status(Qstatus, 2, ACKNumber)
    End Function

    ''' <summary>
    ''' This and the builders below return an empty string whatever arguments they get, so callers
    ''' must treat empty as nothing to send.
    ''' </summary>
    Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        'cannot execute command in this controller
        LostMotionRevision = ""
    End Function

    '===================================================================================
    ' Program   : Mark102.ClearOrigin Method
    '
    ' Create    : 2002/05/16
    '===================================================================================
    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer,
            Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0,
            Optional ByRef value4 As Integer = 0) As String

        'cannot execute command in this controller

        ClearOrigin = ""
    End Function

    Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String

        'cannot execute command in this controller

        MoveCircle = ""

    End Function

    Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String

        'cannot execute command in this controller

        MoveLine = ""

    End Function

    '=======================================================
    ' Program   : Mark102.ResetAlarm Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/01
    '=======================================================
    Function ResetAlarm(ByRef Axis As Short) As String
        'cannot execute command in this controller
        ResetAlarm = ""
    End Function

    Function Wait(ByRef wTime As Short) As String

        'cannot execute command in this controller
        Wait = ""
    End Function

    '=======================================================
    ' Program   : Mark102.OutputTrigger Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/01
    '=======================================================
    Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1,
            Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        'cannot execute command in this controller
        OutputTrigger = ""
    End Function

    '=======================================================
    ' Program   : Mark102.DivisionCount Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/01
    '=======================================================
    Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        'cannot execute command in this controller
        DivisionCount = ""
    End Function

    '=======================================================
    ' Program   : Mark102.InputIO Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/01
    '=======================================================
    Function InputIO() As String
        'cannot execute command in this controller
        InputIO = ""
    End Function

    Function OutputIO(ByRef OutData As Short) As String

        'cannot execute command in this controller
        OutputIO = ""
    End Function

    Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String

        'cannot execute command in this controller
        RemoteControl = ""
    End Function

    Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        'cannot execute command in this controller
        Fcommand = ""
    End Function

    Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        'cannot execute command in this controller
        MemorySwitch = ""
    End Function

    '=======================================================
    ' Program   : Mark102.StatusU Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/04
    '=======================================================
    Function StatusU() As String

        'cannot execute command in this controller
        StatusU = ""
    End Function

    '=======================================================
    ' Program   : Mark102.Volt Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/04
    '=======================================================
    Function Volt() As String
        'cannot execute command in this controller
        Volt = ""
    End Function

    '=======================================================
    ' Program   : Mark102.Get_Volt_Value Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/04
    '=======================================================
    Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        'cannot execute command in this controller
        Get_Volt_Value = ""
    End Function

    '=======================================================
    ' Program   : Mark102.TrackMode Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/04
    '=======================================================
    Function TrackMode(ByRef Mode As Boolean) As String

        'cannot execute command in this controller
        TrackMode = ""

    End Function

    '=======================================================
    ' Program   : Mark102.Hist Method
    '
    ' Explanation: this method is cannot execute in this controller
    '
    ' Create    : 2002/07/05
    '=======================================================
    Function Hist() As String

        'cannot execute command in this controller
        Hist = ""
    End Function

    '-------------------------------------------------------
    ' Mark102Type enumerator
    '
    ' Create    : 2002/04/09
    '-------------------------------------------------------
    Enum Mark102Type
        ''' <summary>
        ''' MarkKind holds one of these values. Only Mark102 is tested by name, so any other value
        ''' selects the alternate command format.
        ''' </summary>
        Mark102 = 5
        Mark102M5P = 40
    End Enum

End Class
