' Prepares and commits the device settings dialog. On load it picks a grid type from MarkType and
' builds the matching settings grid. It then fills combos, text boxes and frames from setting
' values such as StopTimeOut, Interval, Hokan and AnsMode, enabling or hiding each one by device
' type. d_GridType connects the two halves: SetGridType must set it before ReadyFGrid draws a
' grid, and OKButton_Click uses it to pick one validation routine and one store routine. On OK the
' steps run in order: the per-type check, CheckInputAll, the per-type store, reading back interval
' and simultaneous move, and the graphic-axis check, which alone lets d_Answer become True and the
' form close. The answer-mode combo can switch the grid type for one device while the dialog is
' open, and key-press filters limit three text boxes to digits.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	
	
	'------------------------------------------------------------------------------------------------------------------------
	'機種の動作設定のためのフォーム
	'
	'   操作フォーム変更に伴うグループ化
	'
	'   項目「移動ﾋﾟｯﾁ」「移動距離」の追加
	'   項目「ｽﾃｰｼﾞ方向」削除
	'------------------------------------------------------------------------------------------------------------------------
	
	
	'背景色の定数
	
	
	Private Sub DeviceControllerDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '高分解能対応　2006.08.23
        System.Windows.Forms.Application.DoEvents() '保険
        '背景色の定数の設定
        KOYUU_COL = System.Drawing.Color.LightYellow
        ' These band colours must be set before ReadyFGrid below, because ReadyFGridMINI paints
        ' its label cells with KOYUU_COL, SOUSA_COL and KEISOKU_COL.
        SOUSA_COL = System.Drawing.Color.PaleGreen
        KEISOKU_COL = System.Drawing.Color.Lavender

        ' Only OKButton_Click sets d_Answer to True, and only after every check passes, so closing
        ' the dialog any other way leaves it False.
        d_Answer = False
		
		' SetGridType must run first, because ReadyFGrid here and both dispatches in
		' OKButton_Click branch on d_GridType. For SHOT-102 it reads AnsMode, and
		' CmbAnsMode_SelectedIndexChanged runs it again when the answer-mode combo changes.
		SetGridType()
		
		'フォームのタイトルを設定する
		ReadyFormCaption()
		
		'Gridの準備
		ReadyFGrid()
		
		'Gridにカーソルを移動する
		DispFGrid()
		
		'「ＡＮＳＷＥＲモード」ＣＯＭＢＯの準備
		ReadyCmbAnsMode()
		
		'「スタート信号」「マーキング中」ＩＯの準備
		ReadyCmbTriggerIO()
		
		'ミニスキャン補正の準備
		ReadyMSHosei()
		
		'補間動作の準備
		ReadyCmbHokan()
		
		' Only ECC100 and RMC_102 get their own preparation routine; every other type hides the
		' stop-type group.
		If MarkType = sigma_lib.MARK.ECC100 Then ' オプションタブのCtrlInitialize100も参考にすること
			ReadyECC100()
		ElseIf MarkType = sigma_lib.MARK.RMC_102 Then
			ReadyRMC102()
		Else '2005.9.2 追加 ECCかRMCでない場合, 停止種別枠は非表示
			GroupStopType.Visible = False
		End If
		
		'停止時間設定タイムアウト
		TextStopTimeOut.Text = CStr(StopTimeOut)
		
		'指令タイムアウト
		TextCmdTimeOut.Text = CStr(CmdTimeOut)
		
		'インターバル
		TextInterval.Text = CStr(Interval)
		
		'２－４ファイヴ専用（補間タイプにより、インターバルを隠す）
		FrameInterval.Visible = Interval_Enable
		
		'グラフィック軸制御タイプ
		If GraphicAxisCtl.AxisCtlType(EnvNum) = True Then
			' Option 1 stands for AxisCtlType True and option 0 for False; OKButton_Click writes
			' them back with the same mapping.
			_OptAxisCtlType_1.Checked = True
		Else
			_OptAxisCtlType_0.Checked = True
		End If
		
		' The graphic frame is hidden only for FC_SERIES; all other types show it.
		If MarkType = sigma_lib.MARK.FC_SERIES Then
			FrameGraphic.Visible = False
		Else
			FrameGraphic.Visible = True
		End If
		
		'Language対応 040911
		If Language Then
			' Set_Fontvalue runs only when Language is True, the branch that uses the Japanese
			' texts elsewhere in this class.
			Set_Fontvalue()
		End If
	End Sub

    ''' <summary>
    ''' Validates and stores in a fixed order and stops at the first step that returns False: the
    ''' type-specific CheckInput routine, CheckInputAll, the type-specific SetInput routine, then
    ''' the graphic-axis check. Every early exit leaves d_Answer False and DialogResult unset, so
    ''' the dialog stays open for correction.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' ret starts False, so a d_GridType outside 1 to 12 matches no Case, and the handler exits
        ' at the first test without storing anything.
        Dim ret As Boolean

        Select Case d_GridType
            Case 1 'MINI-5D
                ret = CheckInputMINI()
            Case 2 'CSG-522R/532R
                ret = CheckInputCSG()
            ' Type 6 (SHOT_102 with AnsMode False) is validated by CheckInput5P but stored by
            ' SetInputCSG below, and it is drawn by ReadyFGridCSG.
            Case 6
                ret = CheckInput5P()
            Case 3 'GSC-02/SHOT-102
                ret = CheckInput102()
            Case 4  'MARK-202/204
                'Bio Dev
                If (Check_Bio_Dev((MarkType))) = True Then
                    ret = CheckInputBio()
                Else
                    ret = CheckInput2XX()
                End If
            Case 5  'MARK-502(Aﾐｽｷ゚ﾝ, FINE-501, FINE-502, FINE-503)
                'CheckInputMS() 中身は CheckInputFINE() になっていたが中身はどちらも同じだったので統一
                ret = CheckInputMS()
            ' Type 7 covers GSC_01, GIP_101 and GIP_101B, as set by SetGridType; they are drawn
            ' with the 2XX grid but checked and stored by the PAT routines.
            Case 7 'PAT-101
                ret = CheckInputPAT()
            Case 8 'OMEC-2BG
                ret = CheckInputOMEC()
            Case 9 'PKA-ID-02
                ret = CheckInputPKA()
            Case 10 'ECC-100
                ret = CheckInputECC()
            Case 11 'RMC-102
                ret = CheckInputRMC()
            Case 12 ' 2005.9.20 追加
                ret = CheckInputFC()
        End Select
		
        'カレントところをパーズ
        If ret = False Then
            Exit Sub
        End If

        'ALL
        If (CheckInputAll()) = False Then
            Exit Sub
        End If


        ' The store dispatch repeats the mapping of the check dispatch above, except that types 2
        ' and 6 share SetInputCSG.
        Select Case d_GridType
            Case 1 'MINI-5D
                ret = SetInputMINI()
            Case 2, 6 'CSG-522R/532R
                ret = SetInputCSG()
            Case 3 'GSC-02/SHOT-102
                ret = SetInput102()
            Case 4  'MARK-202/204
                ret = SetInput2XX()
            Case 5  'MARK-502(Aﾐｽｷ゚ﾝ, FINE-501, FINE-502, FINE-503)
                ret = SetInputMS()
            Case 7 'PAT-101
                ret = SetInputPAT()
            Case 8 'OMEC-2BG
                ret = SetInputOMEC()
            Case 9 'PKA-ID-02
                ret = SetInputPKA()
            Case 10 'ECC-100
                ret = SetInputECC()
            Case 11 'RMC-102
                ret = SetInputRMC()
            Case 12 ' 2005.9.20 追加
                ret = SetInputFC()
        End Select

        If ret = False Then
            Exit Sub
        End If

        'Interval
        Interval = CShort(TextInterval.Text)

        ' Index 0 of CmbHokan means True. Any other index gives False, including -1 when nothing
        ' is selected, which can happen when ReadyCmbHokan disables the combo without setting a
        ' selection.
        If CmbHokan.SelectedIndex = 0 Then
            Hokan = True
        Else
            Hokan = False
        End If

        ' This check runs after the values above have been written to the dialog. On failure the
        ' message is shown, d_Answer stays False and the dialog stays open; the caller copies the
        ' values out only on OK, and the graphic control type below is stored only once it passes.
        If CheckGraphicAxis() = False Then
            ' Language True picks the Japanese message; otherwise the English one is shown.
            If Language = True Then
                MsgBox("「使用しない」と指定した軸が、グラフィック設定で操作軸に指定されています。確認してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The axis specified 'not use' is specified as the operation axis by graphic axis control settings. Please check.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        Else
            'グラフィック軸制御タイプ
            If _OptAxisCtlType_0.Checked Then
                ' Radio 0 maps to False and radio 1 to True, both for the AxisCtlType entry and
                ' for the GraphicAxisCtl entry of the current EnvNum, mirroring what Load read.
                GraphicAxisCtl.AxisCtlType(EnvNum) = False
                GraphicAxisCtl(EnvNum) = False
            Else
                GraphicAxisCtl.AxisCtlType(EnvNum) = True
                GraphicAxisCtl(EnvNum) = True
            End If
            d_Answer = True
            ' d_Answer is set before the form is closed.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub
 
    '************数字のみ入力可
	Private Sub TextStopTimeOut_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		' Lets through backspace (ASCII 8) and the digits 0 to 9. Any other key is turned into
		' character 0 and marked Handled, so the text box drops it. For example, 'a' is discarded
		' and '7' passes unchanged.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 8 Then
		Else 
			If KeyAscii >= Asc("0") And KeyAscii <= Asc("9") Then
			Else 
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Uses the same filter as TextStopTimeOut_KeyPress, here for the command timeout box.
	''' </summary>
	Private Sub TextCmdTimeOut_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 8 Then
		Else 
			If KeyAscii >= Asc("0") And KeyAscii <= Asc("9") Then
			Else 
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub TxtMSHosei_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 8 Then
		Else 
			' Adds ASCII 46, the period, to the allowed keys so the correction value can carry a
			' decimal point.
			If (KeyAscii >= Asc("0") And KeyAscii <= Asc("9")) Or KeyAscii = 46 Then
			Else 
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Sets the title from MarkType and then appends a suffix: a Japanese phrase when Language is
	''' True, otherwise a resource string. A MarkType with no Case keeps the designer title and
	''' still gets the suffix.
	''' </summary>
	Private Sub ReadyFormCaption()
		Select Case MarkType
			Case sigma_lib.MARK.CSG_522R
				Text = "CSG-522R"
			Case sigma_lib.MARK.CSG_532R_602R
				Text = "CSG-532R/CSG-602R"
			Case sigma_lib.MARK.GSC_02
				Text = "GSC-02"
			Case sigma_lib.MARK.MINI_5D
				Text = "MINI-5D"
			Case sigma_lib.MARK.SHOT_102
				Text = "SHOT-102"
			Case sigma_lib.MARK.Mark_202
				Text = "SHOT/MARK-202"
			Case sigma_lib.MARK.Mark_202AM
				Text = "SHOT/MARK-202AM"
			Case sigma_lib.MARK.Mark_204
				Text = "MARK-204"
			Case sigma_lib.MARK.Mark_204AM
				Text = "MARK-204AM"
			Case sigma_lib.MARK.Mark_204MS
				Text = "SHOT/MARK-204MS"
			Case sigma_lib.MARK.Mark_204AMMS
				Text = "MARK-204AMMS"
			Case sigma_lib.MARK.Mark_503
				Text = "MARK-503"
			Case sigma_lib.MARK.MARK_501
				Text = "MARK-501"
			Case sigma_lib.MARK.MARK_502
				Text = "MARK-502"
			Case sigma_lib.MARK.GSC_01
				Text = "GSC-01"
			Case sigma_lib.MARK.OMEC_2BF
				Text = "OMEC-2BF"
			Case sigma_lib.MARK.OMEC_2BG
				Text = "OMEC-2BG"
			Case sigma_lib.MARK.OMEC_4BF
				Text = "OMEC-4BF"
			Case sigma_lib.MARK.OMEC_4BG
				Text = "OMEC-4BG"
			Case sigma_lib.MARK.FINE_501
				Text = "FINE-501"
			Case sigma_lib.MARK.FINE_502
				Text = "FINE-502"
			Case sigma_lib.MARK.FINE_503
				Text = "FINE-503"
			Case sigma_lib.MARK.FINE_01Gamma
				Text = "FINE-01Gamma"
			Case sigma_lib.MARK.SHOT_302GS
				Text = "SHOT-302GS"
			Case sigma_lib.MARK.SHOT_304GS
				Text = "SHOT-304GS"
			Case sigma_lib.MARK.BS_302GS_001
				Text = "BS-302GS(0.01)"
			Case sigma_lib.MARK.BS_302GS_002
				Text = "BS-302GS(0.02)"
			Case sigma_lib.MARK.BS_302GS_005
				Text = "BS-302GS(0.05)"
			Case sigma_lib.MARK.BS_302GS_010
				Text = "BS-302GS(0.1)"
			Case sigma_lib.MARK.BS_304GS_001
				Text = "BS-304GS(0.01)"
			Case sigma_lib.MARK.BS_304GS_002
				Text = "BS-304GS(0.02)"
			Case sigma_lib.MARK.BS_304GS_005
				Text = "BS-304GS(0.05)"
			Case sigma_lib.MARK.BS_304GS_010
				Text = "BS-304GS(0.1)"
			Case sigma_lib.MARK.PKA_ID_02
				Text = "PKA-ID-02"
			Case sigma_lib.MARK.SHOT_702
				Text = "SHOT-702"
			' Two enum members share one caption here, as PGC_04 and PGC_04U do below.
			Case sigma_lib.MARK.GIP_101, sigma_lib.MARK.GIP_101B
				Text = "GIP-101/GIP-101B"
			Case sigma_lib.MARK.PGC_04, sigma_lib.MARK.PGC_04U ' 2005.9.26
				Text = "PGC-04/PGC-04-U"
			Case sigma_lib.MARK.HIT_M
				Text = "HIT-M"
			Case sigma_lib.MARK.HSC_103
				Text = "HSC-103"
			Case sigma_lib.MARK.ECC100
				Text = "ECC100"
			Case sigma_lib.MARK.RMC_102
				Text = "RMC-102"
			Case sigma_lib.MARK.FC_SERIES
				Text = "FC-Series"
		End Select
		If Language = True Then
			Text = Text & "の動作設定"
		Else
			Text = Text & " " & My.Resources.str538
			FrameTrigger.Text = My.Resources.str526 'strCMBIO(0) '
			' In the English branch this routine adds the two items each of CmbTrigger and
			' CmbIOMode. Load therefore runs it before ReadyCmbTriggerIO, which selects index 0 or
			' 1 in those combos.
			CmbTrigger.Items.Add(My.Resources.str527) 'strIO(4)
			CmbTrigger.Items.Add(My.Resources.str528) 'strIO(5)
			FrameIOSign.Text = My.Resources.str529 'strCMBIO(1) '
			FrameIOMode.Text = My.Resources.str531 'strCMBIO(2) '
			CmbIOMode.Items.Add(My.Resources.str532) 'strOutLow
			CmbIOMode.Items.Add(My.Resources.str533) 'strOutHigh
			Frame1.Text = My.Resources.str534 'strCMB(4) '
			Frame2.Text = My.Resources.str535 'strCMD_TM
			FrameAnsMode.Text = My.Resources.str536 'strCMB(3) '
			FrameMSHosei.Text = My.Resources.str537 'strCMB(10) '
			FrameInterval.Text = My.Resources.str136 'strInterval
			OKButton.Text = My.Resources.str142 'strOK
			CancelButton_Renamed.Text = My.Resources.str144 'strCancel
			FrameGraphic.Text = My.Resources.str597 'strCMB(40) '
			_OptAxisCtlType_0.Text = My.Resources.str598 'strCMB(41) '
			_OptAxisCtlType_1.Text = My.Resources.str599 'strCMB(42)    'Radio
			CmdGraphicSet.Text = My.Resources.str600 'strCMB(43)    'Button
		End If
	End Sub
	
	''' <summary>
	''' Fills and enables the answer-mode combo by MarkType. Wherever it is filled, index 0 stands
	''' for AnsMode True and index 1 for False. Types with no Case here, such as ECC100 and RMC_102,
	''' leave the combo as it was.
	''' </summary>
	Private Sub ReadyCmbAnsMode()
		
		Select Case MarkType
			Case sigma_lib.MARK.CSG_522R, sigma_lib.MARK.CSG_532R_602R, sigma_lib.MARK.GSC_02, sigma_lib.MARK.MINI_5D, sigma_lib.MARK.GSC_01, sigma_lib.MARK.BS_302GS_001, sigma_lib.MARK.PKA_ID_02, sigma_lib.MARK.GIP_101, sigma_lib.MARK.GIP_101B, sigma_lib.MARK.FC_SERIES
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Enabled = False
				FrameAnsMode.Enabled = False
			Case sigma_lib.MARK.OMEC_2BF, sigma_lib.MARK.OMEC_2BG, sigma_lib.MARK.OMEC_4BF, sigma_lib.MARK.OMEC_4BG
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Enabled = False
				FrameAnsMode.Enabled = False
			Case sigma_lib.MARK.BS_302GS_002, sigma_lib.MARK.BS_302GS_005, sigma_lib.MARK.BS_302GS_010, sigma_lib.MARK.BS_304GS_001, sigma_lib.MARK.BS_304GS_002, sigma_lib.MARK.BS_304GS_005, sigma_lib.MARK.BS_304GS_010
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Enabled = False
				FrameAnsMode.Enabled = False
			Case sigma_lib.MARK.SHOT_102 'SHOT-102の時
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Items.Add("Mark-102")
				CmbAnsMode.Items.Add("MINI-5P")
				CmbAnsMode.Enabled = True
				FrameAnsMode.Enabled = True
				
				If AnsMode = True Then
					' d_NowCmbAnsMode is set before SelectedIndex. If the change handler fires on
					' that assignment, it finds the index unchanged and does not rebuild the grid.
					d_NowCmbAnsMode = 0
				Else
					d_NowCmbAnsMode = 1
				End If
				
				'2005.12.2 追記 高分解能対応
				If (AnsMode = True) Then
					CmbAnsMode.SelectedIndex = 0
				Else
					CmbAnsMode.SelectedIndex = 1
				End If
				
			' These types show MAIN and SUB but do not update d_NowCmbAnsMode; the change handler
			' ignores them anyway because it acts only for SHOT_102.
			Case sigma_lib.MARK.Mark_202, sigma_lib.MARK.Mark_202AM, sigma_lib.MARK.Mark_204, sigma_lib.MARK.Mark_204AM, sigma_lib.MARK.Mark_204MS, sigma_lib.MARK.Mark_204AMMS, sigma_lib.MARK.Mark_503, sigma_lib.MARK.MARK_501, sigma_lib.MARK.MARK_502, sigma_lib.MARK.FINE_501, sigma_lib.MARK.FINE_502, sigma_lib.MARK.FINE_503, sigma_lib.MARK.FINE_01Gamma, sigma_lib.MARK.SHOT_302GS, sigma_lib.MARK.SHOT_304GS, sigma_lib.MARK.SHOT_702
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Items.Add("MAIN")
				CmbAnsMode.Items.Add("SUB")
				CmbAnsMode.Enabled = True
				FrameAnsMode.Enabled = True
				
				'2005.12.2 追記 高分解能対応
				If (AnsMode = True) Then
					CmbAnsMode.SelectedIndex = 0
				Else
					CmbAnsMode.SelectedIndex = 1
				End If
			' A single MAIN entry is selected and then locked, so the combo shows a value that
			' cannot be changed.
			Case sigma_lib.MARK.HIT_M, sigma_lib.MARK.PGC_04, sigma_lib.MARK.PGC_04U, sigma_lib.MARK.HSC_103
				CmbAnsMode.Items.Clear()
				CmbAnsMode.Items.Add("MAIN") '2005.12.13追記
				CmbAnsMode.SelectedIndex = 0
				CmbAnsMode.Enabled = False
				FrameAnsMode.Enabled = False
		End Select
	End Sub
	
	''' <summary>
	''' SHOT-102 only: Mark-102 (index 0) and MINI-5P (index 1) set AnsMode and with it the grid
	''' type, 3 or 6, so the grid is built again for the new choice. The selection ReadyCmbAnsMode
	''' makes at load equals d_NowCmbAnsMode and changes nothing.
	''' </summary>
	Private Sub CmbAnsMode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If MarkType <> sigma_lib.MARK.SHOT_102 Then Exit Sub
		If CmbAnsMode.SelectedIndex = d_NowCmbAnsMode Then Exit Sub
		d_NowCmbAnsMode = CmbAnsMode.SelectedIndex
		AnsMode = (d_NowCmbAnsMode = 0)
		SetGridType()
		ReadyFGrid()
		DispFGrid()
	End Sub
	
	''' <summary>
	''' Builds the 16-entry IO sign list (a "none" entry at index 0, then 1 to 15) for every type.
	''' It then enables the trigger, sign and mode controls by MarkType and selects their current
	''' values.
	''' </summary>
	Private Sub ReadyCmbTriggerIO()
		
		Dim i As Short
		
		'ＩＯの＋　表示は全ユニットで共通
		CmbIOSign.Items.Clear()
		If Language = True Then
			CmbIOSign.Items.Add("0(しない)")
		Else
			CmbIOSign.Items.Add(My.Resources.str530) 'strIO(0)
		End If
		For i = 1 To 15
			CmbIOSign.Items.Add(CStr(i))
		Next i
		'ユニットによって"有効にする"が指定されている場合、有効に
		Select Case MarkType
			Case sigma_lib.MARK.Mark_202, sigma_lib.MARK.Mark_202AM, sigma_lib.MARK.Mark_204, sigma_lib.MARK.Mark_204AM, sigma_lib.MARK.Mark_204MS, sigma_lib.MARK.Mark_204AMMS, sigma_lib.MARK.SHOT_302GS, sigma_lib.MARK.SHOT_304GS
				CmbTrigger.Enabled = True
				CmbIOSign.Enabled = True
				CmbIOMode.Enabled = True
				FrameTrigger.Enabled = True
				FrameIOSign.Enabled = True
				FrameIOMode.Enabled = True
				' Trigger True selects index 0 and False selects index 1.
				If Trigger = True Then
					CmbTrigger.SelectedIndex = 0
				Else
					CmbTrigger.SelectedIndex = 1
				End If
				' IOsign is used directly as the list index, so it must lie within 0 to 15. For
				' example, 0 selects the "none" entry and 5 selects the text "5".
				CmbIOSign.SelectedIndex = IOsign
				If IOmode = True Then
					CmbIOMode.SelectedIndex = 0
				Else
					CmbIOMode.SelectedIndex = 1
				End If
			' Same as the case above, except the trigger combo stays disabled and gets no
			' selection; only the IO sign and mode are loaded.
			Case sigma_lib.MARK.GSC_01, sigma_lib.MARK.BS_302GS_001, sigma_lib.MARK.BS_302GS_002, sigma_lib.MARK.BS_302GS_005, sigma_lib.MARK.BS_302GS_010, sigma_lib.MARK.BS_304GS_001, sigma_lib.MARK.BS_304GS_002, sigma_lib.MARK.BS_304GS_005, sigma_lib.MARK.BS_304GS_010, sigma_lib.MARK.SHOT_702, sigma_lib.MARK.HIT_M, sigma_lib.MARK.PGC_04, sigma_lib.MARK.PGC_04U, sigma_lib.MARK.HSC_103
				CmbTrigger.Enabled = False
				CmbIOSign.Enabled = True
				CmbIOMode.Enabled = True
				FrameTrigger.Enabled = False
				FrameIOSign.Enabled = True
				FrameIOMode.Enabled = True
				
				CmbIOSign.SelectedIndex = IOsign
				If IOmode = True Then
					CmbIOMode.SelectedIndex = 0
				Else
					CmbIOMode.SelectedIndex = 1
				End If
			' The GIP types disable the same controls as Case Else, and no values are selected for
			' them.
			Case sigma_lib.MARK.GIP_101, sigma_lib.MARK.GIP_101B
				CmbTrigger.Enabled = False
				CmbIOSign.Enabled = False
				CmbIOMode.Enabled = False
				FrameTrigger.Enabled = False
				FrameIOSign.Enabled = False
				FrameIOMode.Enabled = False
			Case Else
				CmbTrigger.Enabled = False
				CmbIOSign.Enabled = False
				CmbIOMode.Enabled = False
				FrameTrigger.Enabled = False
				FrameIOSign.Enabled = False
				FrameIOMode.Enabled = False
		End Select
	End Sub
	
	''' <summary>
	''' The correction value is always copied into the text box, but the frame is shown only for the
	''' four types listed.
	''' </summary>
	Private Sub ReadyMSHosei()
		TxtMSHosei.Text = CStr(MSHosei)
		Select Case MarkType
			Case sigma_lib.MARK.Mark_204MS, sigma_lib.MARK.Mark_204AMMS, sigma_lib.MARK.SHOT_302GS, sigma_lib.MARK.SHOT_304GS
				FrameMSHosei.Visible = True
			Case Else
				FrameMSHosei.Visible = False
		End Select
	End Sub
	
	''' <summary>
	''' In the English branch the items are replaced with Enable at index 0 and Disable at index 1,
	''' the order OKButton_Click relies on when it maps index 0 to Hokan True.
	''' </summary>
	Private Sub ReadyCmbHokan()
		
		If Language = False Then
			FrameHokan.Text = "Move simultaneously"
			FrameHokan.Font = New System.Drawing.Font("MS UI Gothic", 8)
			CmdGraphicSet.Font = New System.Drawing.Font("MS UI Gothic", 8)
			CmbHokan.Items.Clear()
			CmbHokan.Items.Add("Enable")
			CmbHokan.Items.Add("Disable")
		End If
		Select Case MarkType
			' For these six types the combo is disabled and no selection is made here.
			Case sigma_lib.MARK.GSC_01, sigma_lib.MARK.MARK_501, sigma_lib.MARK.FINE_501, sigma_lib.MARK.FINE_01Gamma, sigma_lib.MARK.GIP_101, sigma_lib.MARK.GIP_101B
				CmbHokan.Enabled = False
				FrameHokan.Enabled = False
			Case Else
				CmbHokan.Enabled = True
				FrameHokan.Enabled = True
				
				If Hokan = True Then
					CmbHokan.SelectedIndex = 0
				Else
					CmbHokan.SelectedIndex = 1
				End If
		End Select
	End Sub
	
	''' <summary>
	''' Maps MarkType to the type number used by ReadyFGrid and by both dispatches in
	''' OKButton_Click. Only SHOT_102 depends on other state: AnsMode True gives 3 and False gives
	''' 6. A MarkType with no Case leaves d_GridType at its previous value.
	''' </summary>
	Private Sub SetGridType()
		
		Select Case MarkType
			Case sigma_lib.MARK.MINI_5D
				d_GridType = 1
			Case sigma_lib.MARK.CSG_522R, sigma_lib.MARK.CSG_532R_602R, sigma_lib.MARK.GSC_02
				d_GridType = 2
			Case sigma_lib.MARK.SHOT_102
				If AnsMode = True Then
					d_GridType = 3
				Else
					d_GridType = 6
				End If
			Case sigma_lib.MARK.Mark_202, sigma_lib.MARK.Mark_202AM, sigma_lib.MARK.Mark_204, sigma_lib.MARK.Mark_204AM, sigma_lib.MARK.BS_302GS_002, sigma_lib.MARK.BS_302GS_005, sigma_lib.MARK.BS_302GS_010, sigma_lib.MARK.BS_302GS_001, sigma_lib.MARK.BS_304GS_001, sigma_lib.MARK.BS_304GS_002, sigma_lib.MARK.BS_304GS_005, sigma_lib.MARK.BS_304GS_010, sigma_lib.MARK.SHOT_702
				d_GridType = 4
			Case sigma_lib.MARK.Mark_204MS, sigma_lib.MARK.Mark_204AMMS, sigma_lib.MARK.Mark_503, sigma_lib.MARK.MARK_501, sigma_lib.MARK.MARK_502, sigma_lib.MARK.FINE_501, sigma_lib.MARK.FINE_502, sigma_lib.MARK.FINE_503, sigma_lib.MARK.FINE_01Gamma, sigma_lib.MARK.SHOT_302GS, sigma_lib.MARK.SHOT_304GS, sigma_lib.MARK.HIT_M, sigma_lib.MARK.PGC_04, sigma_lib.MARK.PGC_04U, sigma_lib.MARK.HSC_103
				d_GridType = 5
			Case sigma_lib.MARK.GSC_01, sigma_lib.MARK.GIP_101, sigma_lib.MARK.GIP_101B
				d_GridType = 7
			Case sigma_lib.MARK.OMEC_2BF, sigma_lib.MARK.OMEC_2BG, sigma_lib.MARK.OMEC_4BF, sigma_lib.MARK.OMEC_4BG
				d_GridType = 8
			Case sigma_lib.MARK.PKA_ID_02
				d_GridType = 9
			Case sigma_lib.MARK.ECC100
				d_GridType = 10
			Case sigma_lib.MARK.RMC_102
				d_GridType = 11
			Case sigma_lib.MARK.FC_SERIES
				d_GridType = 12
		End Select
	End Sub
	
	''' <summary>
	''' Shows the grid for d_GridType. Types 2 and 6 share the CSG grid, and types 4 and 7 share the
	''' 2XX grid; for example, GSC_01 (type 7) is drawn by ReadyFGrid2XX.
	''' </summary>
	Private Sub ReadyFGrid()
		Select Case d_GridType
			Case 1 'MINI-5D
				ReadyFGridMINI()
			Case 2, 6 'CSG-522R/532R
				ReadyFGridCSG()
			Case 3 'GSC-02/SHOT-102
				ReadyFGrid102()
			Case 4, 7 'MARK-202/204
				ReadyFGrid2XX()
			Case 5  'MARK-502(Aﾐｽｷ゚ﾝ, FINE-501, FINE-502, FINE-503)
				ReadyFGridMS()
			Case 8
				ReadyFGridOMEC()
			Case 9
				ReadyFGridPKA()
			Case 10
				ReadyFGridECC()
			Case 11
				ReadyFGridRMC()
			Case 12
				ReadyFGridFC() ' 2005.9.20 追加
		End Select
	End Sub
	
	''' <summary>
	''' Lays out a 14-row, 4-column grid. Column 0 holds group labels, column 1 holds item labels,
	''' and columns 2 and 3 each hold one axis; row 0 holds the headers.
	''' </summary>
	Private Sub ReadyFGridMINI()
		Dim X As Short
        Dim Y2 As Short
        Dim y As Short

        '表示枠のチェンジ
        FGridMINI.Visible = True
        FGridCSG.Visible = False
        FGrid102.Visible = False
        FGrid2XX.Visible = False
        FGridMS.Visible = False
        FGridOMEC.Visible = False
        FGridECC.Visible = False
        FGridRMC.Visible = False
        FGridFC.Visible = False

        '値の消去
        For y = 0 To FGridMINI.RowCount - 1
            For Y2 = 0 To FGridMINI.ColumnCount - 1
                FGridMINI.Item(Y2, y).Value = ""
            Next Y2
        Next y
        ' The column widths total 360 of the 379-pixel width, and 14 rows of 20 pixels take 280 of
        ' the 345-pixel height.
        FGridMINI.Location = New System.Drawing.Point(3, 3)
        FGridMINI.Size = New System.Drawing.Size(379, 345)
        FGridMINI.ColumnCount = 4
        FGridMINI.RowCount = 14
        '幅の変更
        FGridMINI.Columns(0).Width = 50
        FGridMINI.Columns(1).Width = 110
        ' Because ColumnCount is 4, this loop covers only the two axis columns, 2 and 3.
        For Y2 = 2 To FGridMINI.ColumnCount - 1
            FGridMINI.Columns(Y2).Width = 100
        Next Y2

        For y = 0 To FGridMINI.RowCount - 1
            FGridMINI.Rows(y).Height = 20
        Next y

        '列見出し、行見出し消去
        FGridMINI.RowHeadersVisible = False
        FGridMINI.ColumnHeadersVisible = False

        FGridMINI.AllowUserToAddRows = False
        FGridMINI.AllowUserToDeleteRows = False

        FGridMINI.AllowUserToOrderColumns = False
        FGridMINI.AllowUserToResizeRows = False
        FGridMINI.AllowUserToResizeColumns = False

        '複数の軸を選択できないようにする
        FGridMINI.MultiSelect = False

        '行と列のマージ設定
        If Language = True Then
            '項目タイトル
            FGridMINI.Item(0, 0).Value = "ﾊﾟﾗﾒｰﾀ"
            ' Column 0 is split into three bands: rows 1 to 4, 5 to 8 and 9 to 13. In each band
            ' every row but the last gets a BorderBottomNone cell, and the label sits in a middle
            ' row (2, 6 or 11). The cells are replaced before the label is written, because a new
            ' cell object would drop a value set earlier.
            For y = 1 To 3
                FGridMINI.Item(0, y) = New BorderBottomNone
            Next y
            FGridMINI.Item(0, 2).Value = "固有"
            For y = 5 To 7
                FGridMINI.Item(0, y) = New BorderBottomNone
            Next y
            FGridMINI.Item(0, 6).Value = "操作用"
            For y = 9 To 12
                FGridMINI.Item(0, y) = New BorderBottomNone
            Next y
            FGridMINI.Item(0, 11).Value = "計測用"
        Else
            '項目タイトル
            FGridMINI.Item(0, 0).Value = My.Resources.str539
            For y = 1 To 3
                FGridMINI.Item(0, y) = New BorderBottomNone
            Next y
            FGridMINI.Item(0, 2).Value = My.Resources.str540
            For y = 5 To 7
                FGridMINI.Item(0, y) = New BorderBottomNone
            Next y
            FGridMINI.Item(0, 6).Value = My.Resources.str541
            For y = 9 To 12
                FGridMINI.Item(0, y) = New BorderBottomNone
            Next y
            FGridMINI.Item(0, 11).Value = My.Resources.str542
        End If
        'ｶﾗ-
        For y = 0 To 1
            ' Columns 0 and 1 get one colour per band: rows 1 to 4 KOYUU_COL, rows 5 to 8
            ' SOUSA_COL and rows 9 to 13 KEISOKU_COL. Row 0 keeps the default colour.
            For X = 1 To 4
                FGridMINI.Item(y, X).Style.BackColor = KOYUU_COL
            Next X
            For X = 5 To 8
                FGridMINI.Item(y, X).Style.BackColor = SOUSA_COL
            Next X
            For X = 9 To 13
                FGridMINI.Item(y, X).Style.BackColor = KEISOKU_COL
            Next X
        Next y
        'タイトル
        If Language = True Then
            ' Axis headers are numbered from the column index: column 2 gives axis 1 and column 3
            ' gives axis 2.
            For Y2 = 2 To FGridMINI.ColumnCount - 1
                FGridMINI.Item(Y2, 0).Value = "第" & CStr(Y2 - 1) & "軸"
            Next Y2
            FGridMINI.Item(1, 0).Value = "軸"
            FGridMINI.Item(1, 1).Value = "ｽﾃｰｼﾞ接続"
            FGridMINI.Item(1, 2).Value = "軸名称"
            FGridMINI.Item(1, 3).Value = "1ﾊﾟﾙｽ移動量(μｍ)"
            FGridMINI.Item(1, 4).Value = "単位"
            FGridMINI.Item(1, 5).Value = "駆動速度1"
            FGridMINI.Item(1, 6).Value = "駆動速度2"
            FGridMINI.Item(1, 7).Value = "駆動速度3"
            FGridMINI.Item(1, 8).Value = "駆動速度4"
            FGridMINI.Item(1, 9).Value = "移動速度"
            FGridMINI.Item(1, 10).Value = "移動ﾋﾟｯﾁ"
            FGridMINI.Item(1, 11).Value = "移動距離"
            FGridMINI.Item(1, 12).Value = "順番"
            FGridMINI.Item(1, 13).Value = "移動後の復帰"
        Else
            For Y2 = 2 To FGridMINI.ColumnCount - 1
                FGridMINI.Item(Y2, 0).Value = My.Resources.str560 & CStr(Y2 - 1)
            Next Y2

            FGridMINI.Item(1, 0).Value = My.Resources.str543
            FGridMINI.Item(1, 1).Value = My.Resources.str544
            FGridMINI.Item(1, 2).Value = My.Resources.str545
            FGridMINI.Item(1, 3).Value = My.Resources.str546
            FGridMINI.Item(1, 4).Value = My.Resources.str547
            FGridMINI.Item(1, 5).Value = My.Resources.str562 & "1"
            FGridMINI.Item(1, 6).Value = My.Resources.str562 & "2"
            FGridMINI.Item(1, 7).Value = My.Resources.str562 & "3"
            FGridMINI.Item(1, 8).Value = My.Resources.str562 & "4"
            FGridMINI.Item(1, 9).Value = My.Resources.str562
            FGridMINI.Item(1, 10).Value = My.Resources.str556
            FGridMINI.Item(1, 11).Value = My.Resources.str557
            FGridMINI.Item(1, 12).Value = My.Resources.str558
            FGridMINI.Item(1, 13).Value = My.Resources.str559
        End If

        ' Locking row 0 and columns 0 and 1 leaves only rows 1 to 13 of the two axis columns
        ' editable.
        FGridMINI.Rows(0).ReadOnly = True
        FGridMINI.Columns(0).ReadOnly = True
        FGridMINI.Columns(1).ReadOnly = True

    End Sub
End Class
