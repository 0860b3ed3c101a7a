' Drives up to two axes of a relative-move controller from one window. Each axis has a panel of
' controls; load gathers the designer instances into index-matched arrays, so one handler per kind
' of control serves both panels by finding the sender's slot. Load reads the device entry for
' ListNum, gets the port object and builds one AxisCtlRMCClass per slot. Once the first axis
' reports ready, load fills each configured panel with name, default pulse, position, unit and
' speed choices. Every motion handler takes the shared busy flag through Check_2Acc, runs its
' command, then clears the flag, and closing writes the pulse boxes back to the environment
' settings.
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

Public Class AxisCtlRMCForm
	Inherits System.Windows.Forms.Form
	'=========================================================================
	'   機能　：相対移動形ｺﾝﾄﾛｰﾗ用ｺﾝﾄﾛｰﾗ制御フォーム
	'   戻り値：なし
	'=========================================================================
	
	'バージョン更新履歴
	'Ver.1.00  2001/11/30 第１版発行
	'Ver.1.01  2002/09/09 ・指定量ジョグ/JOGドライブ 同時ction againsts
	'Ver.1.02  2004/06/15 ｽﾃｯﾌﾟ数対応
	
	'----------------------
	'定数の定義
	'----------------------
	
	'相対移動最大台数は最大2台
	Private Const RMC_AXIS_MAX As Short = 1
	'----------------------
	'変数の定義
	'----------------------
	Private AxisControll(RMC_AXIS_MAX) As AxisCtlRMCClass
	''' <summary>
	''' Backing field for ListNum, the device list entry this form serves.
	''' </summary>
	Private d_ListNum As Short
	
	''' <summary>
	''' Controller number from the device entry; it is the first index into every EnvController
	''' table read or written here.
	''' </summary>
	Private CtlNum As Short
	''' <summary>
	''' Port kind and number, passed to Get_IOobj to obtain the port object.
	''' </summary>
	Private CommIF As Short
	Private CommNo As Short
	Private AxisCnt As Short
	''' <summary>
	''' Port object from Get_IOobj, handed to every axis object. It is held as Object, so its
	''' members are bound at run time.
	''' </summary>
	Private CommObj As Object
	Private Mark_Type As Short
	
	
	
	''' <summary>
	''' Distance for the pFF/pRR buttons, per axis. Load sets it from the pulse box, each successful
	''' validation updates it, and the reverse button negates it.
	''' </summary>
	Private MovePulse(RMC_AXIS_MAX) As Double
	''' <summary>
	''' Jog direction per axis, True for the positive option. Load sets every configured axis to
	''' True.
	''' </summary>
	Private JogDir(RMC_AXIS_MAX) As Boolean
	''' <summary>
	''' True while load sets up the combos, so the SelectedIndex change made by load does not send a
	''' second speed command through the combo handler.
	''' </summary>
	Private Load_Flg As Boolean
	''' <summary>
	''' Busy flag shared by all motion handlers. Check_2Acc refuses while it is set and sets it
	''' otherwise. Each handler clears it on every exit after a successful check, and Stop clears it
	''' unconditionally.
	''' </summary>
	Private Acc_Flg As Boolean ''//2002.09.09 同時 Action 対策
	Private StepVal As Integer
	''' <summary>
	''' Distance used by the hold-to-move buttons; load sets it to UM_MAX_RMC for every configured
	''' axis.
	''' </summary>
	Private mFRValue(RMC_AXIS_MAX) As Double
	Private DspTop As Short
	Private DspLeft As Short
	''' <summary>
	''' Set when load stops early; the axis frames are then disabled and closing skips the
	''' write-back.
	''' </summary>
	Private Dsp_Err As Boolean
	
	
	''' <summary>
	''' Bound for the pulse box, inclusive in both signs, and also the hold-to-move distance.
	''' </summary>
	Private Const UM_MAX_RMC As Double = 999999#
	
	
	''' <summary>
	''' Control arrays filled in load from the designer controls named _0 and _1; slot i of every
	''' array belongs to axis panel i.
	''' </summary>
	Private LabelUnit() As Label
	Private TextAxisName() As TextBox
	''' <summary>
	''' Public so code outside the form can reach the position boxes; each axis object is given its
	''' slot through TextCurrentPosIndex.
	''' </summary>
	Public TextCurrentPos() As TextBox
	Private TextSpeed() As TextBox
	Private TextPulse() As TextBox
	Private pFFButton() As Button
	Private pRRButton() As Button
	Private mFFButton() As Button
	Private mRRButton() As Button
	Private ResetButton() As Button
	Private ZeroButton() As Button
	Private StopButton() As Button
	Private ReturnOriginButton() As Button
	Private JogButton() As Button
	Private ComboSpeed() As ComboBox
	
	Private JOGpOption() As RadioButton
	Private JOGnOption() As RadioButton
	Private FrameAxis() As GroupBox
	
	''' <summary>
	''' Index of this form's entry in DeviceList and SGForm; load reads the device entry with it, so
	''' it must be set before the form loads.
	''' </summary>
	Public Property ListNum() As Short
		Get
			Return d_ListNum
		End Get
		Set(ByVal Value As Short)
			' Values outside 1 to 32 are dropped without notice and the previous value stays,
			' which is 0 if it was never set.
			If Value >= 1 And Value <= 32 Then d_ListNum = Value
		End Set
	End Property
	
	'---------------------------------------------------------------------
	'機能：閉じるときの処理
	'返り：なし
	'---------------------------------------------------------------------
	Private Sub AxisCtlRMCForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' With Dsp_Err set, load stopped before all the boxes were filled from DefaultPulse. The
		' rest still hold the designer text, so none are written back.
		If Dsp_Err Then GoTo Check_Exit
		Dim i As Short
		' Only the first AxisCnt boxes were filled by load, so only those are written back to
		' DefaultPulse for axis numbers 1 upward.
		For i = 0 To AxisCnt - 1
			EnvController.DefaultPulse(CtlNum, (i + 1)) = CDbl(TextPulse(i).Text)
		Next 
		
