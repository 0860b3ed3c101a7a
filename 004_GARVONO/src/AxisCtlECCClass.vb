' Drives one piezo-stage axis through a controller object fetched as SGobj(EnvNo), scaling values
' by 1000 between caller units and controller units. DevListNo loads the axis's settings from
' DeviceList and EnvController, so AxisNo and FormObj should be assigned before it. Each operation
' claims Acc_Flg through Check_2Acc, calls one or more ECC_ methods, and releases the flag on
' every path it reaches. Motion calls then refresh the position through Set_Cpos, which in turn
' calls GetPosition and needs the flag already cleared.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class AxisCtlECCClass
    ''' <summary>
    ''' Defaults applied by Class_Initialize_Renamed; a DevListNo of 0 leaves the device settings
    ''' below at their initial values.
    ''' </summary>
    Private Const m_def_DevListNo As Short = 0
    Private Const m_def_AxisNo As Short = 1

    Private Const m_def_CurrentPosition As Short = 0

    Private m_DevListNo As Short
    Private m_AxisNo As Short
    Private m_IOobj As Object
    Private m_CurrentPosition As Double
    Private m_FormObj As Object
    Private m_TextCurrentPosIndex As Short

    ''' <summary>
    ''' These are filled by the DevListNo setter; EnvNo selects the controller object each call
    ''' uses, and Dsp_Flg decides whether Set_Cpos writes to the form.
    ''' </summary>
    Private MarkType As Short
    Private Interface_Renamed As Short
    Private CommNo As Short
    Private EnvNo As Short
    Private State As Short
    Private AnsMode As Boolean
    Private Dsp_Flg As Boolean
    Public Move_Stop_Flg As Boolean
    Private MSHosei As Double
    Private OCmode As Boolean
    Private unit As String
    Private pRate As Double
    ''' <summary>
    ''' Each method that claims this flag through Check_2Acc must reset it before returning, or
    ''' every later call reports busy and skips the controller.
    ''' </summary>
    Private Acc_Flg As Boolean ' 2重アクセス防止フラグ
    ''' <summary>
    ''' Claimed by Check_Wait in the same test-and-set way as Acc_Flg, but no shown method releases
    ''' it.
    ''' </summary>
    Private Wait_Flg As Boolean

    ''' <summary>
    ''' Resets every field, so the object starts with no device, axis 1, and a display that is off
    ''' until DevListNo enables it.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        m_DevListNo = m_def_DevListNo
        m_AxisNo = m_def_AxisNo
        m_CurrentPosition = m_def_CurrentPosition

        m_IOobj = Nothing
        m_FormObj = Nothing
        Acc_Flg = False
        Wait_Flg = False

        MarkType = 0
        Interface_Renamed = 3
        CommNo = 1
        EnvNo = 0
        State = 0
        AnsMode = False
        Dsp_Flg = False
        Move_Stop_Flg = False
        MSHosei = 200
        OCmode = True

        ' The global Language flag picks the unit text; a DevListNo above 0 later replaces it with
        ' EnvController.unit.
        If Language = True Then
            unit = "μm"
        Else
            unit = "um"
        End If
        pRate = 1
        m_TextCurrentPosIndex = 0
    End Sub

    Public Sub New()
        Call Class_Initialize_Renamed()
    End Sub

    Public Property DevListNo() As Short
        Get
            DevListNo = m_DevListNo
        End Get
        Set(ByVal Value As Short)
            m_DevListNo = Value
            ' A value of 0 or below only stores the number and keeps the current device settings.
            If m_DevListNo > 0 Then
                MarkType = DeviceList.Dev_Mark(DevListNo)
                Interface_Renamed = DeviceList.Dev_IF(DevListNo)
                CommNo = DeviceList.Dev_No(DevListNo)
                EnvNo = DeviceList.Dev_Env(DevListNo)
                State = DeviceList.Dev_State(DevListNo)
                AnsMode = EnvController.AnsMode(EnvNo)
                MSHosei = EnvController.Hosei(EnvNo)
                ' OCmode, unit and pRate are looked up by AxisNo, so AxisNo must be set before
                ' DevListNo to get this axis's values.
                OCmode = EnvController.LsLev(EnvNo, AxisNo)
                unit = EnvController.unit(EnvNo, AxisNo)
                pRate = EnvController.PulseRate(EnvNo, AxisNo)
                ' Dsp_Flg is only updated when FormObj is already assigned; set FormObj first, or
                ' Set_Cpos never writes the position text.
                If Not (FormObj Is Nothing) Then
                    Dsp_Flg = SGForm(DevListNo)
                End If
            End If
        End Set
    End Property

    Public Property AxisNo() As Short
        Get
            AxisNo = m_AxisNo
        End Get
        Set(ByVal Value As Short)

            ' A negative value is ignored and the previous axis number kept.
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

    Public Property TextCurrentPosIndex() As Short
        Get
            TextCurrentPosIndex = m_TextCurrentPosIndex
        End Get
        Set(ByVal Value As Short)
            ' Only 0 to 7 are accepted; anything else is ignored, and the index is also passed to
            ' ECC_WaitStop and ECC_ReturnOrigin.
            If Value >= 0 And Value <= 7 Then
                m_TextCurrentPosIndex = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Test-and-set on Acc_Flg: returns False when another call holds it, otherwise claims it and
    ''' returns True.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If (Acc_Flg = True) Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If
    End Function
    ''' <summary>
    ''' Same test-and-set as Check_2Acc, applied to Wait_Flg.
    ''' </summary>
    Private Function Check_Wait() As Boolean
        If (Wait_Flg = True) Then
            Check_Wait = False
        Else
            Wait_Flg = True
            Check_Wait = True
        End If
    End Function

    ''' <summary>
    ''' Only DspMode is read; pos and StrMode have no effect.
    ''' </summary>
    Public Sub Set_Cpos(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)
        ' If GetPosition finds Acc_Flg held it leaves CurrentPosition unchanged, so the value
        ' written below would be the previous reading.
        GetPosition()
        If DspMode = True And Dsp_Flg = True Then
            FormObj.TextCurrentPos(TextCurrentPosIndex).Text = CStr(CurrentPosition)
        End If
    End Sub

    Public Function GetPosition() As String
        ' 現在位置を取得する関数

        On Error GoTo ERROL1
        ' Returned as is when the access flag is held, without touching the flag or
        ' CurrentPosition.
        GetPosition = CStr(0)
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        If (objWR.ECC_GetPosition(AxisNo)) Then
            Acc_Flg = False
            ' The controller's position is divided by 1000, so a reading of 12345 becomes "12.345"
            ' and is also cached in CurrentPosition.
            GetPosition = CStr(SGobj(EnvNo).ECC_Position(AxisNo) / 1000)
            CurrentPosition = CDbl(GetPosition)
            Exit Function
        End If
