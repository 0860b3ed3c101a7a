''' <summary>
''' Builds command strings for a controller with four axes, in the same pattern as BS302GS. Each
''' command method returns text, axis 0 gives the all-axes form marked W, and axes 1 to 4 give the
''' single-axis form. Any other axis or out-of-range argument gives an empty string that the caller
''' must test. Unlike the two-axis class, the all-axes move and speed commands carry one field per
''' axis, four in all, and Speed checks all four rates before building anything. MarkKind is the
''' only instance state; status replies go to shared helpers together with MaxAxis.
''' </summary>
Class BS304GS
    Public Enum BS304GSType
        BS304GS_001 = 66
        BS304GS_002 = 67
        BS304GS_005 = 68
        BS304GS_010 = 69
    End Enum
    
    ''' <summary>
    ''' Reported by Max_Axis and handed to the status helpers. The command methods spell their range
    ''' as 1 To 4 rather than reading this constant, so the two must be kept in step by hand.
    ''' </summary>
    Const MaxAxis As Short = 4

    ''' <summary>
    ''' Holds a BS304GSType value as a Short; the constructor starts it at BS304GS_001.
    ''' </summary>
    Dim MarkKind As Short
    Private Sub Class_Initialize_Renamed()
        MarkKind = BS304GSType.BS304GS_001
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Public Property MarkType() As BS304GSType
        Get
            MarkType = MarkKind
        End Get
        Set(Value As BS304GSType)
            MarkKind = Value
        End Set
    End Property
    ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property
    ''' <summary>
    ''' Axis 0 gives H:W, axis 4 gives H:4 and axis 5 an empty string; the R and Z origin methods
    ''' below map axes the same way.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        Select Case Axis
            Case 0
                ReturnOrigin = "H:W"
            Case 1 To 4
                ReturnOrigin = "H:" & Axis
            Case Else
                ReturnOrigin = ""
        End Select
    End Function
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        Select Case Axis
            Case 0
                ReturnLogicalOrigin = "R:W"
            Case 1 To 4
                ReturnLogicalOrigin = "R:" & Axis
            Case Else
                ReturnLogicalOrigin = ""
        End Select
    End Function
    Public Function LogicalOrigin(ByRef Axis As Short) As String
        Select Case Axis
            Case 0
                LogicalOrigin = "Z:W"
            Case 1 To 4
                LogicalOrigin = "Z:" & Axis
            Case Else
                LogicalOrigin = ""
        End Select
    End Function
    Public Function Go() As String
        Go = "G"
    End Function
    ''' <summary>
    ''' Each value contributes GetAxisDir3's text for it, then P and its absolute value, so sign
    ''' information reaches the command only through GetAxisDir3.
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        Select Case Axis
            Case 0
                ' All four values are written in axis order even when left at the default 0, which
                ' still emits GetAxisDir3(0) and P0. Axis 0 with 10 and -20 gives M:W,
                ' GetAxisDir3(10), P10, GetAxisDir3(-20), P20, then that zero pair twice more.
                MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(Value2) & "P" & Math.Abs(Value2) & GetAxisDir3(Value3) & "P" & Math.Abs(Value3) & GetAxisDir3(Value4) & "P" & Math.Abs(Value4)
            Case 1 To 4
                ' A single axis uses only Value1; axis 3 with -7.5 gives M:3, GetAxisDir3(-7.5),
                ' P7.5 in a culture that writes a point as decimal separator.
                MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
            Case Else
                MoveRelativity = ""
        End Select
    End Function
    ''' <summary>
    ''' Same layout under the A prefix, so the all-axes form also writes a 0 value for every axis
    ''' the caller leaves out.
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        Select Case Axis
            Case 0
                MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(Value2) & "P" & Math.Abs(Value2) & GetAxisDir3(Value3) & "P" & Math.Abs(Value3) & GetAxisDir3(Value4) & "P" & Math.Abs(Value4)
            Case 1 To 4
                MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
            Case Else
                MoveAbsolutely = ""
        End Select
    End Function
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function
    ''' <summary>
    ''' An out-of-range axis gives an empty string, never the L:E text of StopStageEmergency.
    ''' </summary>
    Public Function StopStage(ByRef Axis As Short) As String
        Select Case Axis
            Case 0
                StopStage = "L:W"
            Case 1 To 4
                StopStage = "L:" & Axis
            Case Else
                StopStage = ""
        End Select
    End Function
    ''' <summary>
    ''' CInt(True) is -1 and CInt(False) is 0, so Math.Abs yields 1 or 0, appended with no
    ''' separator: axis 4 with True gives C:41, axis 0 with False gives C:W0.
    ''' </summary>
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        Select Case Axis
            Case 0
                FreeHold = "C:W" & Math.Abs(CInt(Mode))
            Case 1 To 4
                FreeHold = "C:" & Axis & Math.Abs(CInt(Mode))
            Case Else
                FreeHold = ""
        End Select
    End Function
    ''' <summary>
    ''' Axis 0 is refused and SPD must be 1 to 4. CStr(SPD) keeps the final + a concatenation,
    ''' because + between a string and a Short would attempt numeric addition.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir_Renamed As Boolean, Optional ByRef SPD As Short = 1) As String
        Select Case Axis
            Case 0
                Jog = ""
            Case 1 To 4
                Select Case SPD
                    Case 1 To 4
                        Jog = "JY:" & Axis & " " + GetAxisDir2(Dir_Renamed) + CStr(SPD)
                    Case Else
                        Jog = ""
                End Select
            Case Else
                Jog = ""
        End Select
    End Function
    ''' <summary>
    ''' Every rate, including those a single-axis command never writes, must be in 1 to 4,000,000.
    ''' The 500000 defaults pass, but Speed(2, 1000, 0) returns an empty string.
    ''' </summary>
    Public Function Speed(ByRef Axis As Short, ByRef Fast1 As Integer, Optional ByRef Fast2 As Integer = 500000, Optional ByRef Fast3 As Integer = 500000, Optional ByRef Fast4 As Integer = 500000) As String
        Select Case Fast1
            Case 1 To 4000000
            Case Else
                Speed = ""
                Exit Function
        End Select
        Select Case Fast2
            Case 1 To 4000000
            Case Else
                Speed = ""
                Exit Function
        End Select
        Select Case Fast3
            Case 1 To 4000000
            Case Else
                Speed = ""
                Exit Function
        End Select
        Select Case Fast4
            Case 1 To 4000000
            Case Else
                Speed = ""
                Exit Function
        End Select
        Select Case Axis
            Case 0
                ' Axis 0 with 100, 200, 300 and 400 gives D:WF100F200F300F400; axis 2 with 100
                ' gives D:2F100.
                Speed = "D:WF" & Math.Abs(Fast1) & "F" & Math.Abs(Fast2) & "F" & Math.Abs(Fast3) & "F" & Math.Abs(Fast4)
            Case 1 To 4
                Speed = "D:" & Axis & "F" & Math.Abs(Fast1)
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
    ''' The result comes straight from inGet_BioCoordinate_Value with this class's MaxAxis of 4, the
    ''' same helper BS302GS calls with 2; Get_Stage_Status forwards ACKNumber the same way.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Get_Coordinate_Value = inGet_BioCoordinate_Value(Qstatus, MaxAxis, Axis)
    End Function
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Get_Stage_Status = inGet_BioStage_Status(Qstatus, MaxAxis, ACKNumber)
    End Function
    Public Function InputIO() As String
        InputIO = "I:"
    End Function
    ''' <summary>
    ''' Values 0 to 15 are written as given; anything else becomes O:0 rather than an empty string.
    ''' </summary>
    Public Function OutputIO(ByRef OutData As Short) As String
        Select Case OutData
            Case 0 To 15
                OutputIO = "O:" & OutData
            Case Else
                OutputIO = "O:0"
        End Select
    End Function
    Public Function ResetAlarm() As String
        ResetAlarm = "RESET:"
    End Function

    ''' <summary>
    ''' Value1 must be 0 to 1000 inclusive before the axis is examined. A negative amount therefore
    ''' gives an empty string here, whereas MoveRelativity accepts it.
    ''' </summary>
    Public Function MovePSRelativity(ByRef Axis As Short, ByRef Value1 As Double) As String
        Select Case Value1
            Case Is < 0, Is > 1000
                MovePSRelativity = ""
                Exit Function
        End Select
        Select Case Axis
            Case 0
                ' CInt rounds half to even: 0.5 becomes 0 and 999.5 becomes 1000, so axis 0 with
                ' 999.5 gives JG:W, a space, GetAxisDir3(999.5), then 1000.
                MovePSRelativity = "JG:W " & GetAxisDir3(Value1) & CInt(Math.Abs(Value1))
            Case 1 To 4
                MovePSRelativity = "JG:" & Axis & " " & GetAxisDir3(Value1) & CInt(Math.Abs(Value1))
            Case Else
                MovePSRelativity = ""
        End Select
    End Function
    ''' <summary>
    ''' Axis 0 is not accepted, only 1 to 4 with a rate of 0 to 1000; axis 4 at the upper limit
    ''' gives ACC:4 1000.
    ''' </summary>
    Public Function Accele(ByRef Axis As Short, ByRef Rate_Renamed As Integer) As String
        Select Case Axis
            Case 1 To 4
                Select Case Rate_Renamed
                    Case 0 To 1000
                        Accele = "ACC:" & Axis & " " & Rate_Renamed
                    Case Else
                        Accele = ""
                End Select
            Case Else
                Accele = ""
        End Select
    End Function
    Public Function Get_Pos(ByRef Axis As Short) As String
        Select Case Axis
            Case 0
                Get_Pos = "P:W"
            Case 1 To 4
                Get_Pos = "P:" & Axis
            Case Else
                Get_Pos = ""
        End Select
    End Function
    Public Function Get_SRQ() As String
        Get_SRQ = "SRQ:"
    End Function
    ''' <summary>
    ''' True gives MODE:REMOTE and False MODE:LOCAL, so this method has no empty result.
    ''' </summary>
    Public Function Set_Mode(ByRef Mode As Boolean) As String
        If Mode Then
            Set_Mode = "MODE:REMOTE"
        Else
            Set_Mode = "MODE:LOCAL"
        End If
    End Function
    Public Function Get_Mode() As String
        Get_Mode = "MODE?"
    End Function
    ''' <summary>
    ''' Mode outside 0 to 2 is rejected before the axis is checked. The two digits are joined
    ''' directly, so axis 3 with Mode 0 gives F:30 and axis 0 with Mode 2 gives F:W2.
    ''' </summary>
    Public Function Stage_Mode(ByRef Axis As Short, ByRef Mode As Short) As String
        Select Case Mode
            Case 0 To 2
            Case Else
                Stage_Mode = ""
                Exit Function
        End Select
        Select Case Axis
            Case 0
                Stage_Mode = "F:W" & Mode
            Case 1 To 4
                Stage_Mode = "F:" & Axis & Mode
            Case Else
                Stage_Mode = ""
        End Select
    End Function

    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef Value3 As Integer = 0, Optional ByRef Value4 As Integer = 0) As String
        ClearOrigin = ""
    End Function
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        InsideInformation = ""
    End Function
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        MoveCircle = ""
    End Function
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        MoveLine = ""
    End Function
    Public Function Wait(ByRef wTime As Short) As String
        Wait = ""
    End Function
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        DivisionCount = ""
    End Function
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        OutputTrigger = ""
    End Function
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        RemoteControl = ""
    End Function
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Fcommand = ""
    End Function
    Public Function MemorySwitch(ByRef Number As Short, ByRef data As Short) As String
        MemorySwitch = ""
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
