' Builds four-axis command strings in which each axis has its own comma-separated field. A
' positional command is a letter code, a colon and four fields, and an empty field leaves that
' axis unaddressed. The positional methods fill a local array sized by MaxAxis, then join slots 1
' to 4 with commas. Slot 0 is never joined, and unset slots are Nothing, which concatenates as
' empty text. Other commands return fixed codes or map PGC04_SHOT enum members to codes, and reply
' parsing is handed to the in4Get_PGC helpers.
Option Strict Off
Option Explicit On
Friend Class PGC04

    Private Sub Class_Initialize_Renamed()
        ' MarkKind holds the enum value 2 as a Short.
        MarkKind = PGC04Type.PGC04
    End Sub
    
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    
    Public Enum PGC04Type
        PGC04 = &H2
    End Enum
    
    Dim MarkKind As Short
    ''' <summary>
    ''' Arrays declared as String1(MaxAxis) get indices 0..4, so axis numbers 1..4 index them
    ''' directly.
    ''' </summary>
    Const MaxAxis As Short = &H4
    
    Public Property MarkType() As PGC04Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As PGC04Type)
            MarkKind = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Axis 0 marks every field, giving "H:1,1,1,1", and ReturnOrigin(2) gives "H:,1,,". An Axis
    ''' below 0 or above 4 throws on the array write.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        Dim i As Short
        Dim String1(MaxAxis) As String
        
        Dim str As String
        
        str = ""
        If Axis = 0 Then
            For i = 1 To MaxAxis
                String1(i) = "1"
            Next i
        Else
            String1(Axis) = "1"
        End If
        
        ' Appends a comma after every field except the fourth, so the four fields are separated by
        ' three commas.
        For i = 1 To MaxAxis
            str = str & String1(i)
            If (i <> MaxAxis) Then
                str = str & ","
            End If
        Next i
        
        ReturnOrigin = "H:" & str
        
    End Function
    
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        Dim i As Short
        Dim String1(MaxAxis) As String
        
        Dim str As String
        
        str = ""
        
        ' Axis 0 takes Value1..value4 for axes 1..4, and an axis 1..4 takes Value1 alone. Any
        ' other Axis leaves every field empty and gives "M:,,,". MoveRelativity(3, -100) gives
        ' "M:,,", GetAxisDir's text for -100, "100,".
        If Axis = 0 Then
            String1(1) = GetAxisDir(Value1) & Math.Abs(Value1)
            String1(2) = GetAxisDir(Value2) & Math.Abs(Value2)
            String1(3) = GetAxisDir(value3) & Math.Abs(value3)
            String1(4) = GetAxisDir(value4) & Math.Abs(value4)
        ElseIf (Axis >= 1) And (Axis <= 4) Then
            String1(Axis) = GetAxisDir(Value1) & Math.Abs(Value1)
        End If
        
        For i = 1 To MaxAxis
            str = str & String1(i)
            If (i <> MaxAxis) Then
                str = str & ","
            End If
        Next i
        
        MoveRelativity = "M:" & str
        
    End Function
    
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer) As String
        Dim i As Short
        Dim String1(MaxAxis) As String
        
        Dim str As String
        
        str = ""
        ' Axis is used as the index with no branch for 0, so only axes 1..4 reach the output.
        ' MoveAbsolutely(0, v) fills slot 0 and returns "A:,,,".
        String1(Axis) = GetAxisDir(Value1) & Math.Abs(Value1)
        
        For i = 1 To MaxAxis
            str = str & String1(i)
            If (i <> MaxAxis) Then
                str = str & ","
            End If
        Next i
        
        MoveAbsolutely = "A:" & str
        
    End Function
    
    Public Function Go() As String
        
        Go = "G:"
        
    End Function
    
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        Dim i As Short
        Dim String1(MaxAxis) As String
        
        Dim str As String
        
        str = ""
        ' Uses the same marking as ReturnOrigin under an R prefix, so axis 0 gives "R:1,1,1,1".
        If Axis = 0 Then
            For i = 1 To MaxAxis
                String1(i) = "1"
            Next i
        Else
            String1(Axis) = "1"
        End If
        
        For i = 1 To MaxAxis
            str = str & String1(i)
            If (i <> MaxAxis) Then
                str = str & ","
            End If
        Next i
        
        ReturnLogicalOrigin = "R:" & str
        
    End Function
    
    Public Function StopStageEmergency() As String
        
        ' Sends no axis fields at all.
        StopStageEmergency = "L:" & "E"
        
    End Function
    
    ''' <summary>
    ''' Axis 0 marks all four fields; otherwise one axis is marked, so Axis 3 gives "L:,,1,".
    ''' Axis must lie in 0..MaxAxis or the array index throws.
    ''' </summary>
    Public Function StopStage(ByRef Axis As Short) As String
        Dim i As Short
        Dim String1(MaxAxis) As String
        
        Dim str As String
        
        str = ""
        If Axis = 0 Then
            For i = 1 To MaxAxis
                String1(i) = "1"
            Next i
        Else
            String1(Axis) = "1"
        End If
        
        For i = 1 To MaxAxis
            str = str & String1(i)
            If (i <> MaxAxis) Then
                str = str & ","
            End If
        Next i
        
        StopStage = "L:" & str
        
    End Function
    
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        Dim i As Short
        Dim String1(MaxAxis) As String
        
        Dim str As String
        
        str = ""
        ' DivisionCount(2, 10) gives "S:,10,,"; an Axis outside 0..4 throws on this write.
        String1(Axis) = CStr(DivNum)
        
        For i = 1 To MaxAxis
            str = str & String1(i)
            If (i <> MaxAxis) Then
                str = str & ","
            End If
        Next i
        
        DivisionCount = "S:" & str
        
    End Function
    
    Public Function StatusQ() As String
        
        StatusQ = "Q:"
        
    End Function
    
    Public Function Status2() As String
        
        Status2 = "!:"
        
    End Function
    
    Public Function Status3() As String
        
        ' Adds S after the plain Q query.
        Status3 = "Q:S"
        
    End Function
    
    Public Function InsideInformation(ByRef Func As PGC04_SHOT.xInsideInformation, Optional ByRef Axis As Short = 1) As String
        
        ' iSpeed and iOrgSpeed append Axis, so iSpeed with Axis 2 gives "?:D2". The other listed
        ' members give fixed codes, and anything unlisted gives "".
        Select Case Func
            Case PGC04_SHOT.xInsideInformation.iVersion
                InsideInformation = "?:V"
            Case PGC04_SHOT.xInsideInformation.iUnitPulse
                InsideInformation = "?:-"
            Case PGC04_SHOT.xInsideInformation.iPulse
                InsideInformation = "?:P"
            Case PGC04_SHOT.xInsideInformation.iDivide
                InsideInformation = "?:S"
            Case PGC04_SHOT.xInsideInformation.iSpeed
                InsideInformation = "?:D" & Axis
            Case PGC04_SHOT.xInsideInformation.iOrgSpeed
                InsideInformation = "?:B" & Axis
            Case PGC04_SHOT.xInsideInformation.iName
                InsideInformation = "?:N"
            Case PGC04_SHOT.xInsideInformation.iMode
                InsideInformation = "?:Z"
            Case PGC04_SHOT.xInsideInformation.iUserCommand
                InsideInformation = "?:L"
            Case Else
                InsideInformation = ""
        End Select
        
    End Function
    
    Public Function InputIO() As String
        
        InputIO = "I:"
        
    End Function
    
    Public Function OutputIO(ByRef OutData As Short) As String
        
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:" & "0"
        Else
            OutputIO = "O:" & OutData
        End If
        
    End Function
    
    Public Function RemoteControl(ByRef Func As PGC04_SHOT.ProgramFunction, Optional ByRef PgNumber As PGC04_SHOT.ProgramNo = PGC04_SHOT.ProgramNo.Number1) As String
        
        ' PgNumber is appended only for the PgNumber function, as its numeric enum value after
        ' "P:P". Pause on sends U0 and pause off sends U1.
        Select Case Func
            Case PGC04_SHOT.ProgramFunction.PgNumber
                RemoteControl = "P:P" & PgNumber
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
    
    Public Function Fcommand(ByRef Func As PGC04_SHOT.FcmdFunction, ByRef Load As PGC04_SHOT.LoadDir, ByRef PgNumber As PGC04_SHOT.ProgramNo) As String
        
        ' Program transfers carry the program number and end in U for UpLoad or D for any other
        ' direction. MemorySW gives "F:MU" or "F:MD" with no number.
        Select Case Func
            Case PGC04_SHOT.FcmdFunction.Program
                If Load = PGC04_SHOT.LoadDir.UpLoad Then
                    Fcommand = "F:P" & PgNumber & "U"
                Else
                    Fcommand = "F:P" & PgNumber & "D"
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
        
        ' Only modes 0 and 1 produce a command; any other mode gives "".
        Select Case Mode
            Case 0
                ChangeMode = "Z:0"
            Case 1
                ChangeMode = "Z:1"
            Case Else
                ChangeMode = ""
        End Select
        
    End Function
    
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer) As String
        
        ' Unlike the positional commands, this takes one axis number and three comma-separated
        ' magnitudes, with no range checks. Speed(2, -500, 5000, 200) gives "D:2,500,5000,200".
        Speed = "D:" & Axis & "," & Math.Abs(Slow1) & "," & Math.Abs(Fast1) & "," & Math.Abs(Rate1)
        
    End Function
    
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        
        ' Returns whatever in4Get_PGCCoordinate_Value yields for the reply and axis.
        Get_Coordinate_Value = in4Get_PGCCoordinate_Value(Qstatus, Axes)
        
    End Function
    
    Public Function Get_Stage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        
        ' Returns whatever in4Get_PGCStage_ReadyBusy yields for the status text and axis.
        Get_Stage_ReadyBusy = in4Get_PGCStage_ReadyBusy(Status, Axes)
        
    End Function
    
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal Axes As Short) As String
        
        ' Returns whatever in4Get_PGCSlaveStatus_Value yields for the reply and axis.
        Get_Stage_Status = in4Get_PGCSlaveStatus_Value(Qstatus, Axes)
        
    End Function
    
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean) As String
        Dim i As Short
        Dim String1(MaxAxis) As String
        
        Dim str As String
        
        str = ""
        
        ' As in MoveAbsolutely, Axis indexes directly with no 0 branch, so Jog(0, d) returns
        ' "J:,,,". Jog(4, d) puts GetAxisDir2's text in the last field.
        String1(Axis) = CStr(GetAxisDir2(Dir1))
        
        For i = 1 To MaxAxis
            str = str & String1(i)
            If (i <> MaxAxis) Then
                str = str & ","
            End If
        Next i
        
        Jog = "J:" & str
        
    End Function
    
End Class
