' Drives one stage axis, or several axes when AxisNo is 0, by asking the SGobj entry for EnvNo to
' build command strings and exchanging them with the device through IOobj's SGIOWrite and
' SGIORead. Setting DevListNo copies the device's environment and related values out of
' DeviceList, and it reads FormObj and AxisNo, so those two should be assigned first; IOobj must
' be set before any command runs. Most command methods follow one path: claim Acc_Flg, build the
' command, write it, read the reply, demand "OK" in it, in some cases send and confirm Go, then
' poll with Wait_Ready_RM102 until the status no longer reads "B". While polling, status replies
' are parsed into CurrentPosition and optionally shown in the form's TextCurrentPos boxes, for
' this axis or for the axis objects registered with SetAllAxisTbl. The public Move_Stop_Flg lets
' code that runs during that poll ask for the motion to be stopped.
Option Strict Off
Option Explicit On
Public Class AxisCtlRMCClass

    ''' <summary>
    ''' Defaults that match the values Class_Initialize_Renamed gives the fields below.
    ''' </summary>
    Const m_def_DevListNo As Short = 0
    Const m_def_AxisNo As Short = 1
    Const m_def_CurrentPosition As Short = 0

    Dim m_DevListNo As Short
    Dim m_AxisNo As Short
    ''' <summary>
    ''' Late-bound I/O object; the command methods call SGIOWrite and SGIORead on it and
    ''' DelDelimiter reads its Delimiter, so it must be set before any of them runs.
    ''' </summary>
    Dim m_IOobj As Object
    Dim m_CurrentPosition As Double
    ''' <summary>
    ''' Late-bound form whose TextCurrentPos array receives position text; it must be set before
    ''' DevListNo for Dsp_Flg to be computed.
    ''' </summary>
    Dim m_FormObj As Object
    Dim m_TextCurrentPosIndex As Short


    ''' <summary>
    ''' These device values are copied from DeviceList by the DevListNo setter.
    ''' </summary>
    Dim MarkType As Short
    Dim Interface_Renamed As Short
    Dim CommNo As Short
    ''' <summary>
    ''' Selects the SGobj entry that builds every command, and the EnvController timeout and unit;
    ''' stays 0 until a positive DevListNo is set.
    ''' </summary>
    Dim EnvNo As Short
    Dim State As Short
    ''' <summary>
    ''' Gates all writes to the form's position boxes; stays False unless FormObj was set when
    ''' DevListNo was assigned.
    ''' </summary>
    Dim Dsp_Flg As Boolean
    ''' <summary>
    ''' Unit text for positions: chosen by Language at construction and replaced from EnvController
    ''' when DevListNo is set.
    ''' </summary>
    Dim unit As String

    ''' <summary>
    ''' Busy flag for command methods: Check_2Acc sets it and each command method clears it on both
    ''' its success and failure exits, so a second call made while one is in progress, for example
    ''' from an event handled during the wait's DoEvents, returns at once without talking to the
    ''' device.
    ''' </summary>
    Dim Acc_Flg As Boolean
    ''' <summary>
    ''' Busy flag for Wait_Ready_RM102, set by Check_Wait and cleared at both of the wait's exits.
    ''' </summary>
    Dim Wait_Flg As Boolean
    ''' <summary>
    ''' Slots 1 and 2 hold axis objects registered by SetAllAxisTbl and updated together when AxisNo
    ''' is 0; slot 0 is not touched.
    ''' </summary>
    Dim AllAxisTbl(2) As Object
    ''' <summary>
    ''' Set from outside while Wait_Ready_RM102 polls, to make it send a stop command and return;
    ''' StopStage and the finishing wait reset it to False.
    ''' </summary>
    Public Move_Stop_Flg As Boolean


    ''' <summary>
    ''' Resets every field to its default; the constructor calls it, and calling it later also drops
    ''' device settings, registered axes and both busy flags.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()

        m_DevListNo = 0
        m_AxisNo = 1
        m_CurrentPosition = 0
        m_IOobj = Nothing
        m_FormObj = Nothing
        Acc_Flg = False
        Wait_Flg = False
        MarkType = 0
        Interface_Renamed = 1
        CommNo = 1
        EnvNo = 0
        State = 0
        Dsp_Flg = False
        Move_Stop_Flg = False
        ' Language is a global flag; when it is False the unit text comes from the resource
        ' str195.
        If Language Then
            unit = "μｍ"
        Else
            unit = Global.GARVONO.My.Resources.Resources.str195
        End If

        m_TextCurrentPosIndex = 0

        Dim i As Short

        ' Only slots 1 and 2 are cleared, matching the range SetAllAxisTbl accepts.
        For i = 1 To 2
            AllAxisTbl(i) = Nothing
        Next

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Device list index; zero or a negative value is only stored and leaves the copied device
    ''' values as they were.
    ''' </summary>
    Public Property DevListNo() As Short

        Get
            DevListNo = m_DevListNo
        End Get
        Set(ByVal Value As Short)
            m_DevListNo = Value
            If m_DevListNo > 0 Then

                MarkType = DeviceList.Dev_Mark(DevListNo)
                Interface_Renamed = DeviceList.Dev_IF(DevListNo)
                CommNo = DeviceList.Dev_No(DevListNo)
                EnvNo = DeviceList.Dev_Env(DevListNo)
                State = DeviceList.Dev_State(DevListNo)

                ' The unit is looked up per axis as well, so AxisNo should already hold the
                ' intended axis.
                unit = EnvController.unit(EnvNo, AxisNo)

                ' Without a form Dsp_Flg keeps its previous value, so positions are not shown
                ' until DevListNo is set again after FormObj.
                If Not FormObj Is Nothing Then
                    Dsp_Flg = SGForm(DevListNo)
                End If

            End If
        End Set
    End Property
    ''' <summary>
    ''' Axis number; 0 is what the all-axes methods pass to the command builders, and it makes the
    ''' wait update every registered axis and merge both status fields.
    ''' </summary>
    Public Property AxisNo() As Short
        Get
            AxisNo = m_AxisNo
        End Get
        Set(ByVal Value As Short)
            ' A negative value is ignored and the stored axis kept.
            If Value >= 0 And AxisNo <= 8 Then
                m_AxisNo = Value
            End If
        End Set
    End Property

    Public Property IOobj() As Object
        Get
            IOobj = m_IOobj
        End Get
        Set(ByVal Value As Object)
            m_IOobj = Value
        End Set
    End Property

    Public Property FormObj() As Object
        Get
            FormObj = m_FormObj
        End Get
        Set(ByVal Value As Object)
            m_FormObj = Value
        End Set
    End Property

    Public Property CurrentPosition() As Double
        Get
            CurrentPosition = m_CurrentPosition
        End Get
        Set(ByVal Value As Double)
            m_CurrentPosition = Value
        End Set
    End Property

    ''' <summary>
    ''' Index into FormObj.TextCurrentPos; values outside 0 to 7 are ignored and the old index kept.
    ''' </summary>
    Public Property TextCurrentPosIndex() As Short
        Get
            TextCurrentPosIndex = m_TextCurrentPosIndex
        End Get
        Set(ByVal Value As Short)
            If Value >= 0 And Value <= 7 Then
                m_TextCurrentPosIndex = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Test-and-set on Acc_Flg: returns True and claims the flag when free, False when already
    ''' held; the caller that got True must clear it on every exit.
    ''' </summary>
    Private Function Check_2Acc() As Boolean

        If Acc_Flg = True Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If

    End Function

    ''' <summary>
    ''' Same test-and-set pattern as Check_2Acc, on Wait_Flg.
    ''' </summary>
    Private Function Check_Wait() As Boolean
        If Wait_Flg = True Then
            Check_Wait = False
        Else
            Wait_Flg = True
            Check_Wait = True
        End If
    End Function

    ''' <summary>
    ''' Stores a position for this axis. With StrMode the text is a status reply: the coordinate for
    ''' AxisNo is extracted, spaces removed and, if numeric, converted, so an extracted "- 1500"
    ''' becomes -1500 while non-numeric text stores 0. Without StrMode pos is converted directly,
    ''' which throws for non-numeric text. The value reaches the form only when both DspMode and
    ''' Dsp_Flg are True.
    ''' </summary>
    Sub Set_Cpos(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)


        If StrMode = True Then
            Dim posqq As String
            Dim pose As String
            posqq = SGobj(EnvNo).Get_Coordinate_Value(pos, AxisNo)
            pose = posqq.Replace(" ", "")
            posqq = pose
            If IsNumeric(posqq) = True Then
                Dim num As Double
                num = CDbl(posqq)
                CurrentPosition = num
            Else
                CurrentPosition = 0
            End If
        Else
            CurrentPosition = pos
        End If


        If DspMode = True Then
            If Dsp_Flg = True Then
                FormObj.TextCurrentPos(TextCurrentPosIndex).Text = CurrentPosition
            End If
        End If

    End Sub
    ''' <summary>
    ''' Does what Set_Cpos does for each registered object in AllAxisTbl, extracting the coordinate
    ''' by that object's own AxisNo and writing its CurrentPosition and form box; empty slots are
    ''' skipped. Display is gated by this object's Dsp_Flg, not by each registered object's.
    ''' </summary>
    Sub Set_CposAll(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)


        Dim i As Short
        For i = 1 To 2
            If Not (AllAxisTbl(i) Is Nothing) Then
                If StrMode = True Then
                    Dim posqq As String
                    Dim pose As String
                    posqq = SGobj(EnvNo).Get_Coordinate_Value(pos, AllAxisTbl(i).AxisNo)
                    pose = posqq.Replace(" ", "")
                    posqq = pose
                    If IsNumeric(posqq) = True Then
                        Dim num As Double
                        num = CDbl(posqq)
                        AllAxisTbl(i).CurrentPosition = num
                    Else
                        AllAxisTbl(i).CurrentPosition = 0
                    End If
                Else
                    AllAxisTbl(i).CurrentPosition = CDbl(pos)
                End If
                If DspMode = True Then
                    If Dsp_Flg = True Then
                        AllAxisTbl(i).FormObj.TextCurrentPos(AllAxisTbl(i).TextCurrentPosIndex).Text = AllAxisTbl(i).CurrentPosition
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Registers an axis object for the all-axes updates; an index outside 1 to 2 is ignored and
    ''' Nothing empties the slot. The object is late bound and must expose AxisNo, CurrentPosition,
    ''' FormObj and TextCurrentPosIndex.
    ''' </summary>
    Sub SetAllAxisTbl(ByRef AxisIx As Short, ByRef Obj As Object)

        If AxisIx < 1 Or AxisIx > 2 Then
            Exit Sub
        End If

        AllAxisTbl(AxisIx) = Obj

    End Sub

    ''' <summary>
    ''' Queries the status and returns this axis's coordinate as space-free text, also storing it in
    ''' CurrentPosition. When another command holds Acc_Flg the result is an empty string; a missing
    ''' command, a failed write or read, or a non-numeric value returns "0".
    ''' </summary>
    Function GetPosition() As String

        Dim Com_Data As String
        Dim retun As String
        Dim posq As String
        Dim poseq As String

        retun = ""
        poseq = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).StatusQ
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(poseq) = False Then
            GoTo L0
        End If

        ' The reply is a status string carrying coordinates; Get_Coordinate_Value picks the one
        ' for AxisNo.
        posq = SGobj(EnvNo).Get_Coordinate_Value(poseq, AxisNo)

        Dim pose As String
        pose = posq.Replace(" ", "")
        posq = pose

        If IsNumeric(posq) = False Then
            GoTo L0
        End If

        Acc_Flg = False
        retun = posq
        CurrentPosition = CDbl(posq)

        GoTo L1