' Reached both on an exception and when ECC_GetPosition returns False; either way the flag is
' released and "0" returned.
ERROL1:
        Acc_Flg = False
        GetPosition = CStr(0)
    End Function

    ''' <summary>
    ''' Dir_Renamed is not used; when the flag is held the function returns True without moving.
    ''' </summary>
    Public Function ReturnOrigin(Optional ByRef Dir_Renamed As Boolean = False) As Boolean
        ReturnOrigin = True
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        ' Both outcomes release the flag before Set_Cpos, because GetPosition would otherwise see
        ' the flag held and skip the read.
        If (objWR.ECC_ReturnOrigin(AxisNo, TextCurrentPosIndex)) Then
            Acc_Flg = False
            Set_Cpos("", True, True)
            ReturnOrigin = True
        Else
            Acc_Flg = False
            Set_Cpos("", True, True)
            ReturnOrigin = False
        End If
    End Function

    Public Function ResetPosition() As Boolean
        ' ステージ2のリセットポジション

        On Error GoTo ERROL1
        ' Stays True when the flag is held, so a skipped reset reports success.
        ResetPosition = True
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        If (objWR.ECC_setReset(AxisNo)) Then
            Acc_Flg = False
            Exit Function
        End If
ERROL1:
        Acc_Flg = False
        ResetPosition = False
    End Function

    ''' <summary>
    ''' Only AxisNo is used: the axis is sent to absolute position 0, and all Vdata arguments are
    ''' ignored.
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0) As Boolean
        ReturnLogicalOrigin = True
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        If (objWR.ECC_Move(AxisNo, 0)) Then
            ' After the move is accepted the code pauses 100 ms, then blocks in ECC_WaitStop until
            ' the axis reports stopped or the wait fails.
            System.Threading.Thread.Sleep(100)
            Dim objWR2 As Object
            objWR2 = SGobj(EnvNo)
            If (objWR2.ECC_WaitStop(AxisNo, TextCurrentPosIndex) = False) Then
                GoTo ERROL1
            End If
            Acc_Flg = False
            Set_Cpos("", True, True)
            ReturnLogicalOrigin = True
            Exit Function
        End If
