' Extracts axis coordinates, ready/busy flags and slave status fields from controller reply
' strings, and queries whether a controller is in PGC-HIT mode. The in2 and in4 readers cut
' fixed-width slices from a reply, while the in3, in4-PGC and in8 readers split comma-separated
' replies and check the field count first. Each reader falls back to "0" or "" instead of raising
' when the reply is empty or malformed. GetModePGCHIT is the only routine that talks to hardware,
' and it leaves its result in the shared Mode_PGCHIT flag.
Option Strict Off
Option Explicit On

Imports System.Threading

''' <summary>
''' Controller type codes, numbered 1 to 5.
''' </summary>
Module PGCCom

    'Controler objct
    Public Const ShPGC04Shot As Short = 1
    Public Const ShPGC04 As Short = 2
    Public Const ShHITShot As Short = 3
    Public Const ShHIT8 As Short = 4
    Public Const ShHSC103 As Short = 5

    '*************
    'Axis PGC
    '*************
    '
    Public Const Ax1 As Short = 1 'Stage X
    Public Const Ax2 As Short = 2 'Stage Y
    Public Const Ax3 As Short = 3 'Stage Z
    Public Const Ax4 As Short = 4 'Stage Focus
    ''' <summary>
    ''' Axis 0 selects the combined "W" form in command builders such as PKAID02, where axes 1 and 2
    ''' select single axes.
    ''' </summary>
    Public Const AxW As Short = 0 'Wditer Focus

    '*************
    'Axis Range
    '*************
    '
    Public Const Rg1 As Short = 1 'High
    Public Const Rg2 As Short = 2 'Low

    '*************
    'Division
    '*************
    '
    Public Const Div1 As Short = 1
    Public Const Div2 As Short = 2
    Public Const Div4 As Short = 4
    Public Const Div5 As Short = 5
    Public Const Div8 As Short = 8
    Public Const Div10 As Short = 10
    Public Const Div20 As Short = 20
    Public Const Div25 As Short = 25
    Public Const Div40 As Short = 40
    Public Const Div50 As Short = 50
    Public Const Div80 As Short = 80
    Public Const Div100 As Short = 100
    Public Const Div125 As Short = 125
    Public Const Div200 As Short = 200
    Public Const Div250 As Short = 250

    '*************
    'Program Number
    '*************
    '
    Public Const PgN1 As Short = 1
    Public Const PgN2 As Short = 2

    '************
    'Indicator
    '************
    Public Const InVS As Short = 12
    Public Const InS As Short = 13
    Public Const InZ As Short = 14
    Public Const InL As Short = 15

    ''' <summary>
    ''' Set only by GetModePGCHIT, after the controller answers; a failed query returns False and
    ''' leaves the previous value in place.
    ''' </summary>
    Public Mode_PGCHIT As Boolean

    'Functions
    Public Function in2Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Dim out As String
        ' A two-axis reply holds at least 27 characters: two 10-character coordinate fields, each
        ' followed by one separator, and then three one-character flags.
        If Len(Qstatus) < 27 Then
conErr0:
            in2Get_Coordinate_Value = "0"
            Exit Function
        End If
        ' Only axes 1 and 2 exist in this layout, so axis 3 or higher returns "0"; zero or a
        ' negative value falls through to the first field.
        If Axes > 2 Then GoTo conErr0
        Dim xout As Short

        ' Axis 2 starts at character 12 (10 characters plus a separator after position 1), so axis
        ' 2 reads characters 12 to 21.
        If Axes = 2 Then
            xout = 12
        Else
            xout = 1
        End If
        out = Mid(Qstatus, xout, 10)

        in2Get_Coordinate_Value = out

    End Function

    Public Function in2Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim out As String

        If Len(Qstatus) < 27 Then
conErr0:
            in2Get_Stage_Status = "0"
            Exit Function
        End If
        Dim xout As Short

        ' The flags sit at positions 23, 25 and 27, with a separator between each; any number
        ' other than 1 or 2 reads position 27.
        If ACKNumber = 1 Then
            xout = 23
        ElseIf ACKNumber = 2 Then
            xout = 25
        Else
            xout = 27
        End If
        out = Mid(Qstatus, xout, 1)

        in2Get_Stage_Status = out

    End Function

    Public Function in4Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Dim out As String

        ' The four-axis layout repeats the 11-character stride: fields start at 1, 12, 23 and 34,
        ' and the flags follow at 45, 47 and 49, so the reply needs at least 49 characters.
        If Len(Qstatus) < 49 Then
conErr0:

            in4Get_Coordinate_Value = "0"
            Exit Function
        End If

        Dim xout As Short

        If Axes = 4 Then
            xout = 34
        ElseIf Axes = 3 Then
            xout = 23
        ElseIf Axes = 2 Then
            xout = 12
        Else
            xout = 1
        End If
        out = Mid(Qstatus, xout, 10)

        in4Get_Coordinate_Value = out

    End Function

    Public Function in4Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim out As String

        If Len(Qstatus) < 49 Then
conErr0:
            in4Get_Stage_Status = "0"
            Exit Function
        End If
        Dim xout As Short

        If ACKNumber = 1 Then
            xout = 45
        ElseIf ACKNumber = 2 Then
            xout = 47
        Else
            xout = 49
        End If
        out = Mid(Qstatus, xout, 1)

        in4Get_Stage_Status = out

    End Function

    Public Function in4Get_PGCSlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Dim Xout As Short
        Dim out As String

        If Qstatus = "" Then GoTo conErr0
        ' A valid reply has five fields: a leading "00" status code followed by one value per
        ' axis.
        Dim words = Split(Qstatus, ",")

        Xout = UBound(words)
        If Xout <> 4 Then GoTo conErr0

        If words(0) <> "00" Then GoTo conErr0
        ' Field 0 holds the status code, so Axis indexes the fields directly; for "00,a,b,c,d",
        ' axis 2 gives "b".
        out = words(Axis)

        in4Get_PGCSlaveStatus_Value = out
        Exit Function
conErr0:
        in4Get_PGCSlaveStatus_Value = ""

    End Function

    Public Function in4Get_PGCCoordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Dim words() As String

        If Qstatus = "" Then
            in4Get_PGCCoordinate_Value = "0"
            Exit Function
        End If
        Dim Qs As String = Qstatus
        words = Split(Qs, ",")

        ' Exactly four comma fields are expected, and Axes is 1-based: for "10,20,30,40", axis 3
        ' gives words(2) = "30". A blank field also gives "0".
        If UBound(words) <> 3 Then
            in4Get_PGCCoordinate_Value = "0"
        ElseIf words(Axes - 1) = "" Then
            in4Get_PGCCoordinate_Value = "0"
        Else
            in4Get_PGCCoordinate_Value = words(Axes - 1)
        End If

    End Function

    Public Function in4Get_PGCStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        Dim words() As String

        If Status = "" Then
            in4Get_PGCStage_ReadyBusy = "0"
            Exit Function
        End If
        Dim Qs As String = Status
        words = Split(Qs, ",")

        ' Parsed the same way as the PGC coordinate reply: four fields, 1-based axis, with "0" for
        ' a wrong count or a blank field.
        If UBound(words) <> 3 Then
            in4Get_PGCStage_ReadyBusy = "0"
        ElseIf words(Axes - 1) = "" Then
            in4Get_PGCStage_ReadyBusy = "0"
        Else
            in4Get_PGCStage_ReadyBusy = words(Axes - 1)
        End If
    End Function

    'SGIOWrite "?:Z"
    Public Function GetModePGCHIT(ByVal CommIF As Short, ByVal CommNo As Short) As Boolean
        Dim retstr As String
        Dim pos As Short
        Dim obj As Object = Nothing

        ' The interface code picks the connection table: 1 RSobj, 2 GPobj, 3 USBobj, 4 LANobj.
        ' Calls on obj are late-bound, which Option Strict Off allows.
        If CommIF = 1 Then
            obj = RSobj(CommNo)
        ElseIf CommIF = 2 Then
            obj = GPobj(CommNo)
        ElseIf CommIF = 3 Then
            obj = USBobj(CommNo)
        ElseIf CommIF = 4 Then
            obj = LANobj(CommNo)
        End If

        If obj.SGIOWrite("?:Z") = False Then
            GetModePGCHIT = False
            Exit Function
        End If
        ' On the USB interface (3), the code waits before reading. After the read it waits, stops
        ' listening on index ID - 1, and waits again.
        If CommIF = 3 Then Thread.Sleep((WAIT_USB_STOPLISTEN))
        retstr = ""
        If obj.SGIORead(retstr) = False Then
            GetModePGCHIT = False
            Exit Function
        End If
        If CommIF = 3 Then
            Thread.Sleep((WAIT_USB_STOPLISTEN))
            If obj.SG_USBStopListen(obj.ID - 1) = False Then
                GetModePGCHIT = False
                Exit Function
            End If
            Thread.Sleep((WAIT_USB_STOPLISTEN))
        End If

        ' The reply is cut at the first delimiter, so "0" followed by a terminator compares equal
        ' to "0".
        If obj.Delimiter <> "" Then
            pos = InStr(1, retstr, obj.Delimiter)
            If pos Then
                retstr = Mid(retstr, 1, pos - 1)
            End If
        End If

        ' A bare "0" reply means PGC-HIT mode; any other text, including an empty reply, clears
        ' the flag.
        If retstr = "0" Then
            Mode_PGCHIT = True
        Else
            Mode_PGCHIT = False
        End If
        GetModePGCHIT = Mode_PGCHIT

    End Function

    Public Function in8Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Dim words() As String
        Dim Xout As Short
        Dim out As String

        If Qstatus = "" Then GoTo conErr0
        Dim Qs As String = Qstatus
        words = Split(Qs, ",")

        Xout = UBound(words)
        ' Nine fields are expected: a "00" status code and eight axis values, indexed directly by
        ' Axis.
        If Xout <> 8 Then GoTo conErr0

        If words(0) <> "00" Then GoTo conErr0
        out = words(Axis)

        in8Get_SlaveStatus_Value = out
        Exit Function
conErr0:
        in8Get_SlaveStatus_Value = ""

    End Function

    Public Function in8Get_HITCoordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Dim words() As String

        If Qstatus = "" Then
            in8Get_HITCoordinate_Value = "0"
            Exit Function
        End If
        Dim Qs As String = Qstatus
        words = Split(Qs, ",")

        ' The eight-axis reply has eight fields, one per axis, selected 1-based through Axes - 1.
        If UBound(words) <> 7 Then
            in8Get_HITCoordinate_Value = "0"
        ElseIf words(Axes - 1) = "" Then
            in8Get_HITCoordinate_Value = "0"
        Else
            in8Get_HITCoordinate_Value = words(Axes - 1)
        End If
    End Function

    Public Function in8Get_HITStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        Dim words() As String

        If Status = "" Then
            in8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If
        Dim Qs As String = Status
        words = Split(Qs, ",")

        If UBound(words) <> 7 Then
            in8Get_HITStage_ReadyBusy = "0"
        ElseIf words(Axes - 1) = "" Then
            in8Get_HITStage_ReadyBusy = "0"
        Else
            in8Get_HITStage_ReadyBusy = words(Axes - 1)
        End If
    End Function

    Public Function in3Get_HSCCoordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        Dim words() As String

        If Qstatus = "" Then
            in3Get_HSCCoordinate_Value = "0"
            Exit Function
        End If
        Dim Qs As String = Qstatus
        words = Split(Qs, ",")

        ' The three-axis reply has three fields, so Axes must be 1 to 3; a wrong count or a blank
        ' field gives "0".
        If UBound(words) <> 2 Then
            in3Get_HSCCoordinate_Value = "0"
        ElseIf words(Axes - 1) = "" Then
            in3Get_HSCCoordinate_Value = "0"
        Else
            in3Get_HSCCoordinate_Value = words(Axes - 1)
        End If
    End Function

    Public Function in3Get_HSCStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        Dim words() As String

        If Status = "" Then
            in3Get_HSCStage_ReadyBusy = "0"
            Exit Function
        End If
        Dim Qs As String = Status
        words = Split(Qs, ",")

        If UBound(words) <> 2 Then
            in3Get_HSCStage_ReadyBusy = "0"
        ElseIf words(Axes - 1) = "" Then
            in3Get_HSCStage_ReadyBusy = "0"
        Else
            in3Get_HSCStage_ReadyBusy = words(Axes - 1)
        End If
    End Function

    Public Function in3Get_HSCSlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Dim words() As String
        Dim Xout As Short
        Dim out As String

        If Qstatus = "" Then GoTo conErr0
        Dim Qs As String = Qstatus
        words = Split(Qs, ",")

        Xout = UBound(words)
        ' Four fields are expected: a "00" status code and three axis values, so axis 1 reads
        ' words(1).
        If Xout <> 3 Then GoTo conErr0

        If words(0) <> "00" Then GoTo conErr0
        out = words(Axis)

        in3Get_HSCSlaveStatus_Value = out
        Exit Function
conErr0:
        in3Get_HSCSlaveStatus_Value = ""

    End Function
End Module
