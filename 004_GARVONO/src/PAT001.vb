' Builds single-axis command strings, each a letter code and a colon followed by parameters, for
' axis 1 or for the whole set written as W. Axis 0 maps to W, axis 1 to its own number, and any
' other axis yields an empty string. Range checks on rejected values return that same empty
' string. The methods only build and return text and keep no state besides MarkType. Reply parsing
' is handed to inGet_Coordinate_Value and inGet_Stage_Status with a fixed 1.
Option Strict Off
Option Explicit On
Friend Class PAT001

    Private Sub Class_Initialize_Renamed()
        ' MarkKind is a Short, so the enum value 15 is stored as a plain number and converted back
        ' to PAT001Type by the MarkType getter.
        MarkKind = PAT001Type.PAT_001
    End Sub
    
    Public Sub New()
        MyBase.New()
        ' The constructor runs Class_Initialize_Renamed so that MarkType reads PAT_001 as soon as
        ' the object exists.
        Class_Initialize_Renamed()
    End Sub
    
    Public Enum PAT001Type
        PAT_001 = 15
    End Enum
    
    Dim MarkKind As Short
    ''' <summary>
    ''' The highest axis number is 1, so the axis checks below accept exactly 1 besides 0.
    ''' </summary>
    Const MaxAxis As Short = 1
    
    Public Property MarkType() As PAT001Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As PAT001Type)
            MarkKind = Value
        End Set
    End Property
    
    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property
    
    ''' <summary>
    ''' ReturnOrigin(0) gives "H:W" and ReturnOrigin(1) gives "H:1"; every other axis value gives
    ''' "".
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        
        If Axis = 0 Then
            ReturnOrigin = "H:" & "W"
        ElseIf (Axis >= 1) And (Axis <= 1) Then
            ReturnOrigin = "H:" & Axis
        Else
            ReturnOrigin = ""
        End If
        
    End Function
    
    ''' <summary>
    ''' Uses the same axis mapping as ReturnOrigin with an R prefix, so axis 0 gives "R:W" and axis
    ''' 1 gives "R:1".
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:" & "W"
        ElseIf (Axis >= 1) And (Axis <= 1) Then
            ReturnLogicalOrigin = "R:" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If
        
    End Function
    
    Public Function Go() As String
        
        Go = "G:"
        
    End Function
    
    ''' <summary>
    ''' The result is "M:", then W or the axis number, then the text GetAxisDir3 makes from Value1,
    ''' then "P" and the magnitude of Value1. MoveRelativity(1, -250) gives "M:1", GetAxisDir3's
    ''' text for -250, and "P250".
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        
        If Axis = 0 Then
            MoveRelativity = "M:" & "W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        ElseIf (Axis >= 1) And (Axis <= 1) Then
            MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveRelativity = ""
        End If
        
    End Function
    
    ''' <summary>
    ''' Same layout as MoveRelativity but with an A prefix, so MoveAbsolutely(0, 300) gives "A:W",
    ''' GetAxisDir3's text for 300, and "P300".
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        
        If Axis = 0 Then
            MoveAbsolutely = "A:" & "W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        ElseIf (Axis >= 1) And (Axis <= 1) Then
            MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveAbsolutely = ""
        End If
        
    End Function
    
    Public Function StopStageEmergency() As String
        
        ' Takes no axis and always returns "L:E".
        StopStageEmergency = "L:" & "E"
        
    End Function
    
    Public Function StopStage(ByRef Axis As Short) As String
        
        ' StopStage(0) gives "L:W" and StopStage(1) gives "L:1"; other axes give "".
        If Axis = 0 Then
            StopStage = "L:" & "W"
        ElseIf (Axis >= 1) And (Axis <= 1) Then
            StopStage = "L:" & Axis
        Else
            StopStage = ""
        End If
        
    End Function
    
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        
        If Axis = 0 Then
            ' CInt(True) is -1 in Visual Basic, so Math.Abs turns the flag into 1 or 0.
            ' FreeHold(1, True) gives "C:11" and FreeHold(0, False) gives "C:W0".
            FreeHold = "C:" & "W" & Math.Abs(CInt(Mode))
        ElseIf (Axis >= 1) And (Axis <= 1) Then
            FreeHold = "C:" & Axis & Math.Abs(CInt(Mode))
        Else
            FreeHold = ""
        End If
        
    End Function
    
    ''' <summary>
    ''' The result is "J:", then W or the axis number, then whatever GetAxisDir2 returns for Dir1.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        
        If Axis = 0 Then
            Jog = "J:" + "W" + GetAxisDir2(Dir1)
        ElseIf (Axis >= 1) And (Axis <= 1) Then
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
        
    End Function
    
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 200) As String
        
        ' The checks run in order on Slow1, Fast1 and Rate1, and the first failure returns "".
        ' Slow1 and Fast1 must lie in 50..50000 and Rate1 in 0..1000. Slow1 is not compared with
        ' Fast1.
        If Slow1 < 50 Or Slow1 > 50000 Then
            Speed = ""
        ElseIf Fast1 < 50 Or Fast1 > 50000 Then
            Speed = ""
        ElseIf Rate1 < 0 Or Rate1 > 1000 Then
            Speed = ""
        Else
            
            ' Speed(1, 500, 5000, 200) gives "D:1S500F5000R200", and axis 0 writes W in place of
            ' the number. The output holds only the first axis's three values.
            If Axis = 0 Then
                Speed = "D:" & "W" & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
            ElseIf (Axis >= 1) And (Axis <= 1) Then
                Speed = "D:" & Axis & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
            Else
                Speed = ""
            End If
            
        End If
        
    End Function
    ''' <summary>
    ''' StatusQ and Status2 return the fixed queries "Q:" and "!:".
    ''' </summary>
    Public Function StatusQ() As String
        
        StatusQ = "Q:"
        
    End Function
    
    Public Function Status2() As String
        
        Status2 = "!:"
        
    End Function
    
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        
        ' Passes the reply text, a fixed 1 and the axis to inGet_Coordinate_Value and returns
        ' whatever that helper yields.
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 1, Axes)
        
    End Function
    
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        
        ' Passes the reply, a fixed 1 and ACKNumber to inGet_Stage_Status and returns its result
        ' unchanged.
        Get_Stage_Status = inGet_Stage_Status(Qstatus, 1, ACKNumber)
        
    End Function
    
    Public Function InsideInformation(ByRef Func As StdModule.InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        ' Only iVersion maps to a query ("?:V"); every other member gives "".
        Select Case Func
            Case StdModule.InsideInfo.iVersion
                InsideInformation = "?:V"
            Case Else
                InsideInformation = ""
        End Select
    End Function
    
    Public Function InputIO() As String
        
        InputIO = "I:"
        
    End Function
    
    Public Function OutputIO(ByRef OutData As Short) As String
        
        ' Out-of-range data is not rejected but replaced by 0. OutputIO(20) gives "O:0", while
        ' OutputIO(5) gives "O:5".
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:" & "0"
        Else
            OutputIO = "O:" & OutData
        End If
        
    End Function
    
    Public Function SetOriginMode(ByRef Mode As Boolean) As String
        
        ' True gives "S:O1" and False gives "S:O0".
        If Mode Then
            SetOriginMode = "S:" & "O" & "1"
        Else
            SetOriginMode = "S:" & "O" & "0"
        End If
        
    End Function
    
    Public Function SetLogicalOffset(ByRef Count As Integer) As String
        
        ' Count must lie in 0..16777215, otherwise the result is "". SetLogicalOffset(1000) gives
        ' "S:N1000".
        If Count < 0 Or Count > 16777215 Then
            SetLogicalOffset = ""
        Else
            SetLogicalOffset = "S:" & "N" & Count
        End If
        
    End Function
    
    Public Function SetJOGSpeed(ByRef Idx As Short, ByRef Factor As Integer) As String
        
        ' The index and the factor are joined with no separator, so SetJOGSpeed(1, 2000) gives
        ' "S:J12000". Indices 0 and 1 accept factors 100..30000, index 2 accepts 0..1000, and
        ' other indices give "".
        If Idx = 0 Or Idx = 1 Then
            If Factor < 100 Or Factor > 30000 Then
                SetJOGSpeed = ""
            Else
                SetJOGSpeed = "S:" & "J" & Idx & Factor
            End If
        ElseIf Idx = 2 Then
            If Factor < 0 Or Factor > 1000 Then
                SetJOGSpeed = ""
            Else
                SetJOGSpeed = "S:" & "J" & Idx & Factor
            End If
        Else
            SetJOGSpeed = ""
        End If
        
    End Function
    
    Public Function SensorStatus(ByRef Name As Short) As String
        
        ' Name must lie in 0..5; SensorStatus(3) gives "?:L3".
        If Name < 0 Or Name > 5 Then
            SensorStatus = ""
        Else
            SensorStatus = "?:" & "L" & Name
        End If
        
    End Function
    
    Public Function GetOriginMode() As String
        
        ' Uses the same O letter as SetOriginMode but under the V prefix.
        GetOriginMode = "V:" & "O"
        
    End Function
    
    Public Function GetLogicalOffset() As String
        
        ' Uses the same N letter as SetLogicalOffset but under the V prefix.
        GetLogicalOffset = "V:" & "N"
        
    End Function
    
    Public Function GetJOGSpeed(ByRef Idx As Short) As String
        
        ' Accepts the same indices 0..2 as SetJOGSpeed; GetJOGSpeed(2) gives "V:J2".
        If Idx < 0 Or Idx > 2 Then
            GetJOGSpeed = ""
        Else
            GetJOGSpeed = "V:" & "J" & Idx
        End If
        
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
    
    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef Value3 As Integer = 0, Optional ByRef Value4 As Integer = 0) As String
        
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
    
    Public Function OutputTrigger(ByRef Func As StdModule.TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        
        OutputTrigger = ""
        
    End Function
    
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        
        DivisionCount = ""
        
    End Function
    
    Public Function RemoteControl(ByRef Func As StdModule.ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        
        RemoteControl = ""
        
    End Function
    
    Public Function Fcommand(ByRef Func As StdModule.FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        
        Fcommand = ""
        
    End Function
    
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        
        MemorySwitch = ""
        
    End Function
    
End Class
