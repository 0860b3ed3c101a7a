' Wraps the ecc.dll calls declared in ECC_Function into Boolean methods that drive the axes of the
' controller selected by ECC_Handle. Each method returns True on success and False when the DLL
' returns non-zero or a runtime error is raised. The start methods record the active mode in
' ECC_MoveType, and ECC_Stop reads that value to disable the matching motion, so a stop has to
' follow the start it ends. ECC_Move also stores the in-position window that ECC_WaitStop polls
' against. ECC_WaitStop and ECC_ReturnOrigin run DoEvents polling loops that read and clear the
' WR_ flags and show the position on FormObj. Per-axis readings are kept in arrays indexed 0 to 2.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class ECC_Class
    Dim ECC_d_Handle As Integer
    Dim ECC_d_Axis As Integer
    ''' <summary>
    ''' Last read position for each axis, indices 0 to 2. The DLL writes into it through the
    ''' ECC_Position property passed ByRef, and VB copies that value back into the array after the
    ''' call.
    ''' </summary>
    Dim ECC_d_Position(2) As Integer
    ''' <summary>
    ''' Half-width of the in-position window. ECC_Move and ECC_ReturnOrigin read it only when they
    ''' set a target, so a later change affects only the next move.
    ''' </summary>
    Dim ECC_d_Inposition As Integer
    ''' <summary>
    ''' Selects the extra exit test in ECC_WaitStop: 0 waits for the in-position window, 1 waits for
    ''' the stop timeout, and any other value adds neither test.
    ''' </summary>
    Dim ECC_d_WaitStopType As Short
    Dim ECC_ActorType(2) As Integer
    ''' <summary>
    ''' Per-axis flag from ECC_getStatusReference. ECC_GetReference reads the reference position
    ''' only when the flag is 1, and both search loops in ECC_ReturnOrigin end on 1.
    ''' </summary>
    Dim ECC_ReferenceFlg(2) As Integer
    ''' <summary>
    ''' Reference position for each axis. It keeps its previous value whenever ECC_GetReference
    ''' finds the flag is not 1.
    ''' </summary>
    Dim ECC_Reference(2) As Integer
    ''' <summary>
    ''' Per-axis status from ECC_getStatusMoving. A value of 0 or 2 ends both wait loops.
    ''' </summary>
    Dim ECC_MoveStatus(2) As Integer
    ''' <summary>
    ''' Active motion mode that ECC_Stop uses to pick which control to disable: 0 none, 1 target
    ''' move, 2 continuous forward, 3 continuous backward.
    ''' </summary>
    Dim ECC_MoveType As Integer
    Dim ECC_TargetPosition As Integer
    ''' <summary>
    ''' Bounds of the in-position window, target minus and plus ECC_Inposition. ECC_WaitStop type 0
    ''' exits when the position lies within them, with both ends included.
    ''' </summary>
    Dim ECC_InposiMin As Integer
    Dim ECC_InposiMax As Integer

    Private m_DevListNo As Short

    ''' <summary>
    ''' Backed by MarkKind, which New sets through Class_Initialize_Renamed before any caller can
    ''' read it.
    ''' </summary>
    Public Property MarkType() As Short
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As Short)
            MarkKind = Value
        End Set
    End Property
    ''' <summary>
    ''' When True, ECC_WaitStop and ECC_ReturnOrigin show message boxes on timeouts and on search or
    ''' move failures. The Boolean results are the same either way.
    ''' </summary>
    Public Property Dsp_Flg() As Boolean
        Get
            Dsp_Flg = d_Dsp_Flg
        End Get
        Set(ByVal Value As Boolean)
            d_Dsp_Flg = Value
        End Set
    End Property
    ''' <summary>
    ''' Passed to EnvController.StopTimeOut to choose the timeout that ECC_WaitStop uses for type 1.
    ''' </summary>
    Public Property EnvNo() As Short
        Get
            EnvNo = d_EnvNo
        End Get
        Set(ByVal Value As Short)
            d_EnvNo = Value
        End Set
    End Property

	''' <summary>
	''' Window half-width, in the same units as positions. For example, target 50000 with 100 gives
	''' a window of 49900 to 50100.
	''' </summary>
	Public Property ECC_Inposition() As Integer
		Get
			' ECC_Inposition の Get プロシージャがここに入ります
			ECC_Inposition = ECC_d_Inposition
		End Get
		Set(ByVal Inposition As Integer)
			' ECC_Inposition の Let プロシージャがここに入ります
			ECC_d_Inposition = Inposition
		End Set
	End Property
	
	
	
	Public Property ECC_WaitStopType() As Short
		Get
			' ECC_WaitStopType の Get プロシージャがここに入ります
			ECC_WaitStopType = ECC_d_WaitStopType
		End Get
		Set(ByVal WaitStopType As Short)
			' ECC_WaitStopType の Let プロシージャがここに入ります
			ECC_d_WaitStopType = WaitStopType
		End Set
	End Property
	
	'親フォームのオブジェクト
	Public Property FormObj() As Object
		Get
			' Form の Get プロシージャがここに入ります
			FormObj = m_FormObj
		End Get
		Set(ByVal vNewValue As Object)
			' The object is late-bound under Option Strict Off. The wait loops call its
			' TextCurrentPos(index).Text, and the error path of ECC_WaitStop calls Timer2.Enabled,
			' so any form assigned here needs those members.
			m_FormObj = vNewValue
		End Set
	End Property
	
	'デバイスのハンドル
	'類似 : MyExp.MDev.Axis(Axis)
	Public Property ECC_Handle() As Integer
		Get
			' ECC_Handle の Get プロシージャがここに入ります
			ECC_Handle = ECC_d_Handle
		End Get
		Set(ByVal vNewValue As Integer)
			' ECC_Handle の Let プロシージャがここに入ります
			ECC_d_Handle = vNewValue
		End Set
	End Property
	
	'絶対位置 [nm]
	'類似 : MyExp.MDev.Axis(Axis).Position
	Default Public Property ECC_Position(ByVal Num As Short) As Integer
		Get
			' ECC_Position の Get プロシージャがここに入ります
			ECC_Position = ECC_d_Position(Num)
		End Get
		Set(ByVal Position As Integer)
			' ECC_Position の Let プロシージャがここに入ります
			ECC_d_Position(Num) = Position
		End Set
	End Property
	

	''' <summary>
	''' The value is only stored. Every motion method in this class takes its own Axis argument
	''' instead of reading this property.
	''' </summary>
	Public Property ECC_Axis() As Integer
        Get
            ECC_Axis = ECC_d_Axis
        End Get
        Set(ByVal vNewValue As Integer)
            ECC_d_Axis = vNewValue
        End Set
    End Property

    Public Property IOobj() As Object
        Get
            IOobj = m_IOobj
        End Get
        Set(ByVal vNewValue As Object)
            m_IOobj = vNewValue
        End Set
    End Property

    Private m_IOobj As Object
    Private m_FormObj As Object
    Private MarkKind As Short
    Private d_EnvNo As Short
    Private d_Dsp_Flg As Boolean

    '-------------------------------------------------------------------------------------
    ' Method Class_Initialize()
    ' Constructor
    '-------------------------------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        MarkKind = 76
    End Sub

    ''' <summary>
    ''' New runs Class_Initialize_Renamed first so that MarkKind is set, then starts with axis 0 and
    ''' no IO or form object attached.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
        ECC_Axis = 0
        m_IOobj = Nothing
        m_FormObj = Nothing
    End Sub

	'-------------------------------------------------------------------------------------
	'  電圧出力ON/OFF
	' Set/Get the output state
	' OFF:0, ON:non-zero
	' When the sensor is in reset state, the ECC set the output to ON.
	' When the sensor is moving, the ECC set the output to ON.
	'-------------------------------------------------------------------------------------
    Function ECC_ControlOutput(ByVal Axis As Integer, ByVal ControlFlg As Integer) As Boolean
        Dim ECCret As Integer

        On Error GoTo ErrorHandler
        ' ControlFlg goes to a ByRef parameter with the set argument 1. Any value the DLL writes
        ' back stays in this local copy, because ControlFlg is ByVal.
        ECCret = ECC_Function.ECC_controlOutput(ECC_Handle, Axis, ControlFlg, 1)
        If ECCret Then
            GoTo ErrorHandler
        End If

        ECC_ControlOutput = True
        Exit Function
