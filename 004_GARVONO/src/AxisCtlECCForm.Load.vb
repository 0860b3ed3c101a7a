' Runs the control window for up to three axes of one controller: Load maps the designer's
' numbered controls into per-axis arrays, attaches shared handlers, reads the device slot chosen
' by ListNum and sets up one AxisCtlECCClass per axis, all sharing a single I/O object. Each
' connected axis then has its output enabled, its speed and amplitude written and its position
' shown. Any failure sets Dsp_Err, disables the axis frames and ends Load early. A pFFButton click
' moves its axis by MoveDataT at the configured frequency and then restores the frequency read
' just before the move. On closing, the pulse text boxes are written back as default pulses unless
' Dsp_Err is set.
#Region "Option"
Option Strict Off
Option Explicit On
#End Region 'Option
Imports System.Math
Partial Public Class AxisCtlECCForm
    Inherits System.Windows.Forms.Form
#Region "変数"
    ''' <summary>
    ''' Load turns this timer off before the axis outputs are enabled; Timer1 drives the periodic
    ''' work instead.
    ''' </summary>
    Public WithEvents Timer2 As System.Windows.Forms.Timer


#End Region 'ProtectedMember
#Region "プロパティ"
    ''' <summary>
    ''' Index into DeviceList and SGForm for this window, so it must be set before the form loads.
    ''' </summary>
    Public Property ListNum() As Short
        Get
            ListNum = Me.d_ListNum
        End Get
        Set(ByVal Value As Short)
            ' Only 1 to 32 is accepted; 0 or 33, for example, leaves the previous value in place
            ' without any error.
            If Value >= 1 And Value <= 32 Then
                d_ListNum = Value
            End If
        End Set
    End Property
#End Region 'Property
#Region "イベント"
    '-----------------------------------------------------------------------------------
    ' 機能      : このフォームが閉じられるときに発生するイベント
    '
    ' 返り値    : なし
    ' 機能説明  : このフォームが閉じられるとき、すべての軸の初期パルス量を
    '             デフォルトパルス量に書き込む
    '-----------------------------------------------------------------------------------
    Private Sub AxisCtlECCForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The incoming Cancel value is written back unchanged, so this handler never cancels the
        ' close.
        Dim Cancel As Boolean = e.Cancel
        ' After a failed Load the pulse boxes are not saved, so a broken session cannot overwrite
        ' the stored defaults.
        If Dsp_Err Then
        Else
            For i As Short = 0 To AxisCnt - 1
                ' EnvController axes are numbered from 1 while the control arrays start at 0, so
                ' box i belongs to axis i + 1.
                EnvController.DefaultPulse(CtlNum, i + 1) = TextPulse(i).Text
            Next i
        End If
        ' Clears this device slot's flag whether or not Load succeeded.
        SGForm(ListNum) = False
        e.Cancel = Cancel
    End Sub


    '----------------------------------------------------------------------------------
    ' 機能      : ロード
    '
    ' 返り値    : なし
    ' 機能説明  : /初期設定時の初期設定
    '----------------------------------------------------------------------------------
    Private Sub AxisCtlECCForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'フォームのロードを開始する
        ReDim LabelUnit(2)
        ' Every array holds three elements, indexes 0 to 2, whatever the axis count, so each loop
        ' below that runs to AxisCnt - 1 relies on AxisCnt being at most 3.
        ReDim TextAxisName(2)
        ReDim TextCurrentPos(2)
        ReDim TextSpeed(2)
        ReDim TextPulse(2)
        ReDim TextStep(2)
        ReDim TextVolt(2)
        ReDim pFFButton(2)
        ReDim pRRButton(2)
        ReDim mFFButton(2)
        ReDim mRRButton(2)
        ReDim CommandStep(2)
        ReDim CommandVolt(2)
        ReDim ResetButton(2)
        ReDim ZeroButton(2)
        ReDim StopButton(2)
        ReDim ReturnOriginButton(2)
        ReDim ComboSpeed(2)
        ReDim Radio_StepDirM(2)
        ReDim Radio_StepDirP(2)
        ReDim FrameAxis(2)

        ' Grouping the numbered designer controls into arrays lets one handler serve all three
        ' axes and find its axis from the sender's index.
        LabelUnit(0) = _LabelUnit_0
        LabelUnit(1) = _LabelUnit_1
        LabelUnit(2) = _LabelUnit_2

        TextAxisName(0) = _TextAxisName_0
        TextAxisName(1) = _TextAxisName_1
        TextAxisName(2) = _TextAxisName_2

        TextCurrentPos(0) = _TextCurrentPos_0
        TextCurrentPos(1) = _TextCurrentPos_1
        TextCurrentPos(2) = _TextCurrentPos_2

        TextSpeed(0) = _TextSpeed_0
        TextSpeed(1) = _TextSpeed_1
        TextSpeed(2) = _TextSpeed_2

        TextPulse(0) = _TextPulse_0
        TextPulse(1) = _TextPulse_1
        TextPulse(2) = _TextPulse_2

        TextStep(0) = _TextStep_0
        TextStep(1) = _TextStep_1
        TextStep(2) = _TextStep_2

        TextVolt(0) = _TextVolt_0
        TextVolt(1) = _TextVolt_1
        TextVolt(2) = _TextVolt_2

        pFFButton(0) = _pFFButton_0
        pFFButton(1) = _pFFButton_1
        pFFButton(2) = _pFFButton_2

        pRRButton(0) = _pRRButton_0
        pRRButton(1) = _pRRButton_1
        pRRButton(2) = _pRRButton_2

        mFFButton(0) = _mFFButton_0
        mFFButton(1) = _mFFButton_1
        mFFButton(2) = _mFFButton_2

        mRRButton(0) = _mRRButton_0
        mRRButton(1) = _mRRButton_1
        mRRButton(2) = _mRRButton_2

        CommandStep(0) = _CommandStep_0
        CommandStep(1) = _CommandStep_1
        CommandStep(2) = _CommandStep_2

        CommandVolt(0) = _CommandVolt_0
        CommandVolt(1) = _CommandVolt_1
        CommandVolt(2) = _CommandVolt_2

        ResetButton(0) = _ResetButton_0
        ResetButton(1) = _ResetButton_1
        ResetButton(2) = _ResetButton_2

        ZeroButton(0) = _ZeroButton_0
        ZeroButton(1) = _ZeroButton_1
        ZeroButton(2) = _ZeroButton_2

        StopButton(0) = _StopButton_0
        StopButton(1) = _StopButton_1
        StopButton(2) = _StopButton_2

        ReturnOriginButton(0) = _ReturnOriginButton_0
        ReturnOriginButton(1) = _ReturnOriginButton_1
        ReturnOriginButton(2) = _ReturnOriginButton_2

        ComboSpeed(0) = _ComboSpeed_0
        ComboSpeed(1) = _ComboSpeed_1
        ComboSpeed(2) = _ComboSpeed_2

        Radio_StepDirM(0) = _Radio_StepDirM_0
        Radio_StepDirM(1) = _Radio_StepDirM_1
        Radio_StepDirM(2) = _Radio_StepDirM_2

        Radio_StepDirP(0) = _Radio_StepDirP_0
        Radio_StepDirP(1) = _Radio_StepDirP_1
        Radio_StepDirP(2) = _Radio_StepDirP_2

        FrameAxis(0) = _FrameAxis_0
        FrameAxis(1) = _FrameAxis_1
        FrameAxis(2) = _FrameAxis_2

        Dim Tkey As Short
        ' Each array shares one handler; the handler locates the axis by searching its array for
        ' the sender, as pFFButton_Click does.
        For Tkey = 0 To pFFButton.Length - 1
            AddHandler pFFButton(Tkey).Click, AddressOf pFFButton_Click
        Next Tkey

        For Tkey = 0 To pRRButton.Length - 1
            AddHandler pRRButton(Tkey).Click, AddressOf pRRButton_Click
        Next Tkey

        For Tkey = 0 To mFFButton.Length - 1
            ' These buttons get separate press and release handlers instead of Click, so an action
            ' can start on MouseDown and end on MouseUp.
            AddHandler mFFButton(Tkey).MouseDown, AddressOf mFFButton_MouseDown
        Next Tkey
        For Tkey = 0 To mFFButton.Length - 1
            AddHandler mFFButton(Tkey).MouseUp, AddressOf mFFButton_MouseUp
        Next Tkey

        For Tkey = 0 To mRRButton.Length - 1
            AddHandler mRRButton(Tkey).MouseDown, AddressOf mRRButton_MouseDown
        Next Tkey
        For Tkey = 0 To mRRButton.Length - 1
            AddHandler mRRButton(Tkey).MouseUp, AddressOf mRRButton_MouseUp
        Next Tkey

        For Tkey = 0 To CommandStep.Length - 1
            AddHandler CommandStep(Tkey).Click, AddressOf CommandStep_Click
        Next Tkey

        For Tkey = 0 To CommandVolt.Length - 1
            AddHandler CommandVolt(Tkey).Click, AddressOf CommandVolt_Click
        Next Tkey

        For Tkey = 0 To ResetButton.Length - 1
            AddHandler ResetButton(Tkey).Click, AddressOf ResetButton_Click
        Next Tkey

        For Tkey = 0 To ZeroButton.Length - 1
            AddHandler ZeroButton(Tkey).Click, AddressOf ZeroButton_Click
        Next Tkey

        For Tkey = 0 To StopButton.Length - 1
            AddHandler StopButton(Tkey).Click, AddressOf StopButton_Click
        Next Tkey

        For Tkey = 0 To ReturnOriginButton.Length - 1
            AddHandler ReturnOriginButton(Tkey).Click, AddressOf ReturnOriginButton_Click
        Next Tkey

        For Tkey = 0 To ComboSpeed.Length - 1
            AddHandler ComboSpeed(Tkey).Click, AddressOf ComboSpeed_Click
        Next Tkey

        ' Pulse, step and amplitude entries are checked in Validating handlers before focus leaves
        ' the box.
        For Tkey = 0 To TextPulse.Length - 1
            AddHandler TextPulse(Tkey).Validating, AddressOf TextPulse_Validating
        Next Tkey

        For Tkey = 0 To TextStep.Length - 1
            AddHandler TextStep(Tkey).Validating, AddressOf TextStep_Validating
        Next Tkey

        For Tkey = 0 To TextVolt.Length - 1
            AddHandler TextVolt(Tkey).Validating, AddressOf TextVolt_Validating
        Next Tkey
        For Tkey = 0 To Radio_StepDirM.Length - 1
            AddHandler Radio_StepDirM(Tkey).Click, AddressOf Radio_StepDirM_Click
        Next Tkey
        For Tkey = 0 To Radio_StepDirP.Length - 1
            AddHandler Radio_StepDirP(Tkey).Click, AddressOf Radio_StepDirP_Click
        Next Tkey

        '英語表記に対応　2012/02/14
        If Not Language Then
            ' When Language is False the designer captions are replaced with English resource
            ' strings and literals; when it is True they are left as designed.
            LabelErr.Text = My.Resources.str1024
            EndButton.Text = My.Resources.str118
            Mnu_Dsp.Text = My.Resources.str186
            Mnu_Dsp_All.Text = My.Resources.str187
            Mnu_Dsp_Ax1.Text = My.Resources.str188
            Mnu_Dsp_Ax2.Text = My.Resources.str189
            Mnu_Dsp_Ax3.Text = My.Resources.str190
            _Frame2_0.Text = My.Resources.str192
            _Frame2_1.Text = My.Resources.str192
            _Frame2_2.Text = My.Resources.str192
            _Frame3_0.Text = My.Resources.str193
            _Frame3_1.Text = My.Resources.str193
            _Frame3_2.Text = My.Resources.str193
            _Frame4_0.Text = My.Resources.str199
            _Frame4_1.Text = My.Resources.str199
            _Frame4_2.Text = My.Resources.str199
            _Frame5_0.Text = My.Resources.str196
            _Frame5_1.Text = My.Resources.str196
            _Frame5_2.Text = My.Resources.str196
            _Frame6_0.Text = My.Resources.str197
            _Frame6_1.Text = My.Resources.str197
            _Frame6_2.Text = My.Resources.str197
            _Frame7_0.Text = My.Resources.str198
            _Frame7_1.Text = My.Resources.str198
            _Frame7_2.Text = My.Resources.str198
            _FrameStep_0.Text = "Step number"
            _FrameStep_1.Text = "Step number"
            _FrameStep_2.Text = "Step number"
            _FrameVolt_0.Text = "Amplitude"
            _FrameVolt_1.Text = "Amplitude"
            _FrameVolt_2.Text = "Amplitude"
        End If


        Dim i As Short
        ' Fires the first axis menu item's handler now, before the controller data below has been
        ' read.
        Mnu_Dsp_Ax1.PerformClick()

        Dsp_Err = False
        ' Set for the duration of setup and cleared once every axis has been configured.
        Load_Flg = True

        ' The window height is fixed here, overriding the designer size.
        Me.Height = 235

        '自分の制御番号、通信インターフェイス、通信番号、軸数設定
        CtlNum = DeviceList.Dev_Env(ListNum)
        ' The slot in ListNum selects the controller number, interface and port, and all later
        ' EnvController lookups use that controller number.
        CommIF = DeviceList.Dev_IF(ListNum)
        CommNo = DeviceList.Dev_No(ListNum)
        AxisCnt = EnvController.AxisNum(CtlNum)           'フォームの座標の割り当てために軸数を最初セットしておく

        '---メニューの表記を呼び出し
        For i = 0 To AxisCnt - 1
            ' Only three menu items exist, so only axes 0 to 2 get a name.
            Select Case i
                Case 0
                    Mnu_Dsp_Ax1.Text = EnvController.AxisName(CtlNum, i + 1)
                Case 1
                    Mnu_Dsp_Ax2.Text = EnvController.AxisName(CtlNum, i + 1)
                Case 2
                    Mnu_Dsp_Ax3.Text = EnvController.AxisName(CtlNum, i + 1)
            End Select
        Next i

        ' One I/O object is shared by every axis instance, so all axis commands go through the
        ' same connection.
        CommObj = Get_IOobj(CommIF, CommNo)
        CommObj.IO_Read_Stop = False

        ' All three instances are created even when fewer axes exist, but only the first AxisCnt
        ' are initialised below.
        For i = 0 To 2

            AxisControll(i) = New AxisCtlECCClass

        Next i

        For i = 0 To AxisCnt - 1

            AxisControll(i).Class_Initialize_Renamed()
            AxisControll(i).TextCurrentPosIndex = i
            AxisControll(i).AxisNo = i
            AxisControll(i).IOobj = CommObj
            AxisControll(i).FormObj = Me
            ' Assigned again on each pass with the same form, so the result is the same however
            ' many axes there are.
            SGobj(CtlNum).FormObj = Me
            AxisControll(i).DevListNo = ListNum

        Next i

        Timer2.Enabled = False
        For i = 0 To AxisCnt - 1
            ' An axis that is not connected keeps its frame disabled and gets no further hardware
            ' setup.
            If EnvController.Connect(CtlNum, i + 1) Then    '固定
                ' If one axis fails, all three frames are disabled and Dsp_Err is set, so closing
                ' will not save pulses; Load leaves before the step that enables Timer1.
                If AxisControll(i).ControlOutput(1) Then
                    FrameAxis(i).Enabled = True
                Else
                    If Language Then
                        MsgBox("軸制御有効化エラー", MsgBoxStyle.Critical, "エラー")
                    Else
                        MsgBox("Axis enabled error.", MsgBoxStyle.Critical, "Error")
                    End If
                    FrameAxis(0).Enabled = False
                    FrameAxis(1).Enabled = False
                    FrameAxis(2).Enabled = False
                    Dsp_Err = True
                    Exit Sub
                End If
            Else
                FrameAxis(i).Enabled = False
            End If
        Next i

        'デフォルトパルス量、ステップ量、振幅をリストボックスに表示
        For i = 0 To AxisCnt - 1
            ' The step value always starts at 10, while pulse and amplitude come from the stored
            ' configuration.
            MoveDataT(i) = EnvController.DefaultPulse(CtlNum, i + 1)
            StepVal(i) = 10
            AxisVolt(i) = EnvController.ECC_AxisVolt(CtlNum, i + 1)

            TextAxisName(i).Text = EnvController.AxisName(CtlNum, i + 1)
            ' With Option Strict Off the numbers are converted to text implicitly.
            TextPulse(i).Text = MoveDataT(i)
            TextStep(i).Text = StepVal(i)
            LabelUnit(i).Text = EnvController.unit(CtlNum, i + 1)

            'F現在位置取得
            TextCurrentPos(i).Text = AxisControll(i).GetPosition

            'F速度取得
            TextSpeed(i).Text = EnvController.ECC_AxisHz(CtlNum, i + 1)

            ' コンボボックス初期化
            ComboSpeed(i).Items.Clear()
            ' Four preset speeds are listed, and selecting index 3 picks the fourth, which
            ' Set_Speed4(3, i) then writes to the axis.
            ComboSpeed(i).Items.Add(CType(EnvController.Speed1(CtlNum, i + 1), String))
            ComboSpeed(i).Items.Add(CType(EnvController.Speed2(CtlNum, i + 1), String))
            ComboSpeed(i).Items.Add(CType(EnvController.Speed3(CtlNum, i + 1), String))
            ComboSpeed(i).Items.Add(CType(EnvController.Speed4(CtlNum, i + 1), String))
            If FrameAxis(i).Enabled = True Then
                ComboSpeed(i).SelectedIndex = 3
                ' If this check fails, Load stops with no message and without setting Dsp_Err.
                If Check_2Acc() = False Then
                    Exit Sub
                End If

                If Set_Speed4(3, i) = False Then
                    Dsp_Err = True
                    If Language Then
                        MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    ' Acc_Flg is cleared on both the failure and success paths after each step
                    ' guarded by Check_2Acc.
                    Acc_Flg = False
                    LabelErr.Visible = True
                    Dim k As Short
                    For k = 0 To AxisCnt - 1
                        FrameAxis(k).Enabled = False
                    Next k
                    ' The display menu is disabled as well, so the view cannot be changed after a
                    ' setup error.
                    Mnu_Dsp.Enabled = False
                    Exit Sub
                End If
                Acc_Flg = False
            End If

            'F電圧設定
            TextVolt(i).Text = AxisVolt(i)
            ' Amplitude is sent only to axes whose frames are still enabled; a disabled axis only
            ' has its text box filled.
            If FrameAxis(i).Enabled = True Then

                If Check_2Acc() = False Then
                    Exit Sub
                End If

                If AxisControll(i).SetAmplitude(AxisVolt(i)) = False Then
                    Dsp_Err = True
                    If Language Then
                        MsgBox("電圧設定エラー", MsgBoxStyle.Critical, "エラー")
                    Else
                        MsgBox("Set amplitude error.", MsgBoxStyle.Critical, "Error")
                    End If
                    Acc_Flg = False
                    LabelErr.Visible = True
                    Dim k As Short
                    For k = 0 To AxisCnt - 1
                        FrameAxis(k).Enabled = False
                    Next k
                    Mnu_Dsp.Enabled = False
                    Exit Sub
                End If

                Acc_Flg = False

            End If
        Next i
        Acc_Flg = False

        Load_Flg = False
        ' Resets the selected axis to the first one and starts the periodic timer only after a
        ' full successful setup.
        AxesNo = 0
        Timer1.Enabled = True
    End Sub
#End Region '　イベント
#Region "コマンドキー"
    Private Sub pFFButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim pluse_now As Integer
        Dim pluse_aft As Integer
        Dim Hz As Integer


        ' インデックスを取得する
        For Index = 0 To pFFButton.Length - 1
            If pFFButton(Index).Equals(sender) Then
                AxesNo = Index
                Exit For
            End If
        Next Index

        If Check_2Acc() = False Then

            Exit Sub

        End If

        Timer1.Enabled = False 'このタイマーはタイマー割り込みを実行しているため割り込みを不可にしないと動作中に参照される


        'F設定した速度を取得

        If AxisControll(AxesNo).GetFrequency(Hz) = False Then
            ' The value GetFrequency leaves in Hz is reused after the move to restore the axis
            ' speed.
            If Language Then
                MsgBox("速度取得エラー", MsgBoxStyle.Critical, "エラー")
            Else
                MsgBox("Get speed error.", MsgBoxStyle.Critical, "Error")
            End If
            ' Each early return clears Acc_Flg and turns Timer1 back on, so a failed click does
            ' not leave periodic updates stopped.
            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If
        'F速度を元に戻す
        If AxisControll(AxesNo).SetSpeed(EnvController.ECC_AxisHz(CtlNum, AxesNo + 1), 0, 0, 500, 5000, _
            200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            ' Reached when setting the axis to its configured frequency for the move fails; no
            ' move is made.
            If Language Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Acc_Flg = False
            Timer1.Enabled = True
            Exit Sub
        End If


        ' Disables the whole form during the move, leaving only this axis's Stop button enabled
        ' and focused.
        DisableControl(Me)
        StopButton(AxesNo).Enabled = True
        StopButton(AxesNo).Focus()

        'F現在値
        pluse_now = CInt(AxisControll(AxesNo).GetPosition)
        '移動値
        pluse_aft = CInt(pluse_now + (MoveDataT(AxesNo)))
        ' The target is the current position plus the stored pulse amount; for example, position
        ' 1000 with MoveDataT 250 gives 1250.
        WR_Move_Stp = False
        '可変速モードに移動
        AxisControll(AxesNo).Move(pluse_aft, 0, 0, 0, True)


        'F速度の設定の試行
        If AxisControll(AxesNo).SetSpeed(Hz, 0, 0, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
            ' If restoring the earlier frequency fails, only a message is shown; the controls and
            ' timer are still re-enabled below.
            If Language Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        ' Re-enables the form after the move command and speed restore, then clears Acc_Flg and
        ' restarts Timer1.
        EnableControl(Me)
        Acc_Flg = False
        Timer1.Enabled = True

    End Sub
#End Region   'コマンドキー+

End Class