Check_Exit: 
		'フォ－ムＩＤ=ＩＤＬE_MODEをアンロードする
		SGForm(ListNum) = False
		' Closing is never refused here.
		e.Cancel = False
		
	End Sub
	
	'-------------------------------------------------------------------------------
	' フォームロード
	'-------------------------------------------------------------------------------
	Private Sub AxisCtlRMCForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		' Each array gets two slots, 0 and 1, matching RMC_AXIS_MAX; the wiring loops below use
		' Length, so they cover both panels.
		ReDim LabelUnit(1)
		ReDim TextAxisName(1)
		ReDim TextCurrentPos(1)
		ReDim TextSpeed(1)
		ReDim TextPulse(1)
		ReDim pFFButton(1)
		ReDim pRRButton(1)
		ReDim mFFButton(1)
		ReDim mRRButton(1)
		ReDim ResetButton(1)
		ReDim ZeroButton(1)
		ReDim StopButton(1)
		ReDim ReturnOriginButton(1)
		ReDim JogButton(1)
		ReDim ComboSpeed(1)
		ReDim JOGpOption(1)
		ReDim JOGnOption(1)
		ReDim FrameAxis(1)
		
		LabelUnit(0) = _LabelUnit_0
		LabelUnit(1) = _LabelUnit_1
		
		TextAxisName(0) = _TextAxisName_0
		TextAxisName(1) = _TextAxisName_1
		
		TextCurrentPos(0) = _TextCurrentPos_0
		TextCurrentPos(1) = _TextCurrentPos_1
		
		TextSpeed(0) = _TextSpeed_0
		TextSpeed(1) = _TextSpeed_1
		
		TextPulse(0) = _TextPulse_0
		TextPulse(1) = _TextPulse_1
		
		pFFButton(0) = _pFFButton_0
		pFFButton(1) = _pFFButton_1
		
		pRRButton(0) = _pRRButton_0
		pRRButton(1) = _pRRButton_1
		
		mFFButton(0) = _mFFButton_0
		mFFButton(1) = _mFFButton_1
		
		mRRButton(0) = _mRRButton_0
		mRRButton(1) = _mRRButton_1
		
		ResetButton(0) = _ResetButton_0
		ResetButton(1) = _ResetButton_1
		
		ZeroButton(0) = _ZeroButton_0
		ZeroButton(1) = _ZeroButton_1
		
		StopButton(0) = _StopButton_0
		StopButton(1) = _StopButton_1
		
		ReturnOriginButton(0) = _ReturnOriginButton_0
		ReturnOriginButton(1) = _ReturnOriginButton_1
		
		JogButton(0) = _JOGButton_0
		JogButton(1) = _JOGButton_1
		
		ComboSpeed(0) = _ComboSpeed_0
		ComboSpeed(1) = _ComboSpeed_1
		
		JOGpOption(0) = _JOGpOption_0
		JOGpOption(1) = _JOGpOption_1
		
		JOGnOption(0) = _JOGnOption_0
		JOGnOption(1) = _JOGnOption_1
		
		FrameAxis(0) = _FrameAxis_0
		FrameAxis(1) = _FrameAxis_1
		
		Dim CNT As Short
		Dim i As Short
		Dim j As Short
		' Each handler wired here is shared by both panels. It finds its slot by comparing sender
		' with the array entries, and falls back to slot 0 if none matches, because its index
		' variable starts at zero.
		For CNT = 0 To pFFButton.Length - 1
			AddHandler pFFButton(CNT).Click, AddressOf pFFButton_Click
		Next 
		
		For CNT = 0 To pRRButton.Length - 1
			AddHandler pRRButton(CNT).Click, AddressOf pRRButton_Click
		Next 
		
		For CNT = 0 To mFFButton.Length - 1
			AddHandler mFFButton(CNT).MouseDown, AddressOf mFFButton_MouseDown
		Next 
		
		For CNT = 0 To mFFButton.Length - 1
			AddHandler mFFButton(CNT).MouseUp, AddressOf mFFButton_MouseUp
		Next 
		
		For CNT = 0 To mRRButton.Length - 1
			AddHandler mRRButton(CNT).MouseDown, AddressOf mRRButton_MouseDown
		Next 
		
		For CNT = 0 To mRRButton.Length - 1
			AddHandler mRRButton(CNT).MouseUp, AddressOf mRRButton_MouseUp
		Next 
		
		For CNT = 0 To ResetButton.Length - 1
			AddHandler ResetButton(CNT).Click, AddressOf ResetButton_Click
		Next 
		
		For CNT = 0 To ZeroButton.Length - 1
			AddHandler ZeroButton(CNT).Click, AddressOf ZeroButton_Click
		Next 
		
		For CNT = 0 To StopButton.Length - 1
			AddHandler StopButton(CNT).Click, AddressOf StopButton_Click
		Next 
		
		For CNT = 0 To ReturnOriginButton.Length - 1
			AddHandler ReturnOriginButton(CNT).Click, AddressOf ReturnOriginButton_Click
		Next 
		
		For CNT = 0 To JogButton.Length - 1
			AddHandler JogButton(CNT).Click, AddressOf JOGButton_Click
		Next 
		
		For CNT = 0 To ComboSpeed.Length - 1
			AddHandler ComboSpeed(CNT).SelectedIndexChanged, AddressOf ComboSpeed_SelectedIndexChanged
		Next 
		
		For CNT = 0 To TextPulse.Length - 1
			AddHandler TextPulse(CNT).Validating, AddressOf TextPulse_Validating
		Next 
		
		For CNT = 0 To JOGpOption.Length - 1
			AddHandler JOGpOption(CNT).Click, AddressOf JOGpOption_Click
		Next 
		
		For CNT = 0 To JOGnOption.Length - 1
			AddHandler JOGnOption(CNT).Click, AddressOf JOGnOption_Click
		Next 
		
		'エラー発生フラグのクリア
		Dsp_Err = False
		
		' Set before any combo is touched; it is cleared only after every configured axis has
		' finished loading.
		Load_Flg = True
		
		' The device entry gives controller, port kind, port number and mark type; AxisCnt then
		' says how many of the two panels are filled.
		CtlNum = DeviceList.Dev_Env(ListNum)
		CommIF = DeviceList.Dev_IF(ListNum)
		CommNo = DeviceList.Dev_No(ListNum)
		Mark_Type = DeviceList.Dev_Mark(ListNum)
		AxisCnt = EnvController.AxisNum(CtlNum)
		
		'ポートを開く
		CommObj = Get_IOobj(CommIF, CommNo)
		'Readを一旦停止
		CommObj.IO_Read_Stop = False
		
		'英語対応
		If Language = False Then
			' Language False selects resource strings; with Language True the designer captions
			' stay and the message boxes use the literals written in code.
			LabelErr.Text = My.Resources.str1024 '"エラー発生のため操作できません。処理を終了してください。"
			EndButton.Text = My.Resources.str118 '"終了"
			
			' Both unit labels are set here even for an unused axis, because the speed frame
			' captions below append the unit text.
			For i = 0 To 1
				LabelUnit(i).Text = EnvController.unit(CtlNum, (i + 1))
			Next 
			'ポジション
			_Frame2_0.Text = My.Resources.str192 '軸名
			_Frame2_1.Text = My.Resources.str192
			_Frame3_0.Text = My.Resources.str193 '現在位置
			_Frame3_1.Text = My.Resources.str193
			
			'速度
			_Frame4_0.Text = My.Resources.str199 & "(" & LabelUnit(0).Text & ")"
			_Frame4_1.Text = My.Resources.str199 & "(" & LabelUnit(1).Text & ")"
			_Frame5_0.Text = My.Resources.str196
			_Frame5_1.Text = My.Resources.str196
			_Frame6_0.Text = My.Resources.str197 'ﾏﾆｭｱﾙ移動
			_Frame6_1.Text = My.Resources.str197
			_Frame7_0.Text = My.Resources.str198 '指定量移動
			_Frame7_1.Text = My.Resources.str198
			
		End If
		
		'クラス配列の生成
		For i = 0 To RMC_AXIS_MAX
			' Both slots get an object, but only the first AxisCnt are initialised and given the
			' port, form and device list number below.
			AxisControll(i) = New AxisCtlRMCClass
		Next 
		
		'１軸目初期化（モーター名，モーター位置，モーター速度）****************
		For i = 0 To AxisCnt - 1
			
			'軸オブジェクト初期化
			AxisControll(i).Class_Initialize_Renamed()
			
			'TextCurrentPosインデックス設定
			AxisControll(i).TextCurrentPosIndex = i
			
			'軸番号格納
			AxisControll(i).AxisNo = i + 1
			
			'ポートオブジェクト格納
			AxisControll(i).IOobj = CommObj
			
			'フォームオブジェクト格納
			AxisControll(i).FormObj = Me
			
			'デバイスリスト番号格納
			AxisControll(i).DevListNo = ListNum
			
		Next 
		
		'コントローラレディの確認
		If AxisControll(0).Check_Ready = False Then
			' Readiness is asked of the first axis only. On failure both frames are disabled,
			' Dsp_Err stops the save on close, and the early exit skips clearing Load_Flg and the
			' Show call.
			If Language Then
				MsgBox("ｺﾝﾄﾛｰﾗは動作中のため操作できません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1017, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"コントローラは動作中のため操作できません。"
			End If
			Dsp_Err = True
			Acc_Flg = False
			LabelErr.Visible = True
			For j = 0 To 1
				FrameAxis(j).Enabled = False
			Next 
			Exit Sub
		End If
		
		'2軸目読み込み(モーター名，モーター位置，モーター速度)********************************
		For i = 0 To AxisCnt - 1
			
			'TextAxisName格納！
			TextAxisName(i).Text = EnvController.AxisName(CtlNum, (i + 1))
			
			'デフォルトパルス格納！
			TextPulse(i).Text = EnvController.DefaultPulse(CtlNum, (i + 1))
			
			'TextCurrentPos格納！
			TextCurrentPos(i).Text = AxisControll(i).GetPosition()
			
			'LabelUnit格納！
			LabelUnit(i).Text = EnvController.unit(CtlNum, (i + 1))
			
			'JOGの方向肯定で初期化
			JogDir(i) = True
			'現在性移動用速度 === 移動速度候補 の4つの速度をコンボに設定
			ComboSpeed(i).Items.Clear()
			' The four speed candidates are added in order, so combo item n matches the CNo that
			' Set_Speed4 maps to Speed(n+1); for example, item 2 is Speed3.
			ComboSpeed(i).Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
			ComboSpeed(i).Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
			ComboSpeed(i).Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
			ComboSpeed(i).Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
			' Index 3 selects Speed4. With Load_Flg set the change event sends nothing, and
			' Set_Speed4(3, i) below sends the matching command.
			ComboSpeed(i).SelectedIndex = 3
			' The speed box shows MaxSpeed, not the combo choice.
			TextSpeed(i).Text = CStr(EnvController.MaxSpeed(CtlNum, (i + 1))) 'Text_Speed_Change は使用せず,2001.10.26
			'''  デフォルトで最大スピードをセットしておくよう
			
			'2002.09.09 同時 Action 対策
			If Check_2Acc() = False Then GoTo LoadEnd
			' Leaving through LoadEnd skips clearing Load_Flg and the Show call, so combo changes
			' are ignored for the life of the form. A speed failure sets Dsp_Err, so closing does
			' not save pulse boxes that were never filled.
			If Set_Speed4(3, i) = False Then
				Dsp_Err = True
				If Language Then
					MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
				End If
				Acc_Flg = False
				LabelErr.Visible = True
				For j = 0 To 1
					FrameAxis(j).Enabled = False
				Next 
				GoTo LoadEnd
			End If
			'2002.09.09 同時 Action 対策
			Acc_Flg = False
			'相対移動パルスの初期値：
			MovePulse(i) = CDbl(TextPulse(i).Text)
			'スピードから計算される，μm最大値の初期設定
			mFRValue(i) = UM_MAX_RMC
		Next 
		
		' From here on, combo changes send speed commands.
		Load_Flg = False
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
		'表示
		Me.Show()
		
LoadEnd: 
	End Sub
	
	'-------------------------------------------------------------------------------
	' 正転側相対移動ボタン
	'-------------------------------------------------------------------------------
	Private Sub pFFButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim i As Integer
		
		For i = 0 To pFFButton.Length - 1
			If pFFButton(i).Equals(sender) Then
				Index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		' Disables every control on both panels except this axis's Stop button, which gets focus;
		' every exit after this point enables them again.
		Call SetmFREnabled(False, Index)
		
		' The relative move runs at MaxSpeed. Afterwards the combo speed is restored whether the
		' move succeeded or not.
		If AxisControll(Index).SetSpeed(EnvController.MaxSpeed(CtlNum, (Index + 1)), 8) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
			Acc_Flg = False
			Call SetmFREnabled(True)
			'処理を抜ける
			Exit Sub
		End If
		
		' A move error is only reported; the handler goes on, so the speed restore, the wait and
		' the re-enabling still run.
		If AxisControll(Index).Move(MovePulse(Index), 0) = False Then
			If Language Then
				MsgBox("相対移動エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"相対移動エラー"
			End If
		End If
		If Set_Speed4(ComboSpeed(Index).SelectedIndex, Index) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
		End If
		'''2001.11.05 RM102チェックするよう
		System.Threading.Thread.Sleep(50)
		' The wait comes after a 50 ms pause and before the busy flag is cleared and the controls
		' come back.
		AxisControll(Index).Wait_Ready_RM102()
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
		Call SetmFREnabled(True)
		
	End Sub
	'-------------------------------------------------------------------------------
	' 逆転側相対移動ボタン
	'-------------------------------------------------------------------------------
	Private Sub pRRButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim i As Integer
		
		For i = 0 To pRRButton.Length - 1
			If pRRButton(i).Equals(sender) Then
				Index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		Call SetmFREnabled(False, Index)
		
		If AxisControll(Index).SetSpeed(EnvController.MaxSpeed(CtlNum, (Index + 1)), 8) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
			Acc_Flg = False
			Call SetmFREnabled(True)
			'処理を抜ける
			Exit Sub
		End If
		
		' Same sequence as the forward button with the distance negated: a pulse box of 500 moves
		' by -500.
		If AxisControll(Index).Move(MovePulse(Index) * -1, 0) = False Then
			If Language Then
				MsgBox("相対移動エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"相対移動エラー"
			End If
		End If
		If Set_Speed4(ComboSpeed(Index).SelectedIndex, Index) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
		End If
		'''2001.11.05 RM102チェックするよう
		System.Threading.Thread.Sleep(50)
		AxisControll(Index).Wait_Ready_RM102()
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
		Call SetmFREnabled(True)
		
	End Sub
	'-------------------------------------------------------------------------------
	' 正転側ﾏﾆｭｱﾙ移動ボタン
	'-------------------------------------------------------------------------------
	Private Sub mFFButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim index As Short
		Dim i As Integer
		
		Dim Move_Speed As Double
		
		For i = 0 To mFFButton.Length - 1
			If mFFButton(i).Equals(eventSender) Then
				index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		' The press starts a move of mFRValue, which is 999999 after load, at whatever speed was
		' last set. It neither switches to MaxSpeed nor disables any controls.
		Move_Speed = mFRValue(index)
		' Cleared before the move; releasing the button or pressing Stop sets it True again.
		AxisControll(index).Move_Stop_Flg = False
		If AxisControll(index).Move(Move_Speed, 0) = False Then
			If Language Then
				MsgBox("相対移動エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"相対移動エラー"
			End If
		End If
		'''2001.11.05 RM102チェックするよう
		System.Threading.Thread.Sleep(50)
		AxisControll(index).Wait_Ready_RM102()
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
	End Sub
	
	Private Sub mFFButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim i As Integer
		Dim Index As Short
		
		For i = 0 To mFFButton.Length - 1
			If mFFButton(i).Equals(eventSender) Then
				Index = i
				Exit For
			End If
		Next 
		
		' The release only sets the stop flag. It does not go through Check_2Acc, so it is never
		' refused while the press handler holds the busy flag.
		AxisControll(Index).Move_Stop_Flg = True
		
	End Sub
	'-------------------------------------------------------------------------------
	' 逆転側ﾏﾆｭｱﾙ移動ボタン
	'-------------------------------------------------------------------------------
	Private Sub mRRButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim index As Short
		Dim i As Integer
		
		Dim Move_Speed As Double
		
		For i = 0 To mRRButton.Length - 1
			If mRRButton(i).Equals(eventSender) Then
				index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		Move_Speed = mFRValue(index)
		AxisControll(index).Move_Stop_Flg = False
		' Mirror of the forward press: the same distance with the sign flipped, -999999 after
		' load.
		If AxisControll(index).Move(-1 * Move_Speed, 0) = False Then
			If Language Then
				MsgBox("相対移動エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"相対移動エラー"
			End If
		End If
		'''2001.11.05 RM102チェックするよう
		System.Threading.Thread.Sleep(50)
		AxisControll(index).Wait_Ready_RM102()
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
	End Sub
	
	Private Sub mRRButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim i As Integer
		Dim Index As Short
		
		For i = 0 To mRRButton.Length - 1
			If mRRButton(i).Equals(eventSender) Then
				Index = i
				Exit For
			End If
		Next 
		
		AxisControll(Index).Move_Stop_Flg = True
		
	End Sub
	'-------------------------------------------------------------------------------
	' 論理原点ボタン
	'-------------------------------------------------------------------------------
	Private Sub ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim i As Integer
		
		For i = 0 To ResetButton.Length - 1
			If ResetButton(i).Equals(sender) Then
				Index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		' The logical origin reset takes the busy flag but changes neither the speed nor which
		' controls are enabled.
		If AxisControll(Index).ResetPosition() = False Then
			If Language Then
				MsgBox("論理原点設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1021, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"論理原点設定エラー"
			End If
		End If
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
	End Sub
	'-------------------------------------------------------------------------------
	' 0移動
	'-------------------------------------------------------------------------------
	Private Sub ZeroButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim i As Integer
		
		For i = 0 To ZeroButton.Length - 1
			If ZeroButton(i).Equals(sender) Then
				Index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		Call SetmFREnabled(False, Index)
		
		If AxisControll(Index).SetSpeed(EnvController.MaxSpeed(CtlNum, (Index + 1)), 8) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
			Acc_Flg = False
			Call SetmFREnabled(True)
			'処理を抜ける
			Exit Sub
		End If
		' Passes the axis object's CurrentPosition to ReturnLogicalOrigin at MaxSpeed, then
		' restores the combo speed as the relative buttons do.
		If AxisControll(Index).ReturnLogicalOrigin(AxisControll(Index).CurrentPosition, 0) = False Then
			If Language Then
				MsgBox("相対移動エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"相対移動エラー"
			End If
		End If
		If Set_Speed4(ComboSpeed(Index).SelectedIndex, Index) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
		End If
		'''2001.11.05 RM102チェックするよう
		System.Threading.Thread.Sleep(50)
		AxisControll(Index).Wait_Ready_RM102()
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
		Call SetmFREnabled(True)
		
	End Sub
	'-------------------------------------------------------------------------------
	' 減速停止
	'-------------------------------------------------------------------------------
	Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim i As Integer
		Dim Index As Short
		
		For i = 0 To StopButton.Length - 1
			If StopButton(i).Equals(sender) Then
				Index = i
				Exit For
			End If
		Next 
		
		' Stop never calls Check_2Acc, so it works while another action holds the busy flag; it
		' then clears that flag, which lets the next action start.
		AxisControll(Index).Move_Stop_Flg = True
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
	End Sub
	'-------------------------------------------------------------------------------
	' 機械原点復帰
	'-------------------------------------------------------------------------------
	Private Sub ReturnOriginButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim i As Integer
		
		For i = 0 To ReturnOriginButton.Length - 1
			If ReturnOriginButton(i).Equals(sender) Then
				Index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		Call SetmFREnabled(False, Index)
		
		' The machine origin return keeps the current speed setting; it does not switch to
		' MaxSpeed or restore the combo speed afterwards.
		If AxisControll(Index).ReturnOrigin() = False Then
			If Language Then
				MsgBox("機械原点復帰エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1022, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"機械原点復帰エラー"
			End If
		End If
		'''2001.11.05 RM102チェックするよう
		System.Threading.Thread.Sleep(50)
		AxisControll(Index).Wait_Ready_RM102()
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
		Call SetmFREnabled(True)
		
	End Sub
	'-------------------------------------------------------------------------------
	' 速度を拡大率コンボの選択値に設定
	'-------------------------------------------------------------------------------
	Private Sub ComboSpeed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim index As Short
		Dim i As Integer
		
		For i = 0 To ComboSpeed.Length - 1
			If ComboSpeed(i).Equals(sender) Then
				index = i
				Exit For
			End If
		Next 
		
		' During load the selection is set by code, and load sends that speed itself.
		If Load_Flg = True Then Exit Sub
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		' After a failed speed command the combo still shows the new selection.
		If Set_Speed4(ComboSpeed(index).SelectedIndex, index) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
			
			Acc_Flg = False
			Exit Sub
		End If
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
	End Sub
	
	Private Sub JOGnOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim index As Short
		Dim i As Integer
		
		For i = 0 To JOGnOption.Length - 1
			If JOGnOption(i).Equals(sender) Then
				index = i
				Exit For
			End If
		Next 
		
		' Only records the direction; it takes effect at the next JOG button click on this axis.
		JogDir(index) = False
		
	End Sub
	
	Private Sub JOGpOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim index As Short
		Dim i As Integer
		
		For i = 0 To JOGpOption.Length - 1
			If JOGpOption(i).Equals(sender) Then
				index = i
				Exit For
			End If
		Next 
		
		JogDir(index) = True
		
	End Sub
	'-------------------------------------------------------------------------------
	' ジョグ駆動指令
	'-------------------------------------------------------------------------------
	Private Sub JOGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim index As Short
		Dim i As Integer
		
		For i = 0 To JogButton.Length - 1
			If JogButton(i).Equals(sender) Then
				index = i
				Exit For
			End If
		Next 
		
		'2002.09.09 同時 Action 対策
		If Check_2Acc() = False Then Exit Sub
		
		Call SetmFREnabled(False, index)
		
		' The jog is started at MaxSpeed, and the combo speed is sent as soon as JogDrive returns.
		If AxisControll(index).SetSpeed(EnvController.MaxSpeed(CtlNum, (index + 1)), 8) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
			Acc_Flg = False
			Call SetmFREnabled(True)
			'処理を抜ける
			Exit Sub
		End If
		
		' JogDrive receives True when the positive option was last clicked or after load, and
		' False after the negative option.
		If AxisControll(index).JogDrive(JogDir(index)) = False Then
			If Language Then
				MsgBox("JOGエラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1018, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"JOGエラー"
			End If
		End If
		If Set_Speed4(ComboSpeed(index).SelectedIndex, index) = False Then
			If Language Then
				MsgBox("速度設定エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1015, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title) '"速度設定エラー"
			End If
		End If
		'''2001.11.05 RM102チェックするよう
		System.Threading.Thread.Sleep(50)
		AxisControll(index).Wait_Ready_RM102()
		
		'2002.09.09 同時 Action 対策
		Acc_Flg = False
		
		Call SetmFREnabled(True)
		
	End Sub
	'-------------------------------------------------------------------------------
	' パルス数ﾃｷｽﾄ値検証
	'-------------------------------------------------------------------------------
	Private Sub TextPulse_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs)
		Dim index As Short
		Dim i As Integer
		
		For i = 0 To TextPulse.Length - 1
			If TextPulse(i).Equals(sender) Then
				index = i
				Exit For
			End If
		Next 
		
		Dim msg As String
		Dim UmMax As Double
		UmMax = UM_MAX_RMC
		' OrElse stops at the first True side, so CDbl only sees text that IsNumeric accepts.
		' The range is inclusive: 999999 and -999999 pass,
		' 1000000 fails.
		If IsNumeric(TextPulse(index).Text) = False OrElse System.Math.Abs(CDbl(TextPulse(index).Text)) > UmMax Then
			If Language Then
				msg = "入力エラー。" & (-1 * UmMax) & "～" & UmMax
			Else
				' The message shows the allowed range, for example -999999 -> 999999.
				msg = My.Resources.str1023 & " " & (-1 * UmMax) & " -> " & UmMax '"入力できる値はです。"
			End If
			MsgBox(msg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
			' Cancel を設定し、無効なデータがコントロール内
			' にとどまるようにします。
			e.Cancel = True
		Else
			e.Cancel = False
			'デフォルトパルス格納！
			MovePulse(index) = CDbl(TextPulse(index).Text)
		End If
		
	End Sub
	
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'サブ関数
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'-------------------------------------------------------------------------------
	' CNoが０の場合，Speed1,
	'       １ の場合，Speed2,
	'       ２ の場合，Speed3,
	'       ３ の場合，Speed4
	'を対象軸に設定
	'-------------------------------------------------------------------------------
	Private Function Set_Speed4(ByRef CNo As Short, ByRef index As Short) As Boolean
		
		' Maps 0 to 3 onto Speed1 to Speed4 for axis number index+1. Any other value, such as -1
		' from a combo with no selection, returns False without sending a command.
		If CNo = 0 Then
			If AxisControll(index).SetSpeed(EnvController.Speed1(CtlNum, (index + 1)), 8) = False Then
				Set_Speed4 = False
				Exit Function
			End If
		ElseIf CNo = 1 Then 
			If AxisControll(index).SetSpeed(EnvController.Speed2(CtlNum, (index + 1)), 8) = False Then
				Set_Speed4 = False
				Exit Function
			End If
			
		ElseIf CNo = 2 Then 
			If AxisControll(index).SetSpeed(EnvController.Speed3(CtlNum, (index + 1)), 8) = False Then
				Set_Speed4 = False
				Exit Function
			End If
			
		ElseIf CNo = 3 Then 
			If AxisControll(index).SetSpeed(EnvController.Speed4(CtlNum, (index + 1)), 8) = False Then
				Set_Speed4 = False
				Exit Function
			End If
			
		Else
			Set_Speed4 = False
			Exit Function
		End If
		
		Set_Speed4 = True
		
	End Function
	
	'--------------------------------------------------------------------------------
	'機能  ：コントローラの｢多重action 対処｣
	'返り値：true　，　false
	'機能説明：変数Acc_Flg が false ならtrue  to  return
	'--------------------------------------------------------------------------------
	Private Function Check_2Acc() As Boolean
		' A set flag means another action is still running, so the caller must give up. Otherwise
		' the flag is taken here, and the caller must clear it on every exit.
		If Acc_Flg Then
			Check_2Acc = False
			Exit Function
		End If
		
		Acc_Flg = True
		Check_2Acc = True
		
	End Function
	'-------------------------------------------------------------------------------
	' ｺﾝﾄﾛｰﾗ駆動中は他の動作を許可しない
	'-------------------------------------------------------------------------------
	Private Sub SetmFREnabled(ByRef Flg As Boolean, Optional ByVal Axis As Short = 0)
		Dim i As Short
		' Both panels are switched together, so while one axis runs, nothing on the other panel
		' can start either.
		For i = 0 To 1
			mFFButton(i).Enabled = Flg
			mRRButton(i).Enabled = Flg
			TextPulse(i).Enabled = Flg
			pFFButton(i).Enabled = Flg
			pRRButton(i).Enabled = Flg
			ResetButton(i).Enabled = Flg
			ZeroButton(i).Enabled = Flg
			StopButton(i).Enabled = Flg
			ReturnOriginButton(i).Enabled = Flg
			JogButton(i).Enabled = Flg
			ComboSpeed(i).Enabled = Flg
			JOGpOption(i).Enabled = Flg
			JOGnOption(i).Enabled = Flg
		Next 
		' Axis defaults to 0, so callers that pass True give only the flag. When disabling, the
		' named axis keeps its Stop button enabled and focused.
		If Flg = False Then
			StopButton(Axis).Enabled = True
			StopButton(Axis).Focus()
		End If
		
	End Sub
	
	Private Sub EndButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndButton.Click
		' Close raises FormClosing, which saves the pulse boxes unless Dsp_Err is set.
		Close()
	End Sub
End Class
