' Builds text commands for a controller with a single axis, each a letter code, a colon and fields
' such as "M:1", "J:1" or "D:1S100F2000R50", or an empty string when an argument is out of range.
' Axis 0 and axis 1 both address axis 1 because MaxAxis is 1. Each builder is independent and
' keeps no state, so calls can come in any order. MarkKind is the only field; it is set to GIP_101
' at construction and exposed through MarkType. Status replies are handed to the inGet_ helpers by
' the two Get_ functions.
Option Strict Off
Option Explicit On
Friend Class GIP101
    ''' <summary>
    ''' Upper bound in every axis check, so only 0 and 1 are accepted.
    ''' </summary>
    Const MaxAxis As Short = 1
    Public Enum GIP101Type
        GIP_101 = 72
    End Enum
    ''' <summary>
    ''' Stored as Short and cast back to GIP101Type by MarkType, so any Short assigned through the
    ''' setter is returned unchanged.
    ''' </summary>
    Dim MarkKind As Short
    Private Sub Class_Initialize_Renamed()
        MarkKind = GIP101Type.GIP_101
    End Sub
    ''' <summary>
    ''' New calls Class_Initialize_Renamed so MarkKind starts as GIP_101 (72).
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Property MarkType() As GIP101Type
        Get
            MarkType = CType(MarkKind, GIP101Type)
        End Get
        Set(ByVal Value As GIP101Type)
            MarkKind = Value
        End Set
    End Property

    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property

    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String

        ' Axis 0 yields the same text as axis 1, "H:1"; every other value gives "".
        If Axis = 0 Then
            ReturnOrigin = "H:1"
        ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
            ReturnOrigin = "H:" & CStr(Axis)
        Else
            ReturnOrigin = ""
        End If

    End Function

    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:1"
        ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
            ReturnLogicalOrigin = "R:" & CStr(Axis)
        Else
            ReturnLogicalOrigin = ""
        End If

    End Function
    Public Function Go() As String
        Go = "G:"
    End Function
    ''' <summary>
    ''' Only Axis and Value1 reach the output. The sign of Value1 goes through GetAxisDir and its
    ''' magnitude follows "P", so -500 on axis 1 becomes "M:1", GetAxisDir(-500)'s text, then
    ''' "P500".
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        If Axis = 0 Then
            MoveRelativity = "M:1" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
        ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
            MoveRelativity = "M:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
        Else
            MoveRelativity = ""
        End If
    End Function
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
        If Axis = 0 Then
            MoveAbsolutely = "A:1" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
        ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
            MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))

        Else
            MoveAbsolutely = ""
        End If
    End Function

    Public Function MovePosition(ByRef BNo As Short) As String
        ' Bank numbers 1 to 5 are accepted, so 3 gives "B:3"; 0 or 6 give "".
        If BNo >= 1 And BNo <= 5 Then
            MovePosition = "B:" & CStr(BNo)
        Else
            MovePosition = ""
        End If
    End Function

    Public Function SetPosition(ByRef BNo As Short, ByRef Value1 As Long) As String
        If BNo >= 1 And BNo <= 5 Then
            ' Same sign and magnitude layout as the move commands, with the bank in place of the
            ' axis, e.g. bank 2 gives "P:B2…P" plus the absolute value.
            SetPosition = "P:B" & CStr(BNo) & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
        Else
            SetPosition = ""
        End If
    End Function

    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function

    Public Function StopStage(ByRef Axis As Short) As String
        If Axis = 0 Then
            StopStage = "L:1"
        ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
            StopStage = "L:" & CStr(Axis)
        Else
            StopStage = ""
        End If
    End Function

    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        If Axis = 0 Then
            ' CInt(True) is -1 in VB, so Abs maps True to 1 and False to 0; axis 1 with Mode True
            ' gives "C:11", with False "C:10".
            FreeHold = "C:1" & CStr(Math.Abs(CInt(Mode)))
        ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
            FreeHold = "C:" & CStr(Axis) & CStr(Math.Abs(CInt(Mode)))
        Else
            FreeHold = ""
        End If
    End Function


    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean) As String
        If Axis = 0 Then
            Jog = "J:1" + GetAxisDir2(Dir1)
        ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
    End Function

    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, _
    Optional ByRef Slow2 As Integer = 1000, _
    Optional ByRef Fast2 As Integer = 5000, _
    Optional ByRef Rate2 As Integer = 200, _
    Optional ByRef Slow3 As Integer = 1000, _
    Optional ByRef Fast3 As Integer = 5000, _
    Optional ByRef Rate3 As Integer = 200, _
    Optional ByRef Slow4 As Integer = 1000, _
    Optional ByRef Fast4 As Integer = 5000, _
    Optional ByRef Rate4 As Integer = 200, _
    Optional ByRef Range As Short = 200) As String

        ' Range checks run before the axis check, so a bad speed returns "" even for a valid axis.
        ' Because accepted values are already non-negative, Abs below leaves them unchanged.
        If CBool(Slow1 < 1) Or CBool(Slow1 > 500000) Or CBool(Fast1 < 1) Or CBool(Fast1 > 500000) Or CBool(Rate1 < 0) Or CBool(Rate1 > 1000) Then
            Speed = ""
        Else
            If Axis = 0 Then
                ' Only the first Slow/Fast/Rate set is written: Speed(0, 100, 2000, 50) gives
                ' "D:1S100F2000R50".
                Speed = "D:1S" + CStr(System.Math.Abs(Slow1)) + "F" + CStr(System.Math.Abs(Fast1)) + "R" + CStr(System.Math.Abs(Rate1))
            ElseIf CBool(Axis >= 1) And CBool(Axis <= MaxAxis) Then
                Speed = "D:" + CStr(Axis) + "S" + CStr(System.Math.Abs(Slow1)) + "F" + CStr(System.Math.Abs(Fast1)) + "R" + CStr(System.Math.Abs(Rate1))
            Else
                Speed = ""
            End If
        End If

    End Function

    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function
    Public Function Status2() As String
        Status2 = "!:"
    End Function
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, Optional ByVal Axis As Short = 1) As String
        ' Passes 1 for both trailing arguments of inGet_Coordinate_Value whatever Axis is given.
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 1, 1)
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short, Optional ByVal Axis As Short = 1) As String
        ' Argument order differs from this method's own: Axis goes before ACKNumber.
        Get_Stage_Status = inGet_Stage_Status(Qstatus, Axis, ACKNumber)
    End Function

    Public Function InsideInformation(ByRef Para As String) As String
        ' Para is appended as it is, with no checks, so an empty Para sends just "?:".
        InsideInformation = "?:" & Para
    End Function

End Class
