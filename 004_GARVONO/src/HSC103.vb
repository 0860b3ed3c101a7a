' Builds the text commands for a controller that drives up to three stage axes. Every method only
' returns a string and sends nothing itself. The per-axis commands share one pattern: a local
' array indexed 1 to MaxAxis is filled only at the requested axis, or at all axes when Axis is 0,
' and is then joined with commas after a one-letter prefix, so unfilled axes show up as empty
' fields. The other methods return fixed strings or pick one from an enumeration value, and return
' an empty string for any value they do not match.
Option Strict Off
Option Explicit On

Friend Class HSC103
    ''' <summary>
    ''' Number of fields in every per-axis command; each join loop emits exactly this many fields,
    ''' separated by MaxAxis - 1 commas.
    ''' </summary>
    Private Const MaxAxis As Short = 3

    Public Enum HSC103Type
        HSC103 = 5
    End Enum

    ''' <summary>
    ''' Holds the MarkType value as a Short; Option Strict Off lets the enum convert to and from it
    ''' implicitly, and the constructor sets it to 5.
    ''' </summary>
    Private MarkKind As Short

    Public Property MarkType() As HSC103Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As HSC103Type)
            MarkKind = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns H: with a 1 in the field of each axis to send home. Axis 0 marks all three and gives
    ''' "H:1,1,1"; Axis 2 gives "H:,1," because array slots left at Nothing join as empty text. Axis
    ''' values outside 0 to 3 raise IndexOutOfRangeException.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        Dim Loop_Renamed As Short
        ' The upper bound MaxAxis makes indices 0 to 3 exist; slot 0 is never joined, so the loops
        ' stay 1-based like the axis numbers.
        Dim Work(HSC103.MaxAxis) As String
        Dim wk As String

        wk = ""
        'Information
        If Axis = 0 Then
            For Loop_Renamed = 1 To HSC103.MaxAxis
                Work(Loop_Renamed) = "1"
            Next Loop_Renamed
        Else
            Work(Axis) = "1"
        End If
        For Loop_Renamed = 1 To HSC103.MaxAxis
            wk = wk & Work(Loop_Renamed)
            If Loop_Renamed <> HSC103.MaxAxis Then
                wk = wk & ","
            End If
        Next Loop_Renamed
        ReturnOrigin = "H:" & wk
    End Function

    ''' <summary>
    ''' Returns an M: relative move. With Axis 0, Value1, Value2 and value3 go to axes 1, 2 and 3;
    ''' with Axis 1 to 3, only Value1 fills that axis's field; any other Axis leaves every field
    ''' empty and gives "M:,,".
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        Dim Loop_Renamed As Short
        Dim Work(HSC103.MaxAxis) As String
        Dim wk As String

        wk = ""
        '移動量入力
        If Axis = 0 Then
            ' Each field is the GetAxisDir text for the signed value followed by its magnitude, so
            ' the direction is carried by that prefix, not by a minus sign; Math.Abs throws
            ' OverflowException for Integer.MinValue.
            Work(1) = GetAxisDir(Value1) & Math.Abs(Value1)
            Work(2) = GetAxisDir(Value2) & Math.Abs(Value2)
            Work(3) = GetAxisDir(value3) & Math.Abs(value3)
        ElseIf Axis >= 1 And Axis <= HSC103.MaxAxis Then
            Work(Axis) = GetAxisDir(Value1) & Math.Abs(Value1)
        End If
        For Loop_Renamed = 1 To HSC103.MaxAxis
            wk = wk & Work(Loop_Renamed)
            If Loop_Renamed <> HSC103.MaxAxis Then
                wk = wk & ","
            End If
        Next Loop_Renamed
        MoveRelativity = "M:" & wk
    End Function

    ''' <summary>
    ''' Returns an A: absolute move for one axis, using the same field layout as MoveRelativity but
    ''' without its range check: Axis 0 writes the unused slot and gives "A:,,", and values outside
    ''' 0 to 3 raise IndexOutOfRangeException.
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer) As String
        Dim Loop_Renamed As Short
        Dim Work(HSC103.MaxAxis) As String
        Dim wk As String

        wk = ""
        '移動量入力
        Work(Axis) = GetAxisDir(Value1) & Math.Abs(Value1)
        For Loop_Renamed = 1 To HSC103.MaxAxis
            wk = wk & Work(Loop_Renamed)
            If Loop_Renamed <> HSC103.MaxAxis Then
                wk = wk & ","
            End If
        Next Loop_Renamed
        MoveAbsolutely = "A:" & wk
    End Function

    Public Function Go() As String
        Go = "G:"
    End Function

    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        Dim Loop_Renamed As Short
        Dim Work(HSC103.MaxAxis) As String
        Dim wk As String

        wk = ""
        'Information
        If Axis = 0 Then
            For Loop_Renamed = 1 To HSC103.MaxAxis
                Work(Loop_Renamed) = "1"
            Next Loop_Renamed
        Else
            Work(Axis) = "1"
        End If
        For Loop_Renamed = 1 To HSC103.MaxAxis
            wk = wk & Work(Loop_Renamed)
            If Loop_Renamed <> HSC103.MaxAxis Then
                wk = wk & ","
            End If
        Next Loop_Renamed
        ReturnLogicalOrigin = "R:" & wk
    End Function

    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function

    ''' <summary>
    ''' Returns L: with a 1 in the field of the axis to stop, e.g. Axis 1 gives "L:1,,". Unlike
    ''' ReturnOrigin, Axis 0 does not select all axes here and gives "L:,,".
    ''' </summary>
    Public Function StopStage(ByRef Axis As Short) As String
        Dim Loop_Renamed As Short
        Dim Work(HSC103.MaxAxis) As String
        Dim wk As String

        wk = ""
        Work(Axis) = "1"
        For Loop_Renamed = 1 To HSC103.MaxAxis
            wk = wk & Work(Loop_Renamed)
            If Loop_Renamed <> HSC103.MaxAxis Then
                wk = wk & ","
            End If
        Next Loop_Renamed
        StopStage = "L:" & wk
    End Function

    ''' <summary>
    ''' Places DivNum in the chosen axis's field, e.g. Axis 3 and DivNum 10 give "S:,,10".
    ''' </summary>
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        Dim Loop_Renamed As Short
        Dim Work(HSC103.MaxAxis) As String
        Dim wk As String

        wk = ""
        Work(Axis) = CStr(DivNum)
        For Loop_Renamed = 1 To HSC103.MaxAxis
            wk = wk & Work(Loop_Renamed)
            If Loop_Renamed <> HSC103.MaxAxis Then
                wk = wk & ","
            End If
        Next Loop_Renamed
        DivisionCount = "S:" & wk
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
    ''' Only the speed and origin-speed requests append the Axis number, e.g. iSpeed with Axis 2
    ''' gives "?:D2"; Axis defaults to 1.
    ''' </summary>
    Public Function InsideInformation(ByRef Func As PGC04_SHOT.xInsideInformation, Optional ByRef Axis As Short = 1) As String
        Select Case Func
            Case PGC04_SHOT.xInsideInformation.iVersion
                InsideInformation = "?:V"
            Case PGC04_SHOT.xInsideInformation.iDistance
                InsideInformation = "?:-"
            Case PGC04_SHOT.xInsideInformation.iPulse
                InsideInformation = "?:P"
            Case PGC04_SHOT.xInsideInformation.iDivide
                InsideInformation = "?:S"
            Case PGC04_SHOT.xInsideInformation.iSpeed
                InsideInformation = "?:D" & CStr(Axis)
            Case PGC04_SHOT.xInsideInformation.iOrgSpeed
                InsideInformation = "?:B" & CStr(Axis)
            Case PGC04_SHOT.xInsideInformation.iName
                InsideInformation = "?:N"
            Case PGC04_SHOT.xInsideInformation.iMode
                InsideInformation = "?:Z"
            Case PGC04_SHOT.xInsideInformation.iLoader
                InsideInformation = "?:L"
            Case Else
                InsideInformation = ""
        End Select
    End Function

    Public Function InputIO() As String
        InputIO = "I:"
    End Function

    ''' <summary>
    ''' Values 0 to 15 are sent as given, e.g. 5 gives "O:5"; any value outside that range is
    ''' replaced by "O:0" rather than rejected.
    ''' </summary>
    Public Function OutputIO(ByRef OutData As Short) As String
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:0"
        Else
            OutputIO = "O:" & OutData
        End If
    End Function

    ''' <summary>
    ''' PgNumber is used only by the PgNumber function, which appends its numeric enum value after
    ''' "P:P".
    ''' </summary>
    Public Function RemoteControl(ByRef Func As PGC04_SHOT.ProgramFunction, Optional ByRef PgNumber As PGC04_SHOT.ProgramNo = PGC04_SHOT.ProgramNo.Number1) As String
        Select Case Func
            Case PGC04_SHOT.ProgramFunction.PgNumber
                RemoteControl = "P:P" & CStr(PgNumber)
            Case PGC04_SHOT.ProgramFunction.PgStart
                RemoteControl = "P:S"
            Case PGC04_SHOT.ProgramFunction.PgEnd
                RemoteControl = "P:E"
            Case PGC04_SHOT.ProgramFunction.PgPauseOn
                RemoteControl = "P:U0"
            Case PGC04_SHOT.ProgramFunction.PgPauseOff
                RemoteControl = "P:U1"
            Case Else
                RemoteControl = ""
        End Select
    End Function

    ''' <summary>
    ''' Program transfers carry the program number and end in U for UpLoad or D for any other
    ''' LoadDir; MemorySW ignores PgNumber.
    ''' </summary>
    Public Function Fcommand(ByRef Func As PGC04_SHOT.FcmdFunction, ByRef Load As PGC04_SHOT.LoadDir, ByRef PgNumber As PGC04_SHOT.ProgramNo) As String
        Select Case Func
            Case PGC04_SHOT.FcmdFunction.Program
                If Load = PGC04_SHOT.LoadDir.UpLoad Then
                    Fcommand = "F:P" & CStr(PgNumber) & "U"
                Else
                    Fcommand = "F:P" & CStr(PgNumber) & "D"
                End If
            Case PGC04_SHOT.FcmdFunction.MemorySW
                If Load = PGC04_SHOT.LoadDir.UpLoad Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If
            Case Else
                Fcommand = ""
        End Select
    End Function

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

    ''' <summary>
    ''' Names the axis directly instead of using the field array: Axis 2 with -100, 1000 and 50
    ''' gives "D:2,100,1000,50", because each speed value goes through Math.Abs.
    ''' </summary>
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer) As String
        Speed = "D:" & CStr(Axis) & "," & Math.Abs(Slow1) & "," & Math.Abs(Fast1) & "," & Math.Abs(Rate1)
    End Function

    ''' <summary>
    ''' The three Get_ methods pass the reply string and axis straight to helper functions outside
    ''' this class and return their result unchanged.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Get_Coordinate_Value = in3Get_HSCCoordinate_Value(Qstatus, Axes)
    End Function

    Public Function Get_Stage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        Get_Stage_ReadyBusy = in3Get_HSCStage_ReadyBusy(Status, Axes)
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal Axes As Short) As String
        Get_Stage_Status = in3Get_HSCSlaveStatus_Value(Qstatus, Axes)
    End Function

    ''' <summary>
    ''' Puts the GetAxisDir2 result for Dir1 in the chosen axis's field; Axis must be 0 to 3, or the
    ''' array index raises IndexOutOfRangeException.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean) As String
        Dim Loop_Renamed As Short
        Dim Work(HSC103.MaxAxis) As String
        Dim wk As String

        wk = ""
        Work(Axis) = CStr(GetAxisDir2(Dir1))

        For Loop_Renamed = 1 To HSC103.MaxAxis
            wk = wk & Work(Loop_Renamed)
            If Loop_Renamed <> HSC103.MaxAxis Then
                wk = wk & ","
            End If
        Next Loop_Renamed
        Jog = "J:" & wk
    End Function

    Private Sub Class_Initialize_Renamed()
        MarkKind = CShort(HSC103Type.HSC103)
    End Sub

    ''' <summary>
    ''' Runs Class_Initialize_Renamed so that MarkType reads back as HSC103Type.HSC103 before any
    ''' caller sets it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
End Class
