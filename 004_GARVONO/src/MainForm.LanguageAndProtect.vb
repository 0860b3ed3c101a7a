' Sets up the main form's language, license protection and controller checks. At start-up it
' assigns the captions, list items and some layout positions. It checks the protection library,
' showing either a trial banner or an unlock dialog. Two checks with the same structure feed
' form-level flags and the Timer2 blink of the trial message. A helper copies one controller
' slot's settings between environment objects. Another reports whether any active device uses a
' controller type that is not allowed.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

#Region "Initialize Danger"
	''' <summary>
	''' Assigns captions from resource strings where they exist and fixed English text elsewhere,
	''' then sets a few sizes and positions. Each list it fills is cleared first, so calling it
	''' twice gives the same items rather than duplicates.
	''' </summary>
	Private Sub Set_Language()
		Mnu_File.Text = My.Resources.str101
		Mnu_File_Load.Text = My.Resources.str103
		Mnu_File_Save.Text = My.Resources.str102
		Mnu_File_End.Text = My.Resources.str104
		Mnu_Env.Text = My.Resources.str105
		' These two environment menu captions and the terminal tab, buttons and frames further
		' down are fixed English text, not resource strings, so they stay the same whatever the
		' resource culture.
		Mnu_Env_SGTERM.Text = "Terminal instruction"
        Mnu_Env_SGEMCS.Text = "Program/Excel instruction"
        Mnu_Info.Text = My.Resources.str106
        Mnu_Info_Ver.Text = "Version"
        Mnu_Info_Regi.Text = My.Resources.str108

        '2016/05/27 「Embedded languageの保存,呼び出し」機能を追加
        Mnu_DeviceFile_Save.Text = "Save Device File As..."
        Mnu_DeviceFile_Load.Text = "Load Device File"

        ' Two information menu entries are hidden here rather than given captions.
        Mnu_Info_Tmp1.Visible = False
        Mnu_Info_Help.Visible = False

        CommandAdd.Text = My.Resources.str110
		CommandDel.Text = My.Resources.str111
		CommandClear.Text = My.Resources.str112
		CommandSet.Text = My.Resources.str113
		CommandCtl.Text = My.Resources.str114
		CommandTerm.Text = My.Resources.str115
		StartMes.Text = My.Resources.str116
		StopMes.Text = My.Resources.str117
		StartExcel.Text = My.Resources.str116
		CommandEnd.Text = My.Resources.str118
		CommandEnd2.Text = My.Resources.str118
		CommandEnd3.Text = My.Resources.str118
        _SSTab1_TabPage0.Text = My.Resources.str120
        _SSTab1_TabPage1.Text = My.Resources.str121
        _SSTab1_TabPage2.Text = My.Resources.str122
        _SSTab1_TabPage3.Text = "Terminal Instruction"
        ' The terminal entry comes first, and the two resource captions follow in the reverse of
        ' the order used by tab pages 1 and 2 above.
        ComboFuncMain.Items.Clear()
        ComboFuncMain.Items.Add("Terminal Instruction")
        ComboFuncMain.Items.Add(My.Resources.str122)
        ComboFuncMain.Items.Add(My.Resources.str121)
		LabelMesTitle.Text = My.Resources.str129
		LabelMsg.Text = My.Resources.str130
		Frame13.Text = My.Resources.str123
		Frame14.Text = My.Resources.str124
		Frame15.Text = My.Resources.str125
		Label16.Text = My.Resources.str126
		Label17.Text = My.Resources.str126
		Label18.Text = My.Resources.str126
		Label19.Text = My.Resources.str127
		Label20.Text = My.Resources.str127
		Label22.Text = My.Resources.str127
		Label21.Text = My.Resources.str128
		Label23.Text = My.Resources.str128
		Label24.Text = My.Resources.str128
		Label28.Text = My.Resources.str128
		Frame2.Text = My.Resources.str150
		_OptionForm_0.Text = My.Resources.str151
		Frame4.Text = My.Resources.str152
		CommandRefFile.Text = My.Resources.str153
		ComboFunc.Items.Clear()
		ComboFunc.Items.Add(My.Resources.str154)
		ComboFunc.Items.Add(My.Resources.str277)
		ComboFunc.Items.Add(My.Resources.str155)
		Label14.Text = My.Resources.str156
		Label14.Font = New Font("MS UI Gothic", 8)
		_FrameInfo_0.Text = My.Resources.str157
		' Looks up the names "str158" to "str161" at run time through the resource manager. A
		' missing name gives Nothing instead of a compile error.
		_LabelCont1_0.Text = My.Resources.ResourceManager.GetString("str" & 158)
		_LabelCont1_1.Text = My.Resources.ResourceManager.GetString("str" & 159)
		_LabelCont1_2.Text = My.Resources.ResourceManager.GetString("str" & 160)
		_LabelCont1_3.Text = My.Resources.ResourceManager.GetString("str" & 161)
		_LabelSpd_0.Text = My.Resources.str162
		_LabelSpd_1.Text = My.Resources.str162
		_LabelSpd_2.Text = My.Resources.str162
		_LabelSpd_3.Text = My.Resources.str162
		_LabelMove_0.Font = New Font("MS UI Gothic", 8)
		_LabelMove_1.Font = New Font("MS UI Gothic", 8)
		_LabelMove_2.Font = New Font("MS UI Gothic", 8)
		_LabelMove_3.Font = New Font("MS UI Gothic", 8)
		_LabelMove_0.Text = My.Resources.str163
		_LabelMove_1.Text = My.Resources.str163
		_LabelMove_2.Text = My.Resources.str163
		_LabelMove_3.Text = My.Resources.str163
		_LabelPitch_0.Text = My.Resources.str164
		_LabelPitch_1.Text = My.Resources.str164
		_LabelPitch_2.Text = My.Resources.str164
		_LabelPitch_3.Text = My.Resources.str164
		Label15.Text = My.Resources.str165
		_Label2_0.Text = My.Resources.str166
		_LabelIO_0.Text = My.Resources.str167
		AddCommand.Text = My.Resources.str110
		DelCommand.Text = My.Resources.str111
		ClearCommand.Text = My.Resources.str112
		CommandEnv.Text = My.Resources.str113
		CommandStage.Text = My.Resources.str114
		Label8.Text = My.Resources.str168
		Label9.Text = My.Resources.str169
		Label10.Text = My.Resources.str170
		Label4.Text = My.Resources.str168
		Label1.Text = My.Resources.str171
		Label11.Text = My.Resources.str172
		Label12.Text = My.Resources.str173
		Label13.Text = My.Resources.str174
		Label5.Font = New Font("MS UI Gothic", 8)
		Label5.Text = My.Resources.str175
		Label6.Font = New Font("MS UI Gothic", 8)
		Label6.Text = My.Resources.str176
		Label7.Font = New Font("MS UI Gothic", 8)
		Label7.Text = My.Resources.str177
		_FrameInfo_3.Text = My.Resources.str178
		Frame22.Text = My.Resources.str501
		CmdInstFileRef.Text = My.Resources.str153
		ChkMultiSheet.Text = My.Resources.str502
		ChkReturnStartPos.Text = My.Resources.str503
		ChkDispErrMsg.Text = My.Resources.str504
        ChkInstStartMsg.Text = My.Resources.str593
        Frame23.Text = My.Resources.str505
		Frame24.Text = My.Resources.str506
		CmdAdd.Text = My.Resources.str110
		CmdDelete.Text = My.Resources.str111
		CmdDefault.Text = My.Resources.str507
		Frame8.Text = My.Resources.str150
		Frame19.Text = My.Resources.str152
        _OptSave_0.Text = My.Resources.str151

        CmdSaveFileRef.Text = My.Resources.str153

        Label27.Text = My.Resources.str510
		Frame20.Text = My.Resources.str511
		CmdDevSet.Text = My.Resources.str113
		FrameMarkDev.Text = My.Resources.str513
		Label26.Text = My.Resources.str514
		Label25.Text = My.Resources.str515
		' The two marking-device labels get a fixed top and height after their captions are set,
		' so the text fits the layout.
		Label25.Top = 36
		Label25.Height = 25
		Label26.Top = 36
		Label26.Height = 25
		CmbMeasType.Items.Clear()
		CmbMeasType.Items.Add(My.Resources.str512)
		CmbMeasType.Items.Add(My.Resources.str513)
		CmdExcelClear.Text = My.Resources.str112
		LblClearStartPos.Text = My.Resources.str595
		_OptClearStartPos_0.Text = My.Resources.str140
		_OptClearStartPos_1.Text = My.Resources.str596
        ' Fixed left positions and a width for the instruction options row. These are set after
        ' the captions so the controls line up with the new text.
        ChkReturnStartPos.Width = 233
        ChkInstStartMsg.Left = 192
		ChkDispErrMsg.Left = 472
		LblClearStartPos.Left = 240
		_OptClearStartPos_0.Left = 440
		_OptClearStartPos_1.Left = 488

        Frame5_Term.Text = "Instruction Workbook"
        Frame11_Term.Text = "Instruction Sheet"
        CmdRefInstBook.Text = "Browse"
        CmdGetSheet.Text = "Read"
        CmdGridSheetClear.Text = "Clear"
        CmdSpeedUp.Text = "Speed Up"
        FramSheetAll.Text = "Device and Output Settings (Mode=SHEET)"
        LblFramSheetAll.Text = "Sheet No.:"
        Label1_Term.Text = "Device:"
        ' The combo is moved to sit after the "Device:" label, then refilled with three
        ' communication choices in this fixed order.
        CmbIOType.Left = 100
        Label19_Term.Text = "Communication:"
        FramSheetAllOut.Text = "Output Result"
        LblSheetAllBook.Text = "Workbook:"
        LblSheetAllSheet.Text = "Sheet:"
        CmdRefOutBook.Text = "Browse"
        CmbIOType.Items.Clear()
        CmbIOType.Items.Add("Send")
        CmbIOType.Items.Add("Receive")
        CmbIOType.Items.Add("Send&Receive")
        FramRange.Text = "Device and Output Settings (Mode=COLUMN/ROW/RANGE)"
        LblFramRange.Text = "Sheet No.:"
        CmdGridClear.Text = "Clear"
        FramCell.Text = "Form (Mode=CELL)"
        Frame14_Term.Text = "Communication"
        Frame13_Term.Text = "Time Waiting"
        Frame15_Term.Text = "Receive Waiting"
        Label6_Term.Text = "Symbol:"
        Label10_Term.Text = "Symbol:"
        Label12_Term.Text = "Symbol:"
        Label5_Term.Text = "Example:"
        Label11_Term.Text = "Example:"
        Label9_Term.Text = "Example:"
        Frame2_Term.Text = "TEST"
        CmdRunTest.Text = "Start"
        CmdRunTestStop.Text = "Stop"
        Frame3_Term.Text = "RUN"
        CmdProgramRun.Text = "PROGRAM"
        CmdStepRun.Text = "STEP"
        CmdListRun.Text = "LIST"
        CommandEnd4.Text = "Exit"
    End Sub
#End Region

	''' <summary>
	''' Delete and Backspace fall through untouched; only Insert gets its own branch.
	''' </summary>
	Private Sub TxtSaveFile_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtSaveFile.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier keys occupy the upper bits of KeyData, so integer division by &H10000 leaves
		' only them. For example, Ctrl+Delete gives &H20000 + &H2E, which divided by &H10000 is 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Select Case KeyCode
			Case System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Back
				'許可
			Case System.Windows.Forms.Keys.Insert
				'禁止(Insertを必要としないと考える)
				'禁止キーの場合はKeyCodeを0にしてイベントをキャンセル
				KeyCode = 0
				'お客様にお願いされてInsert禁止とした 2014.12.9
		End Select

	End Sub

	''' <summary>
	''' Every typed character is replaced by code 0 and marked handled, so nothing can be typed into
	''' the save-file box. The KeyDown handler above does not block Delete or Backspace.
	''' </summary>
	Private Sub TxtSaveFile_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtSaveFile.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		KeyAscii = 0
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Returns True when use may go on: licensed, trial, Do_Processing(True) succeeding, or the
	''' unlock dialog reporting success. Returns False on library start-up errors, a lock-word
	''' mismatch or a refused dialog. A runtime error jumps to the handler, which shows the error
	''' and leaves the function's default result of False.
	''' </summary>
	Private Function Check_Protect() As Boolean
		'ポートのプロテクト有無をチェックして建屋TEST上がっていればプログラムに入る
		Dim DirForCheck As String
		Dim DeviceCount As Integer '実働デバイス数
		Dim Ret As Integer
		Dim RetComment As String
		Dim SetWord As String
		Dim strLock As String '情報保持ファイル名

        strLock = ""
        On Error GoTo ErrCheck_Protect
        ' IntPtr.Size is 4 in a 32-bit process and 8 in a 64-bit one, so the library and info file
        ' match the process. On any other size strLock stays empty.
        If IntPtr.Size = 4 Then
            PasswordProtect1.DllFileName = "ProFuncNET32.dll"
            strLock = "ProInfo32.dll"
        End If
        If IntPtr.Size = 8 Then
            PasswordProtect1.DllFileName = "ProFuncNET64.dll"
            strLock = "ProInfo64.dll"
        End If

        ' Initialize
        Ret = PasswordProtect1.Initialize("GARVONO.exe", strLock)
        ' Any nonzero start-up code returns False. Only codes -1 to 5 show a message, so other
        ' codes fail silently.
        If (Ret <> 0) Then
            If Language = True Then
                Select Case Ret
                    Case -1
                        MessageBox.Show("プロテクトキットを使用できません。")
                    Case 1
                        MessageBox.Show("プロテクトキットが作動していません。")
                    Case 2
                        MessageBox.Show("情報保持ファイルの読み込みエラーです。")
                    Case 3
                        MessageBox.Show("ロックワードが不正です。")
                    Case 4
                        MessageBox.Show("ローカルディスクで実行してください。")
                    Case 5
                        MessageBox.Show("エラーです。")
                End Select
            Else
                Select Case Ret
                    Case -1
                        MessageBox.Show("Cannot use the Protectkit.")
                    Case 1
                        MessageBox.Show("The Protectkit is not operating.")
                    Case 2
                        MessageBox.Show("The reading error of a protection file.")
                    Case 3
                        MessageBox.Show("Lock WORD is incorrect.")
                    Case 4
                        MessageBox.Show("Please perform by a local disk.")
                    Case 5
                        MessageBox.Show("Error")
                End Select
            End If
            Return False
        End If

        ' The lock word read back from the library must match the literal below exactly. The
        ' comparison is case-sensitive under the default text comparison.
        SetWord = PasswordProtect1.GetLockword()
		' ロックワードの確認
        ' Get LockWord
        Dim LockWord As String = "SIGMAGARVONO"
        'ロックワードが一致しない場合
        If SetWord <> LockWord Then
            If Language = True Then
                MsgBox("ロックワードが違います。")
            Else
                MsgBox("Lock WORD is different.")
            End If
            Return False
        End If

		'最初のコメントを消去 ADD 09.2.20
		FrameProgInfo.Visible = False

		' The info frame was hidden just above, so only the trial branch below can show it again.
		' A zero result takes the licensed or trial path; any other value goes to the unlock path.
		Ret = PasswordProtect1.QueryProtect
		If Ret = 0 Then
			' A remaining-days value of -1 marks full registration. Any other value is treated as
			' a trial and shown as the number of days left.
			DeviceCount = PasswordProtect1.QueryRemainDays

			If DeviceCount = -1 Then
				'正規登録
				SGLCESFlg = False
			Else
				'体験版
				If Me.Do_Processing(False) Then
					SGLCESFlg = False
				Else
					SGLCESFlg = True
					FrameProgInfo.Visible = True
					Timer2.Enabled = True
					LabelInfo.Text = "使用開始後30日以内に正規登録を行ってください。"
					If Language = False Then
						LabelInfo.Text = My.Resources.str580
					End If
					LabelDay.Text = "登録期限まで　あと" & DeviceCount & "日"
					If Language = False Then
						' The message is built from two resource strings around the day count. For
						' example, 12 days left gives str582 & "12" & str583.
						LabelDay.Text = My.Resources.str582 & DeviceCount & My.Resources.str583
					End If
					Me.Text = "GARVONO +PLUS (体験版)"
					If Language = False Then
						Me.Text = "GARVONO +PLUS (Trial version)"
					End If
				End If
			End If
			Return True
		Else
			' On this path SGLCESFlg is cleared before anything else. If Do_Processing(True)
			' succeeds, the dialog is not shown.
			SGLCESFlg = False
			If Me.Do_Processing(True) Then
				Return True
			End If
			'アンロック→制限モード用ダイヤログを表示
			ProtectDialog.ShowDialog()
			' The frame flag is the opposite of the dialog's result. A successful unlock also
			' stops the trial-label blink.
			DispFrameProgInfoFlg = Not ProtectDialogReturn
			If ProtectDialogReturn = True Then
				Timer2.Enabled = False
				Return True
			Else
				Return False
			End If
		End If
		Exit Function
