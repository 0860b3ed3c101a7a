''' <summary>
''' Builds command strings for a two-axis stage controller, using the same axis rule as FC911: axis
''' 0 selects a W form, axes 1 to MaxAxis insert the axis number, and any other axis gives an empty
''' string. The move, jog and speed builders use only their first value in the numbered forms.
''' Information queries, file transfer and program control are chosen by Select Case over
''' InsideInfo, FcmdFunction and ProgramFunction, and Case Else returns an empty string. MarkKind is
''' the only instance state, set in the constructor and through MarkType.
''' </summary>
Class FIN502
    'Object of FIN502

    Enum FIN502Type
        ''' <summary>
        ''' The constructor stores 14 in MarkKind, so MarkType reads FIN502 on a new object.
        ''' </summary>
        FIN502 = 14
    End Enum

    ''' <summary>
    ''' This bounds every numbered-axis check and is passed to both reply helpers, so changing it
    ''' moves all of them together.
    ''' </summary>
    Private Const MaxAxis As Short = 2
    ''' <summary>
    ''' The type code is held as a Short and converted to and from FIN502Type by MarkType, with no
    ''' check on the value that is set.
    ''' </summary>
    Private MarkKind As Short
    Private Sub Class_Initialize_Renamed()
        MarkKind = FIN502Type.FIN502
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    '        ------------------------------------ Property prcMarkTypeCommand
    Public Property MarkType() As FIN502Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As FIN502Type)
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
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
        ' Axis 0 gives "H:W", axis 1 gives "H:1", and axis 3 gives an empty string.
        If Axis = 0 Then
            ReturnOrigin = "H:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then '將可以下H的軸下ORIGIN
            ReturnOrigin = "H:" & Axis
        Else
            ReturnOrigin = ""
        End If
    End Function


    '        ------------------------------------- ReturnLogicalOrigin
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        ' This uses prefix R, the letter that FC911 uses in ClearOrigin, while FC911's
        ' ReturnLogicalOrigin uses Z.
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            ReturnLogicalOrigin = "R:" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function
    '        ------------------------------------- Go
    Public Function Go() As String
        ' The result includes a colon, while FC911.Go returns "G" alone.
        Go = "G:"
    End Function


    '        ------------------------------------- MoveRelativity
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
        'W:AP AP DP DP
        If Axis = 0 Then
            ' Only Value1 and value2 are written into the result. Each piece is the GetAxisDir3
            ' text, then P, then the magnitude, so MoveRelativity(1, -300) gives "M:1", then
            ' GetAxisDir3(-300), then "P300".
            MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(value2) & "P" & Math.Abs(value2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveRelativity = ""
        End If
    End Function


    '        ------------------------------------- MoveAbsolutely
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
        If Axis = 0 Then
            ' The layout is the same as MoveRelativity, with prefix A in place of M.
            MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(value2) & "P" & Math.Abs(value2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveAbsolutely = ""
        End If
    End Function


    '        ------------------------------------ StopStage
    Public Function StopStage(ByRef Axis As Short) As String
        If Axis = 0 Then
            StopStage = "L:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            StopStage = "L:" & Axis
        Else
            StopStage = ""
        End If
    End Function


    '        ------------------------------------ StopStageEmergency
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function


    '        ------------------------------------- FreeHold
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        ' --------- Parameters -----------------
        '        Axis      - Axis number
        '        Mode     - True :Hold Sevo ON
        '                        False:Hold Servo DISABLE
        '        ---------------------
        FreeHold = ""
    End Function


    '        -------------------------------------- Jog
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        If Axis = 0 Then
            ' There is no space and no trailing H, unlike FC911.Jog. Axis 0 gives "J:W" plus the
            ' GetAxisDir2 text for Dir1 and Dir2, and Dir3 and Dir4 do not appear.
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            ' CStr turns the axis into text, so + joins strings here. Axis 2 gives "J:2" followed
            ' by the GetAxisDir2 text for Dir1.
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        Else
            Jog = ""
        End If
    End Function


    '        ------------------------------------------- StstusQ
    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function


    '        ------------------------------------- Status2
    Public Function Status2() As String
        Status2 = "!:"
    End Function


    '        ----------------------------------------------------- Get_Coordinate_Value
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, MaxAxis, Axes)
    End Function


    '        -------------------------------------- Get_Stage_Status
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        ' This calls inGet_Stage_Status and passes MaxAxis, while FC911 calls
        ' inFC911Get_Stage_Status without it.
        Get_Stage_Status = inGet_Stage_Status(Qstatus, MaxAxis, ACKNumber)
    End Function


    '        -------------------------------------- InsideInformation
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        ' Only the version, speed and name queries produce text, and any other InsideInfo value
        ' gives an empty string.
        Select Case Func
            Case InsideInfo.iVersion
                InsideInformation = "?" & ":" & "V"
            Case InsideInfo.iSpeed
                ' Axis is not range-checked in this branch. 0 gives "?:DW", and any other number,
                ' such as 7, gives "?:D7".
                If Axis = 0 Then
                    InsideInformation = "?" & ":" & "DW"
                Else
                    InsideInformation = "?" & ":" & "D" & Axis
                End If
            Case InsideInfo.iNmae
                InsideInformation = "?" & ":" & "N"
            Case Else
                InsideInformation = ""
        End Select
    End Function


    '        -------------------------------------- Fcommand
    Public Function Fcommand(ByRef Load As Boolean) As String
        ' True gives "F:MU" and False gives "F:MD", the same texts that ExFcommand builds for
        ' FcmdFunction.MemorySW.
        If Load Then
            Fcommand = "F:MU"
        Else
            Fcommand = "F:MD"
        End If
    End Function


    '        -------------------------------------- Status U
    Public Function StatusU(ByRef Axis As Short) As String
        ' This uses the same axis rule with prefix U, so axis 2 gives "U:2".
        If Axis = 0 Then
            StatusU = "U:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            StatusU = "U:" & Axis
        Else
            StatusU = ""
        End If
    End Function


    '        ------------------------------------- Get_Volt_Value
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        Dim Dir_Renamed As Short
        Dim i As Integer
        Dim Vmem(4) As Short

        ' The result starts as "0", so an axis outside 1 to MaxAxis, including 0, returns "0"
        ' rather than an empty string. A valid axis returns Ustatus unchanged.
        Get_Volt_Value = CStr(0) '抓取電流
        If Axis < 1 Or Axis > MaxAxis Then Exit Function
        Get_Volt_Value = Ustatus

    End Function


    '        ------------------------------------ Old_Volt
    Public Function Old_Volt() As String
        ' This form takes no axis, while Volt below adds the axis by the usual rule.
        Old_Volt = "V:"
    End Function


    '        ---------------------------------- Volt
    Public Function Volt(ByRef Axis As Short) As String
        If Axis = 0 Then
            Volt = "V:W"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            Volt = "V:" & Axis
        Else
            Volt = ""
        End If
    End Function


    '        ---------------------------------- SetTrack
    Public Function SetTrack(ByRef Mode As Boolean) As String
        ' True gives "K:0" and False gives "K:1".
        If Mode Then
            SetTrack = "K:0"
        Else
            SetTrack = "K:1"
        End If
    End Function


    '        -------------------------------- Hysteresis
    Public Function Hysteresis() As String
        Hysteresis = "@:"
    End Function
    '        -------------------------------------- Speed
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer,
                          Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200,
                          Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200,
                          Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200,
                          Optional ByRef Range As Short = 2) As String


        '(要6組參數!!!!  D:CSFSRFSSFSERFESR)

        Dim i As Integer
        Speed = ""
        ' The first three groups are checked in turn: Slow and Fast must be 1 to 12000, and Rate
        ' must be 0 to 12000. The defaults for groups 2 and 3 pass, and any failure leaves Speed
        ' empty whatever the axis.
        If Slow1 < 1 Or Slow1 > 12000 Then Exit Function
        If Fast1 < 1 Or Fast1 > 12000 Then Exit Function
        If Rate1 < 0 Or Rate1 > 12000 Then Exit Function
        If Slow2 < 1 Or Slow2 > 12000 Then Exit Function
        If Fast2 < 1 Or Fast2 > 12000 Then Exit Function
        If Rate2 < 0 Or Rate2 > 12000 Then Exit Function
        If Slow3 < 1 Or Slow3 > 12000 Then Exit Function
        If Fast3 < 1 Or Fast3 > 12000 Then Exit Function
        If Rate3 < 0 Or Rate3 > 12000 Then Exit Function
        If Axis = 0 Then
            ' Speed(0, 500, 3000, 100) gives "D:W500S3000S".
            Speed = "D:W" & Math.Abs(Slow1) & "S" & Math.Abs(Fast1) & "S"
        ElseIf Axis >= 1 And Axis <= MaxAxis Then
            ' The axis digit is followed directly by Slow1, so Speed(1, 500, 3000, 100) gives
            ' "D:1500S".
            Speed = "D:" & Axis & Math.Abs(Slow1) & "S"
        Else
            Speed = ""
        End If
    End Function


    '        ----------------------------------- ExFcommand
    Public Function ExFcommand(ByRef Func As FcmdFunction, ByRef Load As LoadDir, ByRef PgNumber As ProgramNo) As String
        ' Concatenating the ProgramNo enum writes its numeric value, so a PgNumber whose value is
        ' 3 with UpLoad gives "F:P3U". Any Load other than UpLoad takes the D ending.
        Select Case Func
            Case FcmdFunction.Program
                If Load = LoadDir.UpLoad Then
                    ExFcommand = "F:P" & PgNumber & "U"
                Else
                    ExFcommand = "F:P" & PgNumber & "D"

                End If
            Case FcmdFunction.MemorySW
                If Load = LoadDir.UpLoad Then
                    ExFcommand = "F:MU"
                Else
                    ExFcommand = "F:MD"
                End If
            Case Else
                ExFcommand = ""
        End Select
    End Function


    '        --------------------------------- RemoteControl
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String
        ' Each ProgramFunction value maps to one fixed text, and only PgNumber appends the numeric
        ' value of the program number, so value 2 gives "P:P2".
        Select Case Func
            Case ProgramFunction.Remote
                RemoteControl = "P:R"
            Case ProgramFunction.Host
                RemoteControl = "P:H"
            Case ProgramFunction.PgNumber
                RemoteControl = "P:" & "P" & PgNumber
            Case ProgramFunction.PgStart
                RemoteControl = "P:S"
            Case ProgramFunction.PgEnd
                RemoteControl = "P:E"
            Case ProgramFunction.PgPauseOn
                ' PgPauseOn sends digit 0 and PgPauseOff sends digit 1. The PgComp and Trg pairs
                ' send 0 for No and 1 for Yes.
                RemoteControl = "P:U0"
            Case ProgramFunction.PgPauseOff
                RemoteControl = "P:U1"
            Case ProgramFunction.PgCompNo
                RemoteControl = "P:C0"
            Case ProgramFunction.PgCompYes
                RemoteControl = "P:C1"
            Case ProgramFunction.TrgNo
                RemoteControl = "P:T0"
            Case ProgramFunction.TrgYes
                RemoteControl = "P:T1"
            Case Else
                RemoteControl = ""
        End Select
    End Function
End Class