' Reaching this label leaves the result at its default False. Callers therefore see failure both
' for a non-zero DLL return and for any runtime error.
ErrorHandler:

    End Function


	
    ''' <summary>
    ''' Polls one axis until it stops, hits an end of travel, reaches the condition chosen by
    ''' ECC_WaitStopType, or sees a stop flag, then disables the current motion through ECC_Stop. It
    ''' returns True on these exits when that stop succeeds, including after a timeout, and False on
    ''' a DLL error or exception.
    ''' </summary>
    Function ECC_WaitStop(ByVal Axis As Integer, ByVal TextCurrentPosIndex As Short) As Boolean
        Dim TimeOut As Single
        Dim Stime As Single
        Dim Sday As Object
        Dim EOT As Integer
        Dim ECCret As Integer

        On Error GoTo ErrorHandler

        ' WR_Doing stays True until the wait ends on any path. WR_Stp is cleared so that a request
        ' left over from earlier does not end this wait on its first pass.
        WR_Doing = True
        WR_Stp = False

        TimeOut = EnvController.StopTimeOut(EnvNo)

        ' Start time in seconds since midnight from Timer, kept with today's date. Both are handed
        ' to Check_Timer together with TimeOut on each type-1 pass.
        Stime = Microsoft.VisualBasic.Timer()
        Sday = Today
        Do
            System.Windows.Forms.Application.DoEvents() 'マウスカーソルが動いたときの動作
            '終了ボタンによる処理停止
            If WR_Stp Then
                ECC_WaitStop = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If
            '終了ボタンによる処理停止(前段で停止中)
            If WR_Move_Stp Then
                ' This branch stops the motion itself and sets WR_Stp but does not leave the loop.
                ' The remaining checks still run on this pass, and the next pass exits through the
                ' WR_Stp branch.
                ECC_WaitStop = True
                WR_Move_Stp = False
                WR_Doing = False
                If Not ECC_Stop(Axis) Then GoTo ErrorHandler
                WR_Stp = True
            End If

            ' The status goes into ECC_MoveStatus(Axis). An Axis above 2 raises an index error
            ' here, which leads to ErrorHandler.
            ECCret = ECC_Function.ECC_getStatusMoving(ECC_Handle, Axis, ECC_MoveStatus(Axis))
            If ECCret Then GoTo ErrorHandler
            'Return value: 0=No, 1=Moving, 2=EOT detected, 3=Detecting
            If ECC_MoveStatus(Axis) = 0 Then Exit Do
            If ECC_MoveStatus(Axis) = 2 Then Exit Do

            ' Either end-of-travel flag equal to 1 ends the wait, and ECC_Stop then runs after the
            ' loop.
            ECCret = ECC_Function.ECC_getStatusEotFwd(ECC_Handle, Axis, EOT)
            If ECCret Then GoTo ErrorHandler
            If EOT = 1 Then Exit Do

            ECCret = ECC_Function.ECC_getStatusEotBkwd(ECC_Handle, Axis, EOT)
            If ECCret Then GoTo ErrorHandler
            If EOT = 1 Then Exit Do

            ' A property passed ByRef, so VB copies the DLL's result back into ECC_d_Position
            ' after the call.
            ECCret = ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(CShort(Axis)))
            If ECCret Then GoTo ErrorHandler
            If Not FormObj Is Nothing Then
                ' The position is divided by 1000 for display, so a raw value of 12345 shows as
                ' 12.345.
                FormObj.TextCurrentPos(TextCurrentPosIndex).Text = ECC_Position(CShort(Axis)) / 1000
            End If

            Select Case ECC_WaitStopType
                Case 0
                    ' Compares against the window ECC_Move stored, for example 49900 to 50100.
                    ' ECC_Stop does not reset these fields, so on a new object without a prior
                    ' move the window is 0 to 0.
                    If ECC_Position(CShort(Axis)) >= ECC_InposiMin And ECC_Position(CShort(Axis)) <= ECC_InposiMax Then Exit Do
                Case 1
                    ' When Check_Timer reports the timeout, the loop exits after an optional
                    ' message. The exit still runs ECC_Stop and returns True.
                    If Check_Timer(Sday, Stime, TimeOut) Then
                        If Dsp_Flg Then
                            If Language Then
                                MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                        End If
                        Exit Do
                    End If
                ' Type 2, and any value without a case, adds no exit of its own. Only the status,
                ' end-of-travel and stop-flag checks end the loop.
                Case 2
            End Select
        Loop