ErrCheck_Protect:
		MsgBox("[Check_Protect]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
	End Function

	''' <summary>
	''' Follows the same steps as Check_Protect, with its own protection object, its own info file
	''' and lock word, and Do_ProcessingSGLCES in place of Do_Processing. Unlike Check_Protect, it
	''' never changes SGLCESFlg.
	''' </summary>
	Private Function Check_Protect_LCES() As Boolean
		'ポートのプロテクト有無をチェックして建屋TEST上がっていればプログラムに入る
		Dim DirForCheck As String
		Dim DeviceCount As Integer '実働デバイス数
		Dim Ret As Integer
		Dim RetComment As String
		Dim SetWord As String
		Dim strLock As String '情報保持ファイル名

        strLock = ""
        On Error GoTo ErrCheck_Protect_LCES
        ' Selects the same library as Check_Protect for the process bitness, but a different
        ' information file.
        If IntPtr.Size = 4 Then
            PasswordProtectLCES.DllFileName = "ProFuncNET32.dll"
            strLock = "ProInfoLCES32.dll"
        End If
        If IntPtr.Size = 8 Then
            PasswordProtectLCES.DllFileName = "ProFuncNET64.dll"
            strLock = "ProInfoLCES64.dll"
        End If

        ' Initialize
        Ret = PasswordProtectLCES.Initialize("GARVONO.exe", strLock)
        ' Uses the same start-up codes and messages as Check_Protect. A nonzero code always
        ' returns False.
        If (Ret <> 0) Then
            If Language = True Then
                Select Case Ret
                    Case -1
                        MessageBox.Show("プロテクトキットを使用できません。")
                    Case 1
                        MessageBox.Show("プロテクトキットが作動していません。")
                    Case 2
                        MessageBox.Show("情報保持ファイルの読み込みエラーです。")
                    Case 3
                        MessageBox.Show("ロックワードが不正です。")
                    Case 4
                        MessageBox.Show("ローカルディスクで実行してください。")
                    Case 5
                        MessageBox.Show("エラーです。")
                End Select
            Else
                Select Case Ret
                    Case -1
                        MessageBox.Show("Cannot use the Protectkit.")
                    Case 1
                        MessageBox.Show("The Protectkit is not operating.")
                    Case 2
                        MessageBox.Show("The reading error of a protection file.")
                    Case 3
                        MessageBox.Show("Lock WORD is incorrect.")
                    Case 4
                        MessageBox.Show("Please perform by a local disk.")
                    Case 5
                        MessageBox.Show("Error")
                End Select
            End If
            Return False
        End If

        SetWord = PasswordProtectLCES.GetLockword()
		' ロックワードの確認
        ' Get LockWord
        Dim LockWord As String = "SIGMAGARVONOSGLCES"
		'ロックワードが一致しない場合
		If SetWord <> LockWord Then
			If Language = True Then
				MsgBox("ロックワードが違います。")
			Else
                MsgBox("Lock WORD is different.")
            End If
            Return False
		End If

		'最初のコメントを消去 ADD 09.2.20
		FrameProgInfo.Visible = False

		Ret = PasswordProtectLCES.QueryProtect
		If Ret = 0 Then
			DeviceCount = PasswordProtectLCES.QueryRemainDays

			' A result of -1 means fully registered, and nothing is changed. Any other value is
			' the number of trial days left.
			If DeviceCount = -1 Then
				'正規登録
			Else
				'体験版
				If Me.Do_ProcessingSGLCES(False) Then
				Else
					FrameProgInfo.Visible = True
					Timer2.Enabled = True
					LabelInfo.Text = "使用開始後30日以内に正規登録を行ってください。"
					If Language = False Then
						LabelInfo.Text = My.Resources.str580
					End If
					LabelDay.Text = "登録期限まで　あと" & DeviceCount & "日"
					If Language = False Then
						LabelDay.Text = My.Resources.str582 & DeviceCount & My.Resources.str583
					End If
					Me.Text = "GARVONO +PLUS (体験版)"
					If Language = False Then
						Me.Text = "GARVONO +PLUS (Trial version)"
					End If
				End If
			End If
			Return True
		Else
			' Unlike Check_Protect, SGLCESFlg is left as it was before this attempt and before the
			' dialog.
			If Me.Do_ProcessingSGLCES(True) Then
				Return True
			End If
			'アンロック→制限モード用ダイヤログを表示
			ProtectDialog.ShowDialog()
			DispFrameProgInfoFlg = Not ProtectDialogReturn
			If ProtectDialogReturn = True Then
				Timer2.Enabled = False
				Return True
			Else
				Return False
			End If
		End If
		Exit Function
ErrCheck_Protect_LCES:
		MsgBox("[Check_Protect_LCES]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
	End Function

	''' <summary>
	''' Blinks the info label with a long-on, short-off rhythm. A tick with Tim_Protect True shows
	''' the label and sets the next wait to 1500 ms. The following tick hides it for 500 ms, because
	''' the flag flips at the end of each tick.
	''' </summary>
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		If Tim_Protect = True Then
			Timer2.Interval = 1500
		Else
			Timer2.Interval = 500
		End If
		LabelInfo.Visible = Tim_Protect
		Tim_Protect = Not Tim_Protect
	End Sub

	''' <summary>
	''' Copies every setting of controller slot FromNo in FromVar into slot ToNo of ToVar, element
	''' by element. Slots in the same object work too. Only axes 1 to 8 are copied, so any axis
	''' index 0 in the target keeps its value.
	''' </summary>
	Private Sub CopyEnvController(ByRef ToVar As EnvControllerClass, ByRef ToNo As Short, ByRef FromVar As EnvControllerClass, ByRef FromNo As Short)
		Dim axisno As Short
		ToVar.AnsMode(ToNo) = FromVar.AnsMode(FromNo)
		ToVar.AxisNum(ToNo) = FromVar.AxisNum(FromNo)
		ToVar.Check_Mode(ToNo) = FromVar.Check_Mode(FromNo)
		ToVar.Check_Str(ToNo) = FromVar.Check_Str(FromNo)
		ToVar.CmdTimeOut(ToNo) = FromVar.CmdTimeOut(FromNo)
		ToVar.ControllerType(ToNo) = FromVar.ControllerType(FromNo)
		ToVar.ControllerName(ToNo) = FromVar.ControllerName(FromNo) 'G3 Add 16.5.31
		ToVar.ExeBit(ToNo) = FromVar.ExeBit(FromNo)
		ToVar.Hosei(ToNo) = FromVar.Hosei(FromNo)
		ToVar.IOmode(ToNo) = FromVar.IOmode(FromNo)
		ToVar.IOsign(ToNo) = FromVar.IOsign(FromNo)
		ToVar.StopTimeOut(ToNo) = FromVar.StopTimeOut(FromNo)
		ToVar.Test_Str(ToNo) = FromVar.Test_Str(FromNo)
		ToVar.Trigger(ToNo) = FromVar.Trigger(FromNo)
		' The per-axis fields are two-dimensional (slot, axis), so each field is copied for each
		' of the eight axes.
		For axisno = 1 To 8
			ToVar.AxisName(ToNo, axisno) = FromVar.AxisName(FromNo, axisno)
			ToVar.Connect(ToNo, axisno) = FromVar.Connect(FromNo, axisno)
			ToVar.DefaultPulse(ToNo, axisno) = FromVar.DefaultPulse(FromNo, axisno)
			ToVar.Dist(ToNo, axisno) = FromVar.Dist(FromNo, axisno)
			ToVar.ExeCPos(ToNo, axisno) = FromVar.ExeCPos(FromNo, axisno)
			ToVar.ExeCurrent(ToNo, axisno) = FromVar.ExeCurrent(FromNo, axisno)
			ToVar.ExeDir(ToNo, axisno) = FromVar.ExeDir(FromNo, axisno)
			ToVar.ExeIniPos(ToNo, axisno) = FromVar.ExeIniPos(FromNo, axisno)
			ToVar.ExePoint(ToNo, axisno) = FromVar.ExePoint(FromNo, axisno)
			ToVar.ExeTurn(ToNo, axisno) = FromVar.ExeTurn(FromNo, axisno)
			ToVar.LsLev(ToNo, axisno) = FromVar.LsLev(FromNo, axisno)
			ToVar.MaxSpeed(ToNo, axisno) = FromVar.MaxSpeed(FromNo, axisno)
			ToVar.MinSpeed(ToNo, axisno) = FromVar.MinSpeed(FromNo, axisno)
			ToVar.Pitch(ToNo, axisno) = FromVar.Pitch(FromNo, axisno)
			ToVar.PulseRate(ToNo, axisno) = FromVar.PulseRate(FromNo, axisno)
			ToVar.Range(ToNo, axisno) = FromVar.Range(FromNo, axisno)
			ToVar.RateSpeed(ToNo, axisno) = FromVar.RateSpeed(FromNo, axisno)
			ToVar.Resolution(ToNo, axisno) = FromVar.Resolution(FromNo, axisno)
			ToVar.RevDiv(ToNo, axisno) = FromVar.RevDiv(FromNo, axisno)
			ToVar.RevOrigin(ToNo, axisno) = FromVar.RevOrigin(FromNo, axisno)
			ToVar.SetPos(ToNo, axisno) = FromVar.SetPos(FromNo, axisno)
			ToVar.Speed1(ToNo, axisno) = FromVar.Speed1(FromNo, axisno)
			ToVar.Speed2(ToNo, axisno) = FromVar.Speed2(FromNo, axisno)
			ToVar.Speed3(ToNo, axisno) = FromVar.Speed3(FromNo, axisno)
			ToVar.Speed4(ToNo, axisno) = FromVar.Speed4(FromNo, axisno)
			ToVar.Sync(ToNo, axisno) = FromVar.Sync(FromNo, axisno)
			ToVar.Turn(ToNo, axisno) = FromVar.Turn(FromNo, axisno)
			ToVar.unit(ToNo, axisno) = FromVar.unit(FromNo, axisno)
		Next axisno
	End Sub

	''' <summary>
	''' Starts as True and turns False when any active device of kind 1 has a controller type that
	''' is not allowed. The loop does not stop early, so all 32 device slots are checked each time.
	''' </summary>
	Private Function CheckControllerUsable() As Boolean
		Dim usable As Boolean = True

		Dim devno As Short
		For devno = 1 To 32
			' The device's Dev_Env entry selects which environment controller slot gives the type.
			If DeviceList(devno) = True And DeviceList.Dev_kind(devno) = 1 Then
				Select Case EnvController.ControllerType(DeviceList.Dev_Env(devno))
					'カスタム
					Case &H4
						usable = False
					' Types 62 to 69 are allowed only when SHOT3xxBioFlg is True. Type &H4 is
					' never allowed.
					Case 62, 63, 64, 65, 66, 67, 68, 69
						If SHOT3xxBioFlg = False Then
							usable = False
						End If
				End Select
			End If
		Next
		Return usable
	End Function
End Class