ERROL1:
        Acc_Flg = False
        Set_Cpos("", True, True)
        ReturnLogicalOrigin = False
    End Function

    ''' <summary>
    ''' Only Vdata1 is used; the other Vdata arguments and RdyChk are ignored, and a held flag
    ''' returns True without moving.
    ''' </summary>
    Public Function Move(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0, Optional ByRef RdyChk As Boolean = True) As Boolean
        Move = True
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        ' The target is multiplied by 1000, mirroring GetPosition: Vdata1 = 2.5 is sent as 2500.
        If (objWR.ECC_Move(AxisNo, Vdata1 * 1000)) Then
            System.Threading.Thread.Sleep(100)
            Dim objWR2 As Object
            objWR2 = SGobj(EnvNo)
            If objWR2.ECC_WaitStop(AxisNo, TextCurrentPosIndex) = False Then
                GoTo ERROL1
            End If
            Acc_Flg = False
            Set_Cpos("", True, True)
            Move = True
            Exit Function
        End If
' A rejected move or failed wait lands here, and the display is still refreshed so it shows where
' the axis actually stopped.
ERROL1:
        Acc_Flg = False
        Set_Cpos("", True, True)
        Move = False
    End Function

    ''' <summary>
    ''' The return value is never set before the busy check, so a held flag yields False here,
    ''' unlike Move.
    ''' </summary>
    Public Function MoveFwd() As Boolean
        ' ステージの正方向移動関数

        On Error GoTo ERROL1
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        If (objWR.ECC_MoveFwd(AxisNo)) Then
            System.Threading.Thread.Sleep(100)
            Dim objWR2 As Object
            objWR2 = SGobj(EnvNo)
            If (objWR2.ECC_WaitStop(AxisNo, TextCurrentPosIndex) = False) Then
                GoTo ERROL1
            End If
            Acc_Flg = False
            Set_Cpos("", True, True)
            MoveFwd = True
            Exit Function
        End If
' On a rejected command, failed wait or exception, the flag is released but Set_Cpos is not
' called, so the displayed position is not refreshed.
ERROL1:
        Acc_Flg = False
        MoveFwd = False
    End Function

    Public Function MoveBkwd() As Boolean
        ' ステージの負方向移動関数

        On Error GoTo ERROL1
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        If (objWR.ECC_MoveBkwd(AxisNo)) Then
            System.Threading.Thread.Sleep(100)
            Dim objWR2 As Object
            objWR2 = SGobj(EnvNo)
            If (objWR2.ECC_WaitStop(AxisNo, TextCurrentPosIndex) = False) Then
                GoTo ERROL1
            End If
            Acc_Flg = False
            Set_Cpos("", True, True)
            MoveBkwd = True
            Exit Function
        End If
ERROL1:
        Acc_Flg = False
        MoveBkwd = False
    End Function

    ''' <summary>
    ''' Sends nothing to the controller; while the global WR_Doing is set it only raises
    ''' WR_Move_Stp, otherwise it releases Acc_Flg, and it returns True in both cases.
    ''' </summary>
    Public Function StopStage() As Boolean
        If (WR_Doing = True) Then
            WR_Move_Stp = True
            StopStage = True
        Else
            Acc_Flg = False
            StopStage = True
        End If
    End Function

    Public Function StepMove(ByVal StepVal As Integer, ByVal StepDir As Boolean) As Boolean
        ' ステージのステップ移動関数
        On Error GoTo ERROL1
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim i As Integer
        ' Each step is issued, then waited on, before the next; any rejected step or failed wait
        ' aborts the remaining steps. With StepVal 0 or less no step runs and the method still
        ' refreshes and returns True.
        For i = 1 To StepVal
            Dim objWR As Object
            objWR = SGobj(EnvNo)
            If (objWR.ECC_SingleStep(AxisNo, StepDir)) Then
                System.Threading.Thread.Sleep(100)
                Dim objWR2 As Object
                objWR2 = SGobj(EnvNo)
                If (objWR2.ECC_WaitStop(AxisNo, TextCurrentPosIndex) = False) Then
                    GoTo ERROL1
                End If
            Else
                GoTo ERROL1
            End If
        Next i

        Acc_Flg = False
        Set_Cpos("", True, True)
        StepMove = True
        Exit Function