L0:     Acc_Flg = False
        ' Under Option Strict Off the number 0 is stored as the string "0".
        retun = 0

L1:     GetPosition = retun

    End Function

    ''' <summary>
    ''' Sends the origin-return command for AxisNo, requires "OK" in the reply and waits until the
    ''' status leaves "B". Returns True without sending anything when Acc_Flg is already held.
    ''' </summary>
    Function ReturnOrigin() As Boolean

        Dim Com_Data As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).ReturnOrigin(AxisNo)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        ' The acknowledgement check ignores case and accepts "OK" anywhere in the reply.
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        ' A timeout or error inside the wait becomes a False result here, with Acc_Flg still
        ' released.
        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     ReturnOrigin = retun

    End Function

    ''' <summary>
    ''' Same sequence as ReturnOrigin with axis 0 passed to the command builder.
    ''' </summary>
    Function ReturnOriginAll() As Boolean

        Dim Com_Data As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).ReturnOrigin(0)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     ReturnOriginAll = retun

    End Function

    ''' <summary>
    ''' Same sequence as ReturnOrigin, with the command from SGobj's ReturnLogicalOrigin for AxisNo.
    ''' </summary>
    Function ResetPosition() As Boolean
        Dim Com_Data As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).ReturnLogicalOrigin(AxisNo)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     ResetPosition = retun
    End Function

    ''' <summary>
    ''' ResetPosition with axis 0 passed to the command builder.
    ''' </summary>
    Function ResetPositionAll() As Boolean
        Dim Com_Data As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).ReturnLogicalOrigin(0)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     ResetPositionAll = retun
    End Function

    ''' <summary>
    ''' Relative move by the negated amounts, so passing an offset moves the axis back by that much:
    ''' Vdata1 = 500 sends MoveRelativity(AxisNo, -500, 0). The move command and then Go are each
    ''' sent and must each be answered with "OK" before the wait runs.
    ''' </summary>
    Function ReturnLogicalOrigin(ByRef Vdata1 As Integer, Optional ByRef Vdata2 As Integer = 0) As Boolean

        Dim Com_Data As String, go_comm As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        ' A zero distance on a single axis sends nothing, releases Acc_Flg and returns True; with
        ' AxisNo 0 the command is still sent.
        If AxisNo <> 0 And Vdata1 = 0 Then
            Acc_Flg = False
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).MoveRelativity(AxisNo, Vdata1 * -1, Vdata2 * -1)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        ' Go is a separate command with its own reply; the call only succeeds when both replies
        ' contain "OK".
        go_comm = SGobj(EnvNo).Go
        If go_comm = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(go_comm) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     ReturnLogicalOrigin = retun
    End Function

    ''' <summary>
    ''' Negates the first two amounts and hands them to MoveAllAxis; for example 100 and -20 become
    ''' -100 and 20.
    ''' </summary>
    Function ReturnLogicalOriginAll(ByRef Vdata1 As Integer, Optional ByRef Vdata2 As Integer = 0, Optional ByRef Vdata3 As Integer = 0, Optional ByRef Vdata4 As Integer = 0, Optional ByRef Vdata5 As Integer = 0, Optional ByRef Vdata6 As Integer = 0, Optional ByRef Vdata7 As Integer = 0, Optional ByRef Vdata8 As Integer = 0) As Boolean
        Dim retun As Boolean

        retun = True
        ' Acc_Flg is only tested here, not claimed, because MoveAllAxis claims it through
        ' Check_2Acc and would refuse if it were already set; while busy this returns True without
        ' moving.
        If Acc_Flg = True Then
            GoTo L1
        End If
        If MoveAllAxis(Vdata1 * -1, Vdata2 * -1) = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     ReturnLogicalOriginAll = retun

    End Function

    ''' <summary>
    ''' Relative move of AxisNo by Vdata1 (and Vdata2) built by MoveRelativity, confirmed, followed
    ''' by a confirmed Go, then waited on; while busy it returns True without moving.
    ''' </summary>
    Function Move(ByRef Vdata1 As Integer, Optional ByRef Vdata2 As Integer = 0) As Boolean

        Dim Com_Data As String, go_comm As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        If AxisNo <> 0 And Vdata1 = 0 Then
            Acc_Flg = False
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).MoveRelativity(AxisNo, Vdata1, Vdata2)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        go_comm = SGobj(EnvNo).Go
        If go_comm = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(go_comm) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     Move = retun

    End Function

    ''' <summary>
    ''' Relative move with axis 0 using the first two amounts, converted to Double before they reach
    ''' MoveRelativity; same confirm, Go and wait sequence as Move.
    ''' </summary>
    Function MoveAllAxis(ByRef Vdata1 As Integer, Optional ByRef Vdata2 As Integer = 0, Optional ByRef Vdata3 As Integer = 0, Optional ByRef Vdata4 As Integer = 0) As Boolean

        Dim Com_Data As String, go_comm As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Dim Dat1 As Double
        Dim Dat2 As Double
        Dat1 = Vdata1
        Dat2 = Vdata2
        Com_Data = SGobj(EnvNo).MoveRelativity(0, Dat1, Dat2)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        go_comm = SGobj(EnvNo).Go
        If go_comm = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(go_comm) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     MoveAllAxis = retun

    End Function

    ''' <summary>
    ''' Absolute move of AxisNo to Vdata1 (and Vdata2) via MoveAbsolutely, then Go and the wait;
    ''' unlike Move, a zero value is sent rather than skipped.
    ''' </summary>
    Function MoveAbs(ByRef Vdata1 As Integer, Optional ByRef Vdata2 As Integer = 0) As Boolean

        Dim Com_Data As String, go_comm As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).MoveAbsolutely(AxisNo, Vdata1, Vdata2)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        go_comm = SGobj(EnvNo).Go
        If go_comm = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(go_comm) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     MoveAbs = retun

    End Function

    ''' <summary>
    ''' Sends the stop command for AxisNo and waits. While another command holds Acc_Flg, such as a
    ''' move blocked in the wait, this returns True without sending, so a running move is stopped
    ''' through Move_Stop_Flg instead.
    ''' </summary>
    Function StopStage() As Boolean

        Dim Com_Data As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).StopStage(AxisNo)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        ' Move_Stop_Flg is cleared on success and failure alike; left True it would make the next
        ' wait send a stop at once.
        Acc_Flg = False
        Move_Stop_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False
        Move_Stop_Flg = False

L1:     StopStage = retun

    End Function

    ''' <summary>
    ''' Jogs AxisNo in the direction given by Dir_Renamed, then Go, then waits; the call returns
    ''' only when the status leaves "B", the timeout passes or Move_Stop_Flg stops it.
    ''' </summary>
    Function JogDrive(ByRef Dir_Renamed As Boolean) As Boolean

        Dim Com_Data As String, go_comm As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).Jog(AxisNo, Dir_Renamed)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        go_comm = SGobj(EnvNo).Go
        If go_comm = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(go_comm) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If

        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     JogDrive = retun

    End Function

    ''' <summary>
    ''' Sends a speed setting for AxisNo with S1 and S2 (S2 defaults to 8); no Go is sent, but the
    ''' status wait still runs.
    ''' </summary>
    Function SetSpeed(ByVal S1 As Integer, Optional ByVal S2 As Integer = 8) As Boolean
        Dim Com_Data As String
        Dim retun As Boolean
        Dim readdata As String

        retun = True
        readdata = ""
        If Check_2Acc() = False Then
            GoTo L1
        End If

        Com_Data = SGobj(EnvNo).SetSpeed(AxisNo, S1, S2)
        If Com_Data = "" Then
            GoTo L0
        End If

        If IOobj.SGIOWrite(Com_Data) = False Then
            GoTo L0
        End If
        If IOobj.SGIORead(readdata) = False Then
            GoTo L0
        End If
        If InStr(1, UCase(readdata), "OK") = 0 Then
            GoTo L0
        End If

        If Wait_Ready_RM102() = False Then
            GoTo L0
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     SetSpeed = retun
    End Function

    ''' <summary>
    ''' Cuts SSS at the first occurrence of IOobj.Delimiter and puts the part before it in DelSSS:
    ''' "AB" followed by the delimiter and "CD" gives "AB"; with no delimiter DelSSS equals SSS.
    ''' </summary>
    Private Sub DelDelimiter(ByRef SSS As String, ByRef DelSSS As String)

        Dim idx As Short
        idx = InStr(SSS, IOobj.Delimiter)
        If idx = 0 Then
            DelSSS = SSS
        Else
            DelSSS = Mid(SSS, 1, idx - 1)
        End If

    End Sub



    ''' <summary>
    ''' One status check without waiting. Axis 1 reads status field 2 and axis 2 field 3; any other
    ''' AxisNo merges both, giving "B" if either is "B", else "R" if either is "R", else "E". Traced
    ''' through the two tests below, only "B" yields False, while "R", "E" or any other letter
    ''' yields True. An empty reply, a failed step or a held Acc_Flg gives False.
    ''' </summary>
    Function Check_Ready() As Boolean

        Dim retun As Boolean

        If Check_2Acc() = False Then
            GoTo L1
        End If

        retun = False

        Dim RetCode_Bis As String
        Dim RetCode_Run As String

        RetCode_Bis = "R"
        RetCode_Run = "B"

        Dim com As String
        com = SGobj(EnvNo).StatusQ
        If com = "" Then
            GoTo L0
        End If
        If IOobj.SGIOWrite(com) = False Then
            GoTo L0
        End If

        Dim reject1 As String, reject2 As String
        reject1 = ""
        If IOobj.SGIORead(reject1) = False Then
            GoTo L0
        End If

        Dim reject5 As String
        ' An empty reply leaves the result False but still releases Acc_Flg.
        If reject1 <> "" Then
            If AxisNo = 1 Then
                reject2 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 2))
            ElseIf AxisNo = 2 Then
                reject2 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 3))
            Else
                reject2 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 2))

                reject5 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 3))

                If reject2 = "B" Or reject5 = "B" Then
                    reject2 = "B"
                ElseIf reject2 = "R" Or reject5 = "R" Then
                    reject2 = "R"
                Else
                    reject2 = "E"
                End If
            End If

            If reject2 = RetCode_Bis Then
                retun = True
            End If
            If reject2 <> RetCode_Run Then
                retun = True
            End If
        End If

        Acc_Flg = False
        GoTo L1

L0:     Acc_Flg = False
        retun = False

L1:     Check_Ready = retun
    End Function
    ''' <summary>
    ''' Same logic as Set_Cpos; Wait_Ready_RM102 calls it on each status reply to refresh this axis
    ''' while waiting.
    ''' </summary>
    Sub Set_Cpos_RM102(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)

        If StrMode = True Then
            Dim posqq As String
            Dim pose As String
            posqq = SGobj(EnvNo).Get_Coordinate_Value(pos, AxisNo)
            pose = posqq.Replace(" ", "")
            posqq = pose
            If IsNumeric(posqq) = True Then
                Dim num As Double
                num = CDbl(posqq)
                CurrentPosition = num
            Else
                CurrentPosition = 0
            End If
        Else
            CurrentPosition = pos
        End If

        If DspMode = True Then
            If Dsp_Flg = True Then
                FormObj.TextCurrentPos(TextCurrentPosIndex).Text = CurrentPosition
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same logic as Set_CposAll; Wait_Ready_RM102 calls it on each status reply when AxisNo is 0.
    ''' </summary>
    Sub Set_CposAll_RM102(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)


        Dim i As Short
        For i = 1 To 2
            If Not (AllAxisTbl(i) Is Nothing) Then
                If StrMode = True Then
                    Dim posqq As String
                    Dim pose As String
                    posqq = SGobj(EnvNo).Get_Coordinate_Value(pos, AllAxisTbl(i).AxisNo)
                    pose = posqq.Replace(" ", "")
                    posqq = pose
                    If IsNumeric(posqq) = True Then
                        Dim num As Double
                        num = CDbl(posqq)
                        AllAxisTbl(i).CurrentPosition = num
                    Else
                        AllAxisTbl(i).CurrentPosition = 0
                    End If
                Else
                    AllAxisTbl(i).CurrentPosition = CDbl(pos)
                End If
                If DspMode = True Then
                    If Dsp_Flg = True Then
                        AllAxisTbl(i).FormObj.TextCurrentPos(AllAxisTbl(i).TextCurrentPosIndex).Text = AllAxisTbl(i).CurrentPosition
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Polls until the status leaves "B", returning True, or until Check_Timer reports the timeout,
    ''' returning False. Command methods call it last while still holding Acc_Flg. A nested call
    ''' while a wait runs returns True at once, and a CmdTimeOut of zero or less returns True
    ''' without polling.
    ''' </summary>
    Function Wait_Ready_RM102() As Boolean

        ' Any runtime error, including in the late-bound calls, lands on L1 and reports False
        ' after clearing both flags.
        On Error GoTo L1
        Dim com As String
        Dim reject1 As String, reject2 As String
        Dim RetCode_Bis As String
        Dim ms As Single
        Dim mi As Single
        Dim sw As Object

        Wait_Ready_RM102 = True
        If Check_Wait() = False Then
            Exit Function
        End If

        ' Timeout for this environment, passed unchanged to Check_Timer with the start values.
        ms = EnvController.CmdTimeOut(EnvNo)
        If ms <= 0 Then
            GoTo L0
        End If

        ' Start time as seconds since midnight plus today's date, handed to Check_Timer on each
        ' pass.
        mi = CSng(DateAndTime.Timer)
        sw = Today

        reject1 = ""
        RetCode_Bis = "R"

        Do
            ' Lets the UI process events so a handler can set Move_Stop_Flg; such handlers find
            ' Acc_Flg held and cannot start another command.
            Application.DoEvents()
            ' A stop request sends StopStage for AxisNo directly, bypassing Acc_Flg, which the
            ' waiting command still holds; a missing or unacknowledged stop ends at L1 with False.
            If Move_Stop_Flg = True Then
                com = SGobj(EnvNo).StopStage(AxisNo)
                If com = "" Then
                    GoTo L1
                End If
                If IOobj.SGIOWrite(com) = False Then
                    GoTo L1
                End If
                If IOobj.SGIORead(reject1) = False Then
                    GoTo L1
                End If
                If InStr(1, UCase(reject1), "OK") = 0 Then
                    GoTo L1
                End If
                ' A confirmed stop leaves the loop into L0, so the wait reports True.
                Exit Do
            End If
            com = SGobj(EnvNo).StatusQ
            If com = "" Then
                GoTo L1
            End If
            If IOobj.SGIOWrite(com) = False Then
                GoTo L1
            End If

            ' Gives the device 30 ms between the status query and reading its reply.
            Threading.Thread.Sleep(30)

            reject1 = ""
            If IOobj.SGIORead(reject1) = False Then
                GoTo L1
            End If

            ' Each non-empty reply updates positions and the form before the status test; an empty
            ' reply falls through to the timeout check.
            If reject1 <> "" Then
                If AxisNo = 0 Then
                    Call Set_CposAll_RM102(reject1, True, True)
                Else
                    Call Set_Cpos_RM102(reject1, True, True)
                End If
                Dim reject5 As String
                If AxisNo = 1 Then
                    reject2 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 2))
                ElseIf AxisNo = 2 Then
                    reject2 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 3))
                Else
                    reject2 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 2))

                    reject5 = UCase(SGobj(EnvNo).Get_Stage_Status(reject1, 3))

                    If reject2 = "B" Or reject5 = "B" Then
                        reject2 = "B"
                    ElseIf reject2 = "R" Or reject5 = "R" Then
                        reject2 = "R"
                    Else
                        reject2 = "E"
                    End If
                End If

                ' Together with the next test this leaves the loop on any status except "B", so
                ' "E" also ends the wait with True; only "B" keeps polling.
                If Not (reject2 = "R") And Not (reject2 = "B") Then
                    Exit Do
                End If
                If reject2 = RetCode_Bis Then
                    Exit Do
                End If
            End If

            ' Checked after a full pass, so at least one status query is made before a timeout.
            If Check_Timer(sw, mi, ms) = True Then
                GoTo L1
            End If
        Loop

' Normal exit: both flags cleared and the True set at the start returned.
L0:     Move_Stop_Flg = False
        Wait_Flg = False
        Exit Function

L1:     Move_Stop_Flg = False
        Wait_Flg = False
        Wait_Ready_RM102 = False
    End Function
End Class
