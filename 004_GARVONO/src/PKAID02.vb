' Builds ASCII command strings for a two-axis stage controller and hands them back to the caller
' to send. Axis 0 produces the combined "W" form that covers both axes, axes 1 and 2 produce
' single-axis forms, and any other axis produces an empty string. Status decoding is handed to the
' shared inGet_Coordinate_Value and inGet_Stage_Status helpers, with 2 (the MaxAxis value) as the
' second argument.
Option Strict Off
Option Explicit On

Class PKAID02

    ''' <summary>
    ''' Holds the controller kind as a Short; the constructor sets it to 70, which matches
    ''' PKAID02Type.PKAID02.
    ''' </summary>
    Private MarkKind As Short

    '//For Axes//
    Const MaxAxis As Short = 2

    Public Enum PKAID02Type
        PKAID02 = 70
    End Enum

    Private Sub Class_Initialize_Renamed()
        MarkKind = 70
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Property MarkType() As PKAID02Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As PKAID02Type)
            MarkKind = Value
        End Set
    End Property

    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property

    '//////////////////////////////////////////
    '//Movement for each function
    '//////////////////////////////////////////

    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, _
    Optional ByRef Value3 As Integer = 0, Optional ByRef Value4 As Integer = 0) As String
        If Axis = 0 Then
            ' For the combined form, each of Value1 and Value2 is written as a direction from
            ' GetAxisDir followed by "P" and its absolute size; Value3 and Value4 are not used.
            ' For a single axis, Value1 = -500 on axis 1 gives "M:1", then GetAxisDir(-500), then
            ' "P500".
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(Value2) & "P" & Math.Abs(Value2)
        ElseIf Axis >= 1 And Axis <= 2 Then
            MoveRelativity = "M:" & Axis & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveRelativity = ""
        End If
    End Function

    Public Function Go() As String
        Go = "G:"
    End Function

    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        ReturnOrigin = ""
    End Function

    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:W"
        ElseIf Axis >= 1 And Axis <= 2 Then
            ReturnLogicalOrigin = "R" & ":" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function

    Public Function StopStage(ByRef Axis As Short) As String
        If Axis = 0 Then
            StopStage = "L:W"
        ElseIf Axis >= 1 And Axis <= 2 Then
            StopStage = "L" & ":" & Axis
        Else
            StopStage = ""
        End If
    End Function

    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function

    Public Function Status2() As String
        Status2 = "!:"
    End Function

    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        ' The Load flag maps to the letters differently for each function. For a program, Load
        ' False gives "F:P1U" and True gives "F:P1D" (program number 1). For the memory switch,
        ' True gives "F:MU" and False gives "F:MD". Any other function gives "".
        Select Case Func
            Case FcmdFunction.Program
                If Load = False Then
                    Fcommand = "F:P" & PgNumber & "U"
                Else
                    Fcommand = "F:P" & PgNumber & "D"
                End If
            Case FcmdFunction.MemorySW
                If Load = True Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If
            Case Else
                Fcommand = ""
        End Select
    End Function

    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        ' Passes 2, the same value as MaxAxis, to the shared parser along with the axis to read.
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axis)
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Get_Stage_Status = inGet_Stage_Status(Qstatus, 2, ACKNumber)
    End Function

End Class