ERROL1:
        Acc_Flg = False
        StepMove = False
    End Function

    ''' <summary>
    ''' Only S1 reaches the controller; the other speed arguments and Range are ignored.
    ''' </summary>
    Public Function SetSpeed(ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, Optional ByVal R4 As Integer = 200, Optional ByVal Range As Short = 2) As Boolean
        ' 移動速度設定(Range = 1: L,M,H以下,2: L以下,M以上)
        Dim ret As Boolean
        SetSpeed = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        ' S1 is scaled by 1000, so S1 = 500 is sent as 500000.
        If (objWR.ECC_SetFrequency(AxisNo, S1 * 1000)) Then
            Acc_Flg = False
            Exit Function
        End If
        Acc_Flg = False
        SetSpeed = False
    End Function

    Public Function GetFrequency(ByRef Hz As Integer) As Boolean
        ' 発振周波数設定値取得(Ret: Hz)
        Dim ClnM As Integer
        GetFrequency = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        If (objWR.ECC_GetFrequency(AxisNo, ClnM)) Then
            ' The raw value is divided by 1000 and rounded into an Integer: 1500 gives 2, 2500
            ' also gives 2 (round half to even); Hz is written only on success.
            Hz = ClnM / 1000
            Acc_Flg = False
            Exit Function
        End If

        Acc_Flg = False
        GetFrequency = False
    End Function

    Public Function GetAmplitude(ByRef Volt As Integer) As Boolean
        ' パルス電圧取得(V(単位：V))
        Dim ClnM As Integer
        GetAmplitude = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        If (objWR.ECC_GetAmplitude(AxisNo, ClnM)) Then
            ' The controller value is in thousandths; 30000 becomes Volt = 30, with fractions
            ' rounded as in GetFrequency.
            Volt = ClnM / 1000
            Acc_Flg = False
            Exit Function
        End If

        Acc_Flg = False
        GetAmplitude = False
    End Function

    Public Function SetAmplitude(ByVal Volt As Integer) As Boolean
        ' パルス電圧設定(V(単位：V))
        Dim ret As Boolean
        SetAmplitude = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        ' Volt is scaled by 1000, so 30 is sent as 30000, the inverse of GetAmplitude.
        If (objWR.ECC_SetAmplitude(AxisNo, Volt * 1000)) Then
            Acc_Flg = False
            Exit Function
        End If

        Acc_Flg = False
        SetAmplitude = False
    End Function

    Public Function ControlOutput(ByVal Flg As Integer) As Boolean
        ' コントロール電圧出力(0:ステージOFF,1:ステージON)
        ControlOutput = True
        If Check_2Acc = False Then
            Exit Function
        End If
        Dim objWR As Object
        objWR = SGobj(EnvNo)
        ' Flg is passed to the controller unchanged.
        If (objWR.ECC_ControlOutput(AxisNo, Flg)) Then
            Acc_Flg = False
            Exit Function
        End If

        Acc_Flg = False
        ControlOutput = False
    End Function

    ''' <summary>
    ''' This and the following methods return True without contacting the controller or touching
    ''' Acc_Flg.
    ''' </summary>
    Public Function Check_Ready() As Boolean
        Check_Ready = True
    End Function
    Public Function ReturnOriginAll(Optional ByRef Dir_Renamed As Boolean = False) As Boolean
        ReturnOriginAll = True
    End Function
    Public Function ResetPositionAll() As Boolean
        ResetPositionAll = True
    End Function
    Public Function ReturnLogicalOriginAll(ByRef Vdata1 As Double, Optional ByRef Vdata2 As Double = 0, Optional ByRef Vdata3 As Double = 0, Optional ByRef Vdata4 As Double = 0) As Boolean
        ReturnLogicalOriginAll = True
    End Function
    Public Function Wait_Ready() As Boolean
        Wait_Ready = True
    End Function
End Class