StopTarget:
        ' Every normal loop exit lands here. The active motion is disabled and all three stop
        ' flags are cleared before the function returns True.
        If Not ECC_Stop(Axis) Then GoTo ErrorHandler
        WR_Stp = False
        WR_Doing = False
        WR_Move_Stp = False
        ECC_WaitStop = True
        Exit Function
ErrorHandler:
        ' On failure the form's Timer2 is switched off and the function returns False.
        If Not FormObj Is Nothing Then
            FormObj.Timer2.Enabled = False
        End If
        ECC_WaitStop = False
        WR_Doing = False
    End Function

	''' <summary>
	''' If the target write fails, the move is never enabled and ECC_MoveType keeps its old value.
	''' </summary>
	Function ECC_Move(ByVal Axis As Integer, ByVal TargetPosition As Integer) As Boolean
		Dim ECCret As Integer
		
		On Error GoTo ErrorHandler
		
		ECCret = ECC_Function.ECC_controlTargetPosition(ECC_Handle, Axis, TargetPosition, 1)
		If ECCret Then
			GoTo ErrorHandler
		End If
		
		ECC_TargetPosition = TargetPosition
		' For example, TargetPosition 50000 and ECC_Inposition 100 give a window of 49900 to
		' 50100. VB checks Integer overflow, so near the Integer limits this raises an error that
		' reaches ErrorHandler after the target was already sent.
		ECC_InposiMin = ECC_TargetPosition - ECC_Inposition
		ECC_InposiMax = ECC_TargetPosition + ECC_Inposition
		
		
		ECCret = ECC_Function.ECC_controlMove(ECC_Handle, Axis, 1, 1)
		If ECCret Then
			GoTo ErrorHandler
		End If
		' Set only after the enable succeeds, so that ECC_Stop disables the target move.
		ECC_MoveType = 1
		
		ECC_Move = True
		Exit Function
ErrorHandler: 
		
	End Function
	
	''' <summary>
	''' Starts continuous forward motion and records mode 2, which ECC_Stop ends by disabling the
	''' same control.
	''' </summary>
	Function ECC_MoveFwd(ByVal Axis As Integer) As Boolean
		Dim ECCret As Integer
		
		On Error GoTo ErrorHandler
		
		ECCret = ECC_Function.ECC_controlContinousFwd(ECC_Handle, Axis, 1, 1)
		If ECCret Then
			GoTo ErrorHandler
		End If
		ECC_MoveType = 2
		
		ECC_MoveFwd = True
		Exit Function
ErrorHandler: 
		
	End Function
	
	''' <summary>
	''' Starts continuous backward motion and records mode 3 for ECC_Stop.
	''' </summary>
	Function ECC_MoveBkwd(ByVal Axis As Integer) As Boolean
		Dim ECCret As Integer
		
		On Error GoTo ErrorHandler
		
		
		ECCret = ECC_Function.ECC_controlContinousBkwd(ECC_Handle, Axis, 1, 1)
		If ECCret Then
			GoTo ErrorHandler
		End If
        ECC_MoveType = 3

		ECC_MoveBkwd = True
		Exit Function
