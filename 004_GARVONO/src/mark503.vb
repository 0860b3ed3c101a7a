' Builds short ASCII command strings for a three-axis stage controller and pulls per-axis values
' out of its status replies. Most builders map the axis argument the same way: 0 gives the
' all-axes "W" form, 1 to 3 give a single-axis form, and any other value gives an empty string, so
' callers must treat an empty result as no command. Coordinate and status parsing go to shared
' routines with an axis count of 3, while voltage parsing splits a comma-separated reply locally.
' The only instance state is the kind code, which the constructor sets to 12 and MarkType exposes.
Option Explicit On
Friend Class Mark503

    ''' <summary>
    ''' The range checks in the methods below use the literal 3 rather than this constant, so
    ''' changing it alone leaves them unchanged.
    ''' </summary>
    Private Const MaxAxis As Short = 3

    Enum Mark503Type
        Mark503 = 12
    End Enum
    ''' <summary>
    ''' Holds the enum value as a Short; MarkType converts it in both directions.
    ''' </summary>
    Private MarkKind As Short
    '-------------------------Property----------------------------------------------
    Public Property MarkType() As Mark503Type
        Get
            Dim Mark17Types As Mark503Type
            ' Converting a Short to the enum does not validate it, so a stored value outside
            ' Mark503Type still comes back without error.
            Mark17Types = CType(MarkKind, Mark503Type)
            MarkType = Mark17Types
        End Get
        Set(ByVal value As Mark503Type)
            MarkKind = CShort(value)
        End Set
    End Property
    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property

    '-------------------------Method------------------------------
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        '----产生指定轴使用的原点回复指令
        If Axis = 0 Then
            ' Axis 0 sends the all-axes form "H:W", and axis 2 gives "H:2".
            ReturnOrigin = "H:W"
        ElseIf (Axis >= 1) And (Axis <= 3) Then
            ReturnOrigin = "H:" & CStr(Axis)
        Else
            ReturnOrigin = ""
        End If
    End Function
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        '----产生返回逻辑原点指令
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:W"
        ElseIf (Axis >= 1) And (Axis <= 3) Then
            ReturnLogicalOrigin = "R:" & CStr(Axis)
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function

    Public Function Go() As String
        Go = "G:"
    End Function
    ''' <summary>
    ''' The sign of each value is passed to GetAxisDir3, and its magnitude is written after "P". For
    ''' example, Axis 2 with Value1 = -250 gives "M:2", then GetAxisDir3's text for -250, then
    ''' "P250".
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, _
                                   ByRef Value1 As Double, _
                                   Optional ByRef value2 As Double = 0, _
                                   Optional ByRef value3 As Double = 0, _
                                   Optional ByRef value4 As Double = 0) As String


        '----产生相对移动指令
        If Axis = 0 Then
            ' The all-axes form writes exactly three direction/pulse pairs from Value1 to value3,
            ' so value4 never reaches the string.
            MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir3(value2) & "P" & CStr(Math.Abs(value2)) & GetAxisDir3(value3) & "P" & CStr(Math.Abs(value3))
        ElseIf (Axis >= 1) And (Axis <= 3) Then
            MoveRelativity = "M:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            MoveRelativity = ""
        End If
    End Function

    Public Function MoveAbsolutely(ByRef Axis As Short, _
                                   ByRef Value1 As Double, _
                                   Optional ByRef value2 As Double = 0, _
                                   Optional ByRef value3 As Double = 0, _
                                   Optional ByRef value4 As Double = 0) As String


        '----产生绝对移动指令
        If Axis = 0 Then
            ' This mirrors MoveRelativity but with the "A:" prefix, and value4 is left out in the
            ' same way.
            MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir3(value2) & "P" & CStr(Math.Abs(value2)) & GetAxisDir3(value3) & "P" & CStr(Math.Abs(value3))
        ElseIf (Axis >= 1) And (Axis <= 3) Then
            MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
        Else
            MoveAbsolutely = ""
        End If
    End Function
    ''' <summary>
    ''' No axis argument is taken, so this single string covers the whole stage.
    ''' </summary>
    Public Function StopStageEmergency() As String
        '----产生紧急停止指令
        StopStageEmergency = "L:E"
    End Function
    Public Function StopStage(ByRef Axis As Short) As String
        '----产生减速停止指令
        If Axis = 0 Then
            StopStage = "L:W"
        ElseIf (Axis >= 1) And (Axis <= 3) Then
            StopStage = "L:" & CStr(Axis)
        Else
            StopStage = ""
        End If
    End Function
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        '----产生自由空转指令
        FreeHold = ""
    End Function
    ''' <summary>
    ''' Each Boolean is turned into a direction by GetAxisDir2. Omitted directions default to True,
    ''' and the all-axes form uses only Dir1 to Dir3.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, _
                        ByRef Dir1 As Boolean, _
                        Optional ByRef Dir2 As Boolean = True, _
                        Optional ByRef Dir3 As Boolean = True, _
                        Optional ByRef Dir4 As Boolean = True) As String

        '----产生连续移动指令
        If Axis = 0 Then
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + GetAxisDir2(Dir3)
        ElseIf (Axis >= 1) And (Axis <= 3) Then
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
    End Function
    Public Function StatusQ() As String
        '----产生Q：指令
        StatusQ = "Q:"
    End Function

    Public Function Status2() As String
        '----产生!:指令
        Status2 = "!:"
    End Function


    ''' <summary>
    ''' The 3 passed here is the axis count the shared parser uses to split the Q: reply.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        '----第一个参数为Status Q的返回值，
        '----第二个参数为motor Axis:1=X Axis..3=3rd Axis
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 3, Axis)
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        '----第一个参数为Status Q的返回值，
        Get_Stage_Status = inGet_Stage_Status(Qstatus, 3, ACKNumber)
    End Function

    ''' <summary>
    ''' Func picks the query. Only Axis 0 is special-cased to "?:DW"; any other value, even one
    ''' outside 1 to 3, is appended as-is, so Axis 5 gives "?:D5".
    ''' </summary>
    Public Function InsideInformation(ByRef Func As InsideInfo, _
                                        Optional ByRef Axis As Short = 1, _
                                        Optional ByRef MemNumber As Short = 1) As String
        '----产生"?:V","?:D","?:N",读内部信息的指令
        Select Case Func
            Case InsideInfo.iVersion
                InsideInformation = "?:V"
            Case InsideInfo.iSpeed
                If Axis = 0 Then
                    InsideInformation = "?:DW"
                Else
                    InsideInformation = "?:D" & CStr(Axis)
                End If

            Case InsideInfo.iNmae
                InsideInformation = "?:N"
            Case Else
                InsideInformation = ""
        End Select
    End Function

    ''' <summary>
    ''' Only MemorySW produces output: Load True gives "F:MU" and False gives "F:MD". Any other
    ''' function gives an empty string.
    ''' </summary>
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        '----产生"F:"command中与马达移动有关的指令
        Select Case Func
            Case FcmdFunction.MemorySW
                If Load Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If
            Case Else
                Fcommand = ""
        End Select
    End Function
    Public Function StatusU() As String
        '----产生U:指令
        StatusU = "U:"
    End Function


    ''' <summary>
    ''' The reply is treated as three comma-separated fields, one per axis. ColPosition(1) to
    ''' ColPosition(4) hold the field boundaries, with index 1 acting as an imaginary comma before
    ''' the first character and index 4 as one past the end.
    ''' </summary>
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String

        Dim Loopx As Short, ColPosition(4) As Short
        ' "0" is the result when the axis is out of range or the reply has too few commas.
        Get_Volt_Value = CStr(0)
        If (Axis < 1) Or (Axis > 3) Then
            Exit Function
        End If
        ColPosition(1) = 0
        ' Each search starts just past the previous comma, so the boundaries are found in order.
        ColPosition(2) = CShort(InStr(ColPosition(1) + 1, Ustatus, ","))
        ColPosition(3) = CShort(InStr(ColPosition(2) + 1, Ustatus, ","))
        ColPosition(4) = CShort(Len(Ustatus) + 1)
        ' ColPosition(4) is at least 1, so in practice this check catches a missing first or
        ' second comma. A reply with one comma, such as "12,345", leaves ColPosition(3) at 0 and
        ' returns "0".
        For Loopx = 2 To 4
            If ColPosition(Loopx) = 0 Then Exit Function
        Next Loopx
        ' Worked example: for "12,345,6" the boundaries are 0, 3, 7 and 9. Axis 2 takes Mid(s, 4,
        ' 7-3-1) = "345", axis 1 takes Mid(s, 1, 2) = "12", and axis 3 takes Mid(s, 8, 1) = "6".
        Get_Volt_Value = Mid(Ustatus, ColPosition(Axis) + 1, CShort(ColPosition(Axis + 1) - ColPosition(Axis)) - 1)
    End Function

    Public Function Old_Volt() As String
        Old_Volt = "V:"
    End Function

    Public Function Volt(ByRef Axis As Short) As String
        If Axis = 0 Then
            Volt = "V:W"
        ElseIf (Axis >= 1) And (Axis <= 3) Then
            Volt = "V:" & CStr(Axis)
        Else
            Volt = ""
        End If
    End Function
    Public Function TrackMode(ByRef Mode As Boolean) As String
        ' True selects "K:0" and False selects "K:1".
        If Mode Then
            TrackMode = "K:0"
        Else
            TrackMode = "K:1"
        End If
    End Function
    Public Function Hist() As String
        Hist = "@:"
    End Function
    Public Function Speed(ByRef Axis As Short, _
                          ByRef Slow1 As Integer, _
                          ByRef Fast1 As Integer, _
                          ByRef Rate1 As Integer, _
                          Optional ByRef Slow2 As Integer = 1000, _
                          Optional ByRef Fast2 As Integer = 5000, _
                          Optional ByRef Rate2 As Integer = 200, _
                          Optional ByRef Slow3 As Integer = 1000, _
                          Optional ByRef Fast3 As Integer = 5000, _
                          Optional ByRef Rate3 As Integer = 200, _
                          Optional ByRef Slow4 As Integer = 1000, _
                          Optional ByRef Fast4 As Integer = 5000, _
                          Optional ByRef Rate4 As Integer = 200, _
                          Optional ByRef Range As Short = 2) As String


        ' Slow and Fast must lie between 1 and 12000, and Rate between 0 and 12000, for sets 1 to
        ' 3. If any one fails, the whole command is rejected with an empty string. The defaults
        ' for sets 2 and 3 always pass, so a call that gives only set 1 is limited by set 1 alone.
        If Slow1 < 1 Or Slow1 > 12000 Or
            Fast1 < 1 Or Fast1 > 12000 Or
            Rate1 < 0 Or Rate1 > 12000 Or
            Slow2 < 1 Or Slow2 > 12000 Or
            Fast2 < 1 Or Fast2 > 12000 Or
            Rate2 < 0 Or Rate2 > 12000 Or
            Slow3 < 1 Or Slow3 > 12000 Or
            Fast3 < 1 Or Fast3 > 12000 Or
            Rate3 < 0 Or Rate3 > 12000 Then
            Speed = ""
            Exit Function
        End If
        If Axis = 0 Then
            ' The all-axes form writes only the set 1 values, each ending in "S". Slow1 = 500,
            ' Fast1 = 5000 and Rate1 = 200 give "D:W500S5000S200S".
            Speed = "D:W" & CStr(Math.Abs(Slow1)) & "S" & CStr(Math.Abs(Fast1)) & "S" & CStr(Math.Abs(Rate1)) & "S"

        ElseIf (Axis >= 1) And (Axis <= 3) Then
            ' The single-axis form writes only Slow1, placed straight after the axis digit. Axis 1
            ' with Slow1 = 500 gives "D:1500S".
            Speed = "D:" & CStr(Axis) & CStr(Math.Abs(Slow1)) & "S"
        Else
            Speed = ""
        End If
    End Function

    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        LostMotionRevision = ""
    End Function
    Public Function ClearOrigin(ByRef Axis As Short, _
                               ByRef Value1 As Integer, _
                               Optional ByRef value2 As Integer = 0, _
                               Optional ByRef value3 As Integer = 0, _
                               Optional ByRef value4 As Integer = 0) As String
        '----产生原点指令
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

    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        DivisionCount = ""
    End Function
    Public Function OutputTrigger(ByRef Func As TriggerFunction, _
        Optional ByRef Timer_Renamed As Short = 1, _
        Optional ByRef Axis As Short = 1, _
        Optional ByRef Pulse As Short = 100) As String
        OutputTrigger = ""
    End Function

    Public Function InputIO() As String
        InputIO = ""
    End Function

    Public Function OutputIO(ByRef OutData As Short) As String
        OutputIO = ""
    End Function

    Public Function RemoteControl(ByRef Func As ProgramFunction, _
                                  Optional ByRef PgNumber As Short = 1) As String
        RemoteControl = ""
    End Function
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = ""
    End Function

    ''' <summary>
    ''' Setting the kind here means MarkType returns Mark503 from the moment the object exists.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        MarkKind = CShort(Mark503Type.Mark503)
    End Sub
    Public Sub New()
        MyBase.New()
        ' The initializer must run in the constructor, because nothing else sets MarkKind before
        ' MarkType might be read.
        Class_Initialize_Renamed()
    End Sub
End Class
