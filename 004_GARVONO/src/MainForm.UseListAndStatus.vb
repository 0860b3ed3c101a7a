' Fills MainForm's device list, the procedure ("use") list and the status panels from the shared
' DeviceList and ExeProc data. Load_MainData and Load_ProcData build the two ListViews.
' Chg_ListViewUse refreshes the detail frames for the use-list entry held in SelItem2, and
' Del_DevListU removes one. DspDevCnt tallies devices by kind and interface, while Stop_Operation,
' Set_MesCnt and Timer1_Tick set control states. Device slots are 1-based, up to 32, and the loops
' treat them as packed: they stop at the first slot whose Dev_Cnt is False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft
Imports LangInt.LanguageControl
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Shows the settings of the device behind the selected use-list entry. Init_Info runs first to
	''' hide all four info frames, so only the frame for the current device kind is visible
	''' afterward.
	''' </summary>
	Private Sub Chg_ListViewUse()
		
		Dim DevNum As Short
		Dim i As Short
		' Double so the product of per-axis point counts cannot overflow a Short.
		Dim MesSum As Double
		
		MesSum = 1
		
		Init_Info()
		
		' Get_ExeList(SelItem2, True) gives the procedure group and the False form gives the slot
		' in it. Exe_Tbl maps that pair to a DeviceList index.
		DevNum = ExeProc(Get_ExeList(SelItem2, True)).Exe_Tbl(Get_ExeList(SelItem2, False))
		
		 'コントローラー (計測器、コントローラー以外はサポ外)
		If DeviceList.Dev_kind(DevNum) = 1 Then 
			' Axes 1 to 4 map to the _0 to _3 text boxes. Each axis either shows its settings or
			' is filled with dashes when not connected.
			For i = 1 To 4
				
				If EnvController.Connect(DeviceList.Dev_Env(DevNum), i) = True Then
					' Marks 50 to 53 show only the minimum speed. Other controllers show a
					' combined string, e.g. min 100, max 2000, rate 50 gives "S100F2000R50".
					If DeviceList.Dev_Mark(DevNum) = 50 Or DeviceList.Dev_Mark(DevNum) = 51 Or DeviceList.Dev_Mark(DevNum) = 52 Or DeviceList.Dev_Mark(DevNum) = 53 Then 
						If i = 1 Then
							_TextSpeed_0.Text = EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i)
						ElseIf i = 2 Then 
							_TextSpeed_1.Text = EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i)
						ElseIf i = 3 Then 
							_TextSpeed_2.Text = EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i)
						ElseIf i = 4 Then 
							_TextSpeed_3.Text = EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i)
						End If
					Else
						If i = 1 Then
							_TextSpeed_0.Text = "S" & EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i) & "F" & EnvController.MaxSpeed(DeviceList.Dev_Env(DevNum), i) & "R" & EnvController.RateSpeed(DeviceList.Dev_Env(DevNum), i)
						ElseIf i = 2 Then 
							_TextSpeed_1.Text = "S" & EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i) & "F" & EnvController.MaxSpeed(DeviceList.Dev_Env(DevNum), i) & "R" & EnvController.RateSpeed(DeviceList.Dev_Env(DevNum), i)
						ElseIf i = 3 Then 
							_TextSpeed_2.Text = "S" & EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i) & "F" & EnvController.MaxSpeed(DeviceList.Dev_Env(DevNum), i) & "R" & EnvController.RateSpeed(DeviceList.Dev_Env(DevNum), i)
						ElseIf i = 4 Then 
							_TextSpeed_3.Text = "S" & EnvController.MinSpeed(DeviceList.Dev_Env(DevNum), i) & "F" & EnvController.MaxSpeed(DeviceList.Dev_Env(DevNum), i) & "R" & EnvController.RateSpeed(DeviceList.Dev_Env(DevNum), i)
						End If
					End If
					
					
					If i = 1 Then
						_TextMove_0.Text = EnvController.Dist(DeviceList.Dev_Env(DevNum), i)
						_TextPitch_0.Text = EnvController.Pitch(DeviceList.Dev_Env(DevNum), i)
					ElseIf i = 2 Then 
						_TextMove_1.Text = EnvController.Dist(DeviceList.Dev_Env(DevNum), i)
						_TextPitch_1.Text = EnvController.Pitch(DeviceList.Dev_Env(DevNum), i)
					ElseIf i = 3 Then 
						_TextMove_2.Text = EnvController.Dist(DeviceList.Dev_Env(DevNum), i)
						_TextPitch_2.Text = EnvController.Pitch(DeviceList.Dev_Env(DevNum), i)
					ElseIf i = 4 Then 
						_TextMove_3.Text = EnvController.Dist(DeviceList.Dev_Env(DevNum), i)
						_TextPitch_3.Text = EnvController.Pitch(DeviceList.Dev_Env(DevNum), i)
					End If
					
					
					' Group 2 multiplies the points: MesSum starts at 1 and each connected axis
					' with a nonzero ExePoint multiplies it by ExePoint+1. Axes with 4 and 2
					' points give 1*5*3 = 15. Other groups count connected axes instead.
					If Get_ExeList(SelItem2, True) = 2 Then
						If EnvController.ExePoint(DeviceList.Dev_Env(DevNum), i) <> 0 Then
							MesSum = MesSum * (EnvController.ExePoint(DeviceList.Dev_Env(DevNum), i) + 1)
						End If
					Else 
						If EnvController.Connect(DeviceList.Dev_Env(DevNum), i) = True Then
							MesSum = MesSum + 1
						End If
					End If
				Else
					
					' 非表示設定
					If i = 1 Then
						_TextSpeed_0.Text = "---------------"
						_TextMove_0.Text = "---------------"
						_TextPitch_0.Text = "---------------"
						
					ElseIf i = 2 Then 
						_TextSpeed_1.Text = "---------------"
						_TextMove_1.Text = "---------------"
						_TextPitch_1.Text = "---------------"
						
					ElseIf i = 3 Then 
						_TextSpeed_2.Text = "---------------"
						_TextMove_2.Text = "---------------"
						_TextPitch_2.Text = "---------------"
						
					ElseIf i = 4 Then 
						_TextSpeed_3.Text = "---------------"
						_TextMove_3.Text = "---------------"
						_TextPitch_3.Text = "---------------"
						
					End If
				End If
			Next i
			
			'コントローラー特殊対応
			If DeviceList.Dev_Mark(DevNum) = 6 Or DeviceList.Dev_Mark(DevNum) = 7 Or DeviceList.Dev_Mark(DevNum) = 24 Or DeviceList.Dev_Mark(DevNum) = 9 Or DeviceList.Dev_Mark(DevNum) = 10 Or DeviceList.Dev_Mark(DevNum) = 11 Or DeviceList.Dev_Mark(DevNum) = 15 Or DeviceList.Dev_Mark(DevNum) = 60 Or DeviceList.Dev_Mark(DevNum) = 61 Then 
				FrameTrgIO.Visible = True
				If EnvController.Trigger(DeviceList.Dev_Env(DevNum)) = True Then
					ShapeTrg.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
				Else
					ShapeTrg.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
				End If
				
				If EnvController.IOsign(DeviceList.Dev_Env(DevNum)) <> 0 Then
					ShapeIO.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
				Else
					ShapeIO.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
				End If
				TextIO.Text = EnvController.IOsign(DeviceList.Dev_Env(DevNum))
			Else
				FrameTrgIO.Visible = False
			End If
			
			' Undoes the starting value of 1 for the counting case. Three connected axes give
			' 1+3-1 = 3, and none gives 0. Group 2 keeps the 1, so with no nonzero points it shows
			' 1.
			If Get_ExeList(SelItem2, True) <> 2 Then
				MesSum = MesSum - 1
			End If
			
			TextMesNum.Text = MesSum
			
		ElseIf DeviceList.Dev_kind(DevNum) = 2 Then 
			TextSokutei.Text = EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(DevNum))
			TextReTryNum.Text = EnvKeisoku.Retry_Num(DeviceList.Dev_Env(DevNum))
			TextReTryS.Text = EnvKeisoku.Retry_Interval(DeviceList.Dev_Env(DevNum))
			TextDummy.Text = EnvKeisoku.Dummy_Num(DeviceList.Dev_Env(DevNum))
			TextDataDiv.Text = EnvKeisoku.Data_Div(DeviceList.Dev_Env(DevNum))
			If EnvKeisoku.Edit_Enable(DeviceList.Dev_Env(DevNum)) = True Then
				If Language Then
					TextDataEdit.Text = "する"
				Else
					TextDataEdit.Text = My.Resources.str140
				End If
			Else 
				If Language Then
					TextDataEdit.Text = "しない"
				Else
					TextDataEdit.Text = My.Resources.str141
				End If
			End If
			TextEditStart.Text = EnvKeisoku.Edit_Start(DeviceList.Dev_Env(DevNum))
			TextEditLength.Text = EnvKeisoku.Edit_Length(DeviceList.Dev_Env(DevNum))
		ElseIf DeviceList.Dev_kind(DevNum) = 3 Then 
			TextSeigyo.Text = EnvSeigyo.Wrt_Str(DeviceList.Dev_Env(DevNum))
			TextKakunin.Text = EnvSeigyo.Red_Str(DeviceList.Dev_Env(DevNum))
			TextTaiki.Text = EnvSeigyo.Wait_Time(DeviceList.Dev_Env(DevNum))
		ElseIf DeviceList.Dev_kind(DevNum) = 4 Then 
			TextSokutei.Text = EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(DevNum))
			TextReTryNum.Text = EnvKeisoku.Retry_Num(DeviceList.Dev_Env(DevNum))
			TextReTryS.Text = EnvKeisoku.Retry_Interval(DeviceList.Dev_Env(DevNum))
			TextDummy.Text = EnvKeisoku.Dummy_Num(DeviceList.Dev_Env(DevNum))
			TextDataDiv.Text = EnvKeisoku.Data_Div(DeviceList.Dev_Env(DevNum))
			If EnvKeisoku.Edit_Enable(DeviceList.Dev_Env(DevNum)) = True Then
				If Language Then
					TextDataEdit.Text = "する"
				Else
					TextDataEdit.Text = My.Resources.str140
				End If
			Else 
				If Language Then
					TextDataEdit.Text = "しない"
				Else
					TextDataEdit.Text = My.Resources.str141
				End If
			End If
			TextEditStart.Text = EnvKeisoku.Edit_Start(DeviceList.Dev_Env(DevNum))
			TextEditLength.Text = EnvKeisoku.Edit_Length(DeviceList.Dev_Env(DevNum))
		End If
		
		' Kind 4 reuses frame _1, the one kind 2 uses, titled with the device name. TextKakunin
		' and Label9 end up visible in both branches.
		If DeviceList.Dev_kind(DevNum) = 4 Then
			TextKakunin.Visible = True
			Label9.Visible = True
			_FrameInfo_1.Text = DeviceList.Dev_Name(DevNum)
			_FrameInfo_1.Visible = True
		Else
			TextKakunin.Visible = True
			Label9.Visible = True
			' Only device kinds 1 to 4 have a frame. For any other kind, all frames stay
			' hidden.
			If DevNum >= 1 Then
				If DeviceList.Dev_kind(DevNum) = 1 Then
					_FrameInfo_0.Text = DeviceList.Dev_Name(DevNum)
					_FrameInfo_0.Visible = True
				ElseIf DeviceList.Dev_kind(DevNum) = 2 Then 
					_FrameInfo_1.Text = DeviceList.Dev_Name(DevNum)
					_FrameInfo_1.Visible = True
				ElseIf DeviceList.Dev_kind(DevNum) = 3 Then 
					_FrameInfo_2.Text = DeviceList.Dev_Name(DevNum)
					_FrameInfo_2.Visible = True
				ElseIf DeviceList.Dev_kind(DevNum) = 4 Then 
					_FrameInfo_3.Text = DeviceList.Dev_Name(DevNum)
					_FrameInfo_3.Visible = True
				End If
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Deletes a use-list entry by its row number. Both position parts must be nonzero, or an error
	''' box is shown and nothing changes.
	''' </summary>
	Private Sub Del_DevListU(ByRef DelNum As Short)
		
		Dim i As Short
		Dim p1 As Short
		Dim p2 As Short
		
		p1 = Get_ExeList(DelNum, True)
		p2 = Get_ExeList(DelNum, False)
		
		If p1 <> 0 And p2 <> 0 Then
			' For group 2 entries, the mark linked to the row is cleared through Set_ExeMark
			' before Set_ExeProc gets the position pair. A zero from Get_MarkList means there is
			' no mark to clear.
			If p1 = 2 Then
				i = Get_MarkList(DelNum)
				If i <> 0 Then Set_ExeMark(i, False)
			End If
			Set_ExeProc(p1, p2)
		Else
			If Language Then
				MsgBox("削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1058, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Adds one ListView1 row per registered device in slot order, with image index 0 to 4 for
	''' kinds 1 to 5, then passes the slot to Set_MainStatus and Set_SGObj. ListX is shared with
	''' those calls.
	''' </summary>
	Private Sub Load_MainData()
		Dim i As Short
		For i = 1 To 32
			
			' An unused slot ends the scan, so devices after a gap are never listed.
			If DeviceList.Dev_Cnt(i) = False Then Exit For
			
			If DeviceList.Dev_kind(i) = 2 Then
				ListX = ListView1.Items.Add("計測器", 1)
			ElseIf DeviceList.Dev_kind(i) = 1 Then 
				ListX = ListView1.Items.Add("ｺﾝﾄﾛｰﾗ", 0)
			ElseIf DeviceList.Dev_kind(i) = 3 Then 
				ListX = ListView1.Items.Add("制御器", 2)
			ElseIf DeviceList.Dev_kind(i) = 4 Then 
				ListX = ListView1.Items.Add("輝度計", 3)
			ElseIf DeviceList.Dev_kind(i) = 5 Then 
				ListX = ListView1.Items.Add("外部機器", 4)
			End If
			
			Set_MainStatus(i)
			
			Set_SGObj(i)
			
		Next 
	End Sub
	
	''' <summary>
	''' Rebuilds ListViewUse from the three ExeProc groups in order 1, 2, 3, each over its first
	''' Exe_Cnt entries. The group number becomes ExPos in Set_ProcStatus.
	''' </summary>
	Private Sub Load_ProcData()
		Dim i As Short
		Dim j As Short
		
		For i = 1 To 3
			For j = 1 To ExeProc(i).Exe_Cnt
				Set_ProcStatus(ExeProc(i).Exe_Tbl(j), i, ExeProc(i).Exe_Wait(j))
			Next 
		Next 
	End Sub
	
	
	Private Sub Init_Info()
		_FrameInfo_0.Visible = False
		_FrameInfo_1.Visible = False
		_FrameInfo_2.Visible = False
		_FrameInfo_3.Visible = False
	End Sub
	
	'**************************************************************************
	' 動作手順データの設定
	'**************************************************************************
	Private Sub Set_ProcStatus(ByRef SetNo As Short, ByRef ExPos As Short, ByRef Interval As Short)
		
		Dim d As DevListClass
		
		' d is a local reference to the shared DeviceList. Setting it to Nothing at the end only
		' clears this variable.
		d = DeviceList
		
		If SetNo <> 0 Then
			' Only kinds 1 to 4 create a row, with image index kind-1. ListU is reassigned only in
			' these branches.
			If d.Dev_kind(SetNo) = 1 Then
				ListU = ListViewUse.Items.Add(d.Dev_Name(SetNo), 0)
			ElseIf DeviceList.Dev_kind(SetNo) = 2 Then 
				ListU = ListViewUse.Items.Add(d.Dev_Name(SetNo), 1)
			ElseIf DeviceList.Dev_kind(SetNo) = 3 Then 
				ListU = ListViewUse.Items.Add(d.Dev_Name(SetNo), 2)
			ElseIf DeviceList.Dev_kind(SetNo) = 4 Then 
				ListU = ListViewUse.Items.Add(d.Dev_Name(SetNo), 3)
			End If
			
			' A new item holds just its own text, so SubItems.Count is 1 and the Insert branches
			' fill columns 1 to 4 in order. Column 1 is the interface and column 2 the port. For
			' example, Dev_IF 2 with Dev_No 5 gives "GPIB" and "Address5".
			If d.Dev_IF(SetNo) = 1 Then
				If ListU.SubItems.Count > 1 Then
					ListU.SubItems(1).Text = "RS232C"
				Else
					ListU.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "RS232C"))
				End If
				If ListU.SubItems.Count > 2 Then
					ListU.SubItems(2).Text = "COM" & d.Dev_No(SetNo)
				Else
					ListU.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "COM" & d.Dev_No(SetNo)))
				End If
			ElseIf d.Dev_IF(SetNo) = 2 Then 
				If ListU.SubItems.Count > 1 Then
					ListU.SubItems(1).Text = "GPIB"
				Else
					ListU.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "GPIB"))
				End If
				If ListU.SubItems.Count > 2 Then
					ListU.SubItems(2).Text = "Address" & d.Dev_No(SetNo)
				Else
					ListU.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Address" & d.Dev_No(SetNo)))
				End If
			ElseIf d.Dev_IF(SetNo) = 3 Then 
				If ListU.SubItems.Count > 1 Then
					ListU.SubItems(1).Text = "USB"
				Else
					ListU.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "USB"))
				End If
				If ListU.SubItems.Count > 2 Then
					ListU.SubItems(2).Text = "ID" & d.Dev_No(SetNo)
				Else
					ListU.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "ID" & d.Dev_No(SetNo)))
				End If
				
			ElseIf d.Dev_IF(SetNo) = 4 Then 
				If ListU.SubItems.Count > 1 Then
					ListU.SubItems(1).Text = "LAN"
				Else
					ListU.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "LAN"))
				End If
				If ListU.SubItems.Count > 2 Then
					ListU.SubItems(2).Text = "LAN1"
				Else
					ListU.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "LAN1"))
				End If
			Else
				If ListU.SubItems.Count > 1 Then
					ListU.SubItems(1).Text = "Unknown"
				Else
					ListU.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
				End If
				If ListU.SubItems.Count > 2 Then
					ListU.SubItems(2).Text = "Unknown"
				Else
					ListU.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
				End If
			End If
			
			' Column 3 gets one label for group 1, another for group 3, and a third for every
			' other group. Only that third case turns the row's text blue (&HFF0000 in BGR).
			If ExPos = 1 Then
				If Language Then
					If ListU.SubItems.Count > 3 Then
						ListU.SubItems(3).Text = "開始"
					Else
						ListU.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "開始"))
					End If
				Else
					If ListU.SubItems.Count > 3 Then
						ListU.SubItems(3).Text = My.Resources.str179
					Else
						ListU.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, My.Resources.str179))
					End If
				End If
			ElseIf ExPos = 3 Then 
				If Language Then
					If ListU.SubItems.Count > 3 Then
						ListU.SubItems(3).Text = "終了"
					Else
						ListU.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "終了"))
					End If
				Else
					If ListU.SubItems.Count > 3 Then
						ListU.SubItems(3).Text = My.Resources.str180
					Else
						ListU.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, My.Resources.str180))
					End If
				End If
			Else
				If Language Then
					If ListU.SubItems.Count > 3 Then
						ListU.SubItems(3).Text = "計測"
					Else
						ListU.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "計測"))
					End If
				Else
					If ListU.SubItems.Count > 3 Then
						ListU.SubItems(3).Text = My.Resources.str181
					Else
						ListU.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, My.Resources.str181))
					End If
				End If
				ListU.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
			End If
			
			' Column 4 shows the wait interval passed in from ExeProc.
			If ListU.SubItems.Count > 4 Then
				ListU.SubItems(4).Text = Interval
			Else
				ListU.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CStr(Interval)))
			End If
			
			
		End If
		
		d = Nothing
		
	End Sub
	
	''' <summary>
	''' Only Mes_Mode 1 shows the count and allows editing it. Any other mode shows "---" and
	''' disables the box.
	''' </summary>
	Private Sub Set_MesCnt()
		If Mes_Mode = 1 Then
			TextCnt.Text = CStr(Mes_Cnt)
			TextCnt.Enabled = True
		Else
			TextCnt.Text = "---"
			TextCnt.Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' Flips Msg_Flg on each tick, so LabelMsg is shown on one tick and hidden on the next and
	''' blinks at the timer interval.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		
		If Msg_Flg = True Then
			LabelMsg.Visible = True
		Else
			LabelMsg.Visible = False
		End If
		Msg_Flg = Not Msg_Flg
		
	End Sub
	
	''' <summary>
	''' Mode enables or disables the editing controls and menus as a group. StageMode governs only
	''' CommandStage, so the stage button can stay usable while everything else is locked.
	''' </summary>
	Private Sub Stop_Operation(ByRef Mode As Boolean, ByRef StageMode As Boolean)
		
		SSTab1.TabPages(0).Enabled = Mode
		AddCommand.Enabled = Mode
		DelCommand.Enabled = Mode
		ClearCommand.Enabled = Mode
		CommandEnv.Enabled = Mode
		CommandStage.Enabled = StageMode
		CommandRefFile.Enabled = Mode
		ComboFunc.Enabled = Mode
		TextCnt.Enabled = Mode
		
		_OptionForm_0.Enabled = Mode
		_OptionForm_1.Enabled = Mode
		_OptionForm_2.Enabled = Mode
		
		Mnu_Env.Visible = Mode
		Mnu_File.Visible = Mode
		
		' Runs after CommandRefFile was set from Mode, so when _OptionForm_0 is checked the
		' reference-file button stays disabled even with Mode True.
		If _OptionForm_0.Checked = True Then
			CommandRefFile.Enabled = False
		End If
		
	End Sub
	
	''' <summary>
	''' Counts registered devices by kind and by interface and writes the totals to the status
	''' boxes. Dev_State 1 counts as enabled.
	''' </summary>
	Public Sub DspDevCnt()
		
		Dim RS232cCnt As Short
		Dim GpibCnt As Short
		Dim UsbCnt As Short
		Dim LanCnt As Short
		Dim Mark_Cnt As Short
		Dim Mark_ENCnt As Short
		Dim Keisoku_Cnt As Short
		Dim Keisoku_ENCnt As Short
		Dim Seigyo_Cnt As Short
		Dim Seigyo_ENCnt As Short
		Dim i As Short
		
		For i = 1 To 32
			
			If DeviceList.Dev_Cnt(i) = False Then Exit For
			
			If DeviceList.Dev_kind(i) = 1 Then
				Mark_Cnt = Mark_Cnt + 1
				
				If DeviceList.Dev_State(i) = 1 Then
					Mark_ENCnt = Mark_ENCnt + 1
				End If
				
			ElseIf DeviceList.Dev_kind(i) = 2 Then 
				Keisoku_Cnt = Keisoku_Cnt + 1
				
				If DeviceList.Dev_State(i) = 1 Then
					Keisoku_ENCnt = Keisoku_ENCnt + 1
				End If
				
			ElseIf DeviceList.Dev_kind(i) = 3 Then 
				Seigyo_Cnt = Seigyo_Cnt + 1
				
				If DeviceList.Dev_State(i) = 1 Then
					Seigyo_ENCnt = Seigyo_ENCnt + 1
				End If
				
			ElseIf DeviceList.Dev_kind(i) = 4 Then 
				' Kind 4 is added to the Keisoku totals together with kind 2. Kind 5 adds to no
				' kind total.
				Keisoku_Cnt = Keisoku_Cnt + 1
				If DeviceList.Dev_State(i) = 1 Then
					Keisoku_ENCnt = Keisoku_ENCnt + 1
					
				End If
			End If
			
			
			' Interface totals count enabled devices only, of any kind. For example, an enabled
			' RS232C controller, a disabled GPIB kind-2 device and an enabled USB kind-4 device
			' give Mark 1/1, Keisoku 2/1, RS232C 1, GPIB 0 and USB 1.
			If DeviceList.Dev_State(i) = 1 Then
				If DeviceList.Dev_IF(i) = 1 Then
					RS232cCnt = RS232cCnt + 1
				ElseIf DeviceList.Dev_IF(i) = 2 Then 
					GpibCnt = GpibCnt + 1
				ElseIf DeviceList.Dev_IF(i) = 3 Then 
					UsbCnt = UsbCnt + 1
				ElseIf DeviceList.Dev_IF(i) = 4 Then 
					LanCnt = LanCnt + 1
				End If
			End If
			
		Next 
		
		TextCntMark.Text = CStr(Mark_Cnt)
		TextCntEnableMark.Text = CStr(Mark_ENCnt)
		TextCntKeisoku.Text = CStr(Keisoku_Cnt)
		TextCntEnableKeisoku.Text = CStr(Keisoku_ENCnt)
		TextCntSeigyo.Text = CStr(Seigyo_Cnt)
		TextCntEnableSeigyo.Text = CStr(Seigyo_ENCnt)
		
		TextCntRS232C.Text = CStr(RS232cCnt)
		TextCntGPIB.Text = CStr(GpibCnt)
		TextCntUSB.Text = CStr(UsbCnt)
		TextCntLAN.Text = CStr(LanCnt)
		
	End Sub
End Class