ErrorHandler: 
		
	End Function
	
	'-------------------------------------------------------------------------------------
	' 戻り Non-zero の時正常終了
	'-------------------------------------------------------------------------------------
	Function ECC_Stop(ByVal Axis As Integer) As Boolean
		Dim ECCret As Integer
		
		On Error GoTo ErrorHandler
		
		
		' Only the control matching ECC_MoveType is disabled. With mode 0 or any other value no
		' call is made, ECCret stays 0, and the function still returns True.
		Select Case ECC_MoveType
			Case 1
				'----------------Absolute position-------------------
				ECCret = ECC_Function.ECC_controlMove(ECC_Handle, Axis, 0, 1)
			Case 2
				'-----------------Return to the reset sensor--------------
				ECCret = ECC_Function.ECC_controlContinousFwd(ECC_Handle, Axis, 0, 1)
			Case 3
				'------------------Continuously--------------
				ECCret = ECC_Function.ECC_controlContinousBkwd(ECC_Handle, Axis, 0, 1)
		End Select
		
		If ECCret Then
			GoTo ErrorHandler
		End If
		' Cleared so that a second ECC_Stop makes no device call.
		ECC_MoveType = 0
		
		ECC_Stop = True
		Exit Function
ErrorHandler: 
		
	End Function
	
	''' <summary>
	''' StepDir is a Boolean passed to the Integer parameter named backward. Under Option Strict
	''' Off, True converts to -1 and False to 0.
	''' </summary>
	Function ECC_SingleStep(ByVal Axis As Integer, ByVal StepDir As Boolean) As Boolean
		Dim ECCret As Integer
		
		On Error GoTo ErrorHandler
		
		ECCret = ECC_Function.ECC_setSingleStep(ECC_Handle, Axis, StepDir)
		If ECCret Then
			GoTo ErrorHandler
		End If
		
		ECC_SingleStep = True
		Exit Function
ErrorHandler: 
		
	End Function
    ''' <summary>
    ''' The Get and Set pairs differ only in the last argument, which is 0 here and 1 in
    ''' ECC_SetFrequency. GetmHz is ByRef, so the value the DLL writes reaches the caller's
    ''' variable.
    ''' </summary>
    Function ECC_GetFrequency(ByVal Axis As Integer, ByRef GetmHz As Integer) As Boolean
        Dim ECCret As Integer

        On Error GoTo ErrorHandler

        ECCret = ECC_Function.ECC_controlFrequency(ECC_Handle, Axis, GetmHz, 0)
        If ECCret Then
            GoTo ErrorHandler
        End If

        ECC_GetFrequency = True
        Exit Function
ErrorHandler:

    End Function
    Function ECC_SetFrequency(ByVal Axis As Integer, ByVal SetmHz As Integer) As Boolean
        Dim ECCret As Integer

        On Error GoTo ErrorHandler

        ECCret = ECC_Function.ECC_controlFrequency(ECC_Handle, Axis, SetmHz, 1)
        If ECCret Then
            GoTo ErrorHandler
        End If

        ECC_SetFrequency = True
        Exit Function
ErrorHandler:

    End Function
    ''' <summary>
    ''' Same read pattern as ECC_GetFrequency: the last argument is 0 and the value is returned
    ''' through the caller's ByRef GetmVolt.
    ''' </summary>
    Function ECC_GetAmplitude(ByVal Axis As Integer, ByRef GetmVolt As Integer) As Boolean
        Dim ECCret As Integer

        On Error GoTo ErrorHandler

        ECCret = ECC_Function.ECC_controlAmplitude(ECC_Handle, Axis, GetmVolt, 0)
        If ECCret Then
            GoTo ErrorHandler
        End If

        ECC_GetAmplitude = True
        Exit Function
ErrorHandler:

    End Function
    ''' <summary>
    ''' Write counterpart of ECC_GetAmplitude, passing 1. SetmVolt is ByVal, so any write-back from
    ''' the DLL stays local.
    ''' </summary>
    Function ECC_SetAmplitude(ByVal Axis As Integer, ByVal SetmVolt As Integer) As Boolean
        Dim ECCret As Integer

        On Error GoTo ErrorHandler

        ECCret = ECC_Function.ECC_controlAmplitude(ECC_Handle, Axis, SetmVolt, 1)
        If ECCret Then
            GoTo ErrorHandler
        End If

        ECC_SetAmplitude = True
        Exit Function
ErrorHandler:

    End Function
    ''' <summary>
    ''' The reading is stored in ECC_d_Position through the ByRef property copy-back. Callers read
    ''' it afterwards through the default property, for example obj(0).
    ''' </summary>
    Function ECC_GetPosition(ByVal Axis As Integer) As Boolean
        Dim ECCret As Integer

        On Error GoTo ErrorHandler
        ECCret = ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(CShort(Axis)))
        If ECCret Then
            GoTo ErrorHandler
        End If

        ECC_GetPosition = True
        Exit Function
ErrorHandler:

    End Function
    Function ECC_GetReference(ByVal Axis As Integer) As Boolean
        Dim ECCret As Integer
        On Error GoTo ErrorHandler

        ECCret = ECC_Function.ECC_getStatusReference(ECC_Handle, Axis, ECC_ReferenceFlg(Axis))
        'Return correction flag   0:Null   1:Settled

        If ECCret Then
            GoTo ErrorHandler
        End If

        ' The reference position is fetched only when the flag is 1. Otherwise ECC_Reference(Axis)
        ' keeps its previous value and the function still returns True.
        If ECC_ReferenceFlg(Axis) = 1 Then
            ECCret = ECC_Function.ECC_getReferencePosition(ECC_Handle, Axis, ECC_Reference(Axis))
            If ECCret Then
                GoTo ErrorHandler
            End If
        End If

        ECC_GetReference = True
        Exit Function
ErrorHandler:

    End Function
    ''' <summary>
    ''' Wraps the DLL reset for one axis. The same DLL call is also the second step of
    ''' ECC_ReturnOrigin.
    ''' </summary>
    Function ECC_setReset(ByVal Axis As Integer) As Boolean
        Dim ECCret As Integer

        On Error GoTo ErrorHandler

        ECCret = ECC_Function.ECC_setReset(ECC_Handle, Axis)
        If ECCret Then
            GoTo ErrorHandler
        End If

        ECC_setReset = True
        Exit Function
ErrorHandler:

    End Function
    ''' <summary>
    ''' Enables auto reset and runs the axis continuously forward until the reference flag, an end
    ''' of travel, a stopped status or WR_Move_Stp ends the loop. Unless WR_Move_Stp is set, it then
    ''' runs backward the same way, and when the flag is 1 it moves to target 0 and waits with
    ''' ECC_WaitStop. Both StopTarget and ErrorHandler switch auto reset off.
    ''' </summary>
    Function ECC_ReturnOrigin(ByVal Axis As Integer, ByVal TextCurrentPosIndex As Short) As Boolean
        'TextCurrentPosIndex は、CurrentPositionの表示インデックス
        Dim EOT As Integer
        Dim ECCret As Integer
        Dim Dir As Integer

        On Error GoTo ErrorHandler

        ' Any target move is disabled first, so the search starts with only the continuous motions
        ' below enabled.
        ECCret = ECC_Function.ECC_controlMove(ECC_Handle, Axis, 0, 1)
        If ECCret Then GoTo ErrorHandler

        ECCret = ECC_Function.ECC_setReset(ECC_Handle, Axis)
        If ECCret Then GoTo ErrorHandler

        ' Auto reset stays enabled through both search passes and the final move.
        ECCret = ECC_Function.ECC_controlAutoReset(ECC_Handle, Axis, 1, 1)
        If ECCret Then GoTo ErrorHandler

        '逆行開始
        ECCret = ECC_Function.ECC_controlContinousFwd(ECC_Handle, Axis, 1, 1)
        If ECCret Then GoTo ErrorHandler
        ' The 100 ms pause comes before the first poll. A status of 0 on that poll would end the
        ' loop at once, so the motion has to have started by then.
        Call System.Threading.Thread.Sleep(100)
        ' WR_Move_Stp is not cleared in this function. A flag left set from before ends this loop
        ' on its first pass and skips the backward pass.
        WR_Doing = True
        Do
            System.Windows.Forms.Application.DoEvents() 'マウスカーソルが動いたときの動作
            '終了ボタンによる処理停止
            If WR_Move_Stp Then
                Exit Do
            End If

            ECCret = ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(CShort(Axis)))
            If ECCret Then GoTo ErrorHandler
            ' A Nothing FormObj raises an error here, which goes to ErrorHandler.
            FormObj.TextCurrentPos(TextCurrentPosIndex).Text = ECC_Position(CShort(Axis)) / 1000

            ECCret = ECC_Function.ECC_getStatusMoving(ECC_Handle, Axis, ECC_MoveStatus(Axis))
            If ECCret Then GoTo ErrorHandler
            'Return value: 0=No, 1=Moving, 2=EOT detected, 3=Detecting
            If ECC_MoveStatus(Axis) = 0 Then Exit Do
            If ECC_MoveStatus(Axis) = 2 Then Exit Do

            ECCret = ECC_Function.ECC_getStatusEotFwd(ECC_Handle, Axis, EOT)
            If ECCret Then GoTo ErrorHandler
            If EOT = 1 Then Exit Do

            ' The forward pass stops at reference flag 1. Whatever ended the loop, the backward
            ' pass below still runs unless WR_Move_Stp is set.
            ECCret = ECC_Function.ECC_getStatusReference(ECC_Handle, Axis, ECC_ReferenceFlg(Axis))
            If ECCret Then GoTo ErrorHandler
            If ECC_ReferenceFlg(Axis) = 1 Then Exit Do
        Loop
        WR_Doing = False

        ' Forward motion is disabled whatever ended the loop, before the function decides on the
        ' backward pass.
        ECCret = ECC_Function.ECC_controlContinousFwd(ECC_Handle, Axis, 0, 1)
        If ECCret Then GoTo ErrorHandler

        ' A set WR_Move_Stp skips the backward pass and the move, going straight to StopTarget and
        ' a True result.
        If WR_Move_Stp Then
        Else
            '正行開始 EOT BKwdの逆転確認 ここから
            ECCret = ECC_Function.ECC_controlContinousBkwd(ECC_Handle, Axis, 1, 1)
            If ECCret Then GoTo ErrorHandler
            Call System.Threading.Thread.Sleep(100)
            WR_Doing = True
            Do
                System.Windows.Forms.Application.DoEvents() 'マウスカーソルが動いたときの動作
                '終了ボタンによる処理停止中の時
                If WR_Move_Stp Then
                    Exit Do
                End If

                ECCret = ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(CShort(Axis)))
                If ECCret Then GoTo ErrorHandler
                FormObj.TextCurrentPos(TextCurrentPosIndex).Text = ECC_Position(CShort(Axis)) / 1000
                ECCret = ECC_Function.ECC_getStatusMoving(ECC_Handle, Axis, ECC_MoveStatus(Axis))
                If ECCret Then GoTo ErrorHandler
                'Return value: 0=No, 1=Moving, 2=EOT detected, 3=Detecting
                If ECC_MoveStatus(Axis) = 0 Then Exit Do
                ' An end of travel in this pass shows an optional message, but the loop still
                ' exits normally, and the reference check after the loop decides what follows.
                If ECC_MoveStatus(Axis) = 2 Then
                    If Dsp_Flg Then
                        MessageBox.Show("Error occured in ECC_ReturnOrigin (EOT found)", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Do
                End If

                ECCret = ECC_Function.ECC_getStatusEotBkwd(ECC_Handle, Axis, EOT)
                If ECCret Then GoTo ErrorHandler
                If EOT = 1 Then
                    If Dsp_Flg Then
                        MessageBox.Show("Error occured in ECC_ReturnOrigin (EOT found)", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Do
                End If

                ECCret = ECC_Function.ECC_getStatusReference(ECC_Handle, Axis, ECC_ReferenceFlg(Axis))
                If ECCret Then GoTo ErrorHandler
                If ECC_ReferenceFlg(Axis) = 1 Then Exit Do
            Loop
            WR_Doing = False

            ECCret = ECC_Function.ECC_controlContinousBkwd(ECC_Handle, Axis, 0, 1)
            If ECCret Then GoTo ErrorHandler

            ' A stop request after the backward pass skips the final move but still turns auto
            ' reset off at StopTarget.
            If WR_Move_Stp Then GoTo StopTarget

            ' Without a reference, the function shows an optional message and still returns True
            ' through StopTarget.
            If ECC_ReferenceFlg(Axis) <> 1 Then
                If Dsp_Flg Then
                    MessageBox.Show("Error occured in ECC_ReturnOrigin (reference not found)", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                '諸元読み込み
                ECCret = ECC_Function.ECC_controlTargetPosition(ECC_Handle, Axis, Dir, 1)
                If ECCret Then GoTo ErrorHandler
                ' Dir is never assigned before the call, so the target written is 0. With
                ' ECC_Inposition 100, the window becomes -100 to 100.
                ECC_TargetPosition = Dir
                ECC_InposiMin = ECC_TargetPosition - ECC_Inposition
                ECC_InposiMax = ECC_TargetPosition + ECC_Inposition
                ECCret = ECC_Function.ECC_controlMove(ECC_Handle, Axis, 1, 1)
                If ECCret Then GoTo ErrorHandler
                ECC_MoveType = 1
                ' The pause lets the move begin before ECC_WaitStop polls, since a status of 0 on
                ' the first poll ends that wait.
                Call System.Threading.Thread.Sleep(100)
                ' ECC_MoveType is set above, so the stop calls inside ECC_WaitStop disable the
                ' target move. A failed wait shows a message and the function returns False.
                If Not ECC_WaitStop(Axis, TextCurrentPosIndex) Then
                    If Dsp_Flg Then
                        MessageBox.Show("Error occured in ECC_ReturnOrigin (Move)", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    GoTo ErrorHandler
                End If
            End If
        End If

StopTarget:

        ' Reached on every exit except errors; ErrorHandler turns auto reset off itself.
        ECCret = ECC_Function.ECC_controlAutoReset(ECC_Handle, Axis, 0, 1)
        If ECCret Then GoTo ErrorHandler

        ECC_ReturnOrigin = True

        Exit Function
ErrorHandler:
        ' GoTo -1 clears the active error so that the new handler mode can take effect. Resume
        ' Next lets all three cleanup calls run even if one of them raises.
        On Error GoTo -1
        On Error Resume Next
        ECCret = ECC_Function.ECC_controlContinousFwd(ECC_Handle, Axis, 0, 1)
        ECCret = ECC_Function.ECC_controlContinousBkwd(ECC_Handle, Axis, 0, 1)
        ECCret = ECC_Function.ECC_controlAutoReset(ECC_Handle, Axis, 0, 1)
        ' The result stays at its default False.
        WR_Doing = False
    End Function
End Class
