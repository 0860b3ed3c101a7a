' Runs the program-directed measurement tab of the main form. It rebuilds the device run list on
' tab entry, edits the run tables from the add, delete, clear and environment buttons, picks the
' output format and file, and drives a measurement run. ListViewUse is rebuilt from process data
' by Load_ProcData and Init_Info whenever ExeProc or ExeMark change, so the rows stay in step with
' those tables. SelItem2 holds the selected row, 1-based, with 0 meaning none, and is shared by
' every row handler. OutputFormat and OutputFile, set by the option buttons and file box, decide
' what StartMes_Click writes.
Option Strict Off
Option Explicit On

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Choosing tab 1 hides the progress info frame and stops Timer2; any other tab brings them
    ''' back only when DispFrameProgInfoFlg is set. For tab 1, KeisokuType selects the setup: 0
    ''' rebuilds the device run list, 1 prepares Excel-directed measurement, and 2 prepares the
    ''' sheet grid.
    ''' </summary>
    Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        Dim Cnt As Short
        Dim Ret As Short
        If SSTab1.SelectedIndex = 1 Then
            FrameProgInfo.Visible = False
            Timer2.Enabled = False
            StartExcel.Visible = True
        ElseIf DispFrameProgInfoFlg Then
            FrameProgInfo.Visible = True
            Timer2.Enabled = True
        End If

        Select Case SSTab1.SelectedIndex
            Case 0
                Mnu_DeviceFile_Load.Enabled = True
                Mnu_DeviceFile_Save.Enabled = True

            Case 1
                If KeisokuType = 0 Then
                    Mnu_DeviceFile_Load.Enabled = False
                    Mnu_DeviceFile_Save.Enabled = False
                    ' MsgProgramTabClick marks a pending warning; if Check_Exe_Comm now succeeds,
                    ' the flag is cleared and no prompt is shown.
                    If MsgProgramTabClick = True Then
                        If Check_Exe_Comm() Then
                            MsgProgramTabClick = False
                        End If
                    End If
                    If MsgProgramTabClick = True Then
                        If Language Then
                            Ret = MsgBox("通信接続していない機器があります。" & vbCrLf & "ﾌﾟﾛｸﾞﾗﾑ指示計測の設定を初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title)
                        Else
                            Ret = MsgBox(My.Resources.str1045 & vbCrLf & My.Resources.str1046, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title)
                        End If
                        If Ret = MsgBoxResult.Yes Then
                            'V2.0.2.1+✡（初期化できないときのメッセージ）
                            If Check_Form() Or Check_Term() Then
                                If Language Then
                                    MsgBox("ステージ操作画面またはターミナルが使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1047, MsgBoxStyle.Critical, My.Application.Info.Title)
                                End If
                                ' Clearing the flag and leaving the Select here also skips the
                                ' list reload below, so the run list stays as it was.
                                MsgProgramTabClick = False
                                Exit Select
                                'V2.0.2.1-✡
                            End If

                            ' The For bound is read once before the loop, so removing index 0
                            ' Count times empties the list; for example, 3 rows give three
                            ' RemoveAt(0) calls.
                            For Cnt = 1 To ListViewUse.Items.Count
                                ListViewUse.Items.RemoveAt(0)
                            Next
                            Call Init_Info()

                            _FrameInfo_3.Visible = True
                            SelItem2 = 0

                            ' Resetting ExeProc and ExeMark to empty discards the whole run
                            ' configuration, not just the visible rows.
                            Call Set_ExeProc(0, 0)
                            Call Set_ExeMark(0, False)
                        End If
                        MsgProgramTabClick = False
                    End If
                    ' Whether or not a reset happened, the list is rebuilt from process data so it
                    ' matches ExeProc.
                    For Cnt = 1 To ListViewUse.Items.Count
                        ListViewUse.Items.RemoveAt(0)
                    Next
                    Call Load_ProcData()
                    Call Init_Info()
                    _FrameInfo_3.Visible = True
                    SelItem2 = 0
                ElseIf KeisokuType = 1 Then
                    Mnu_DeviceFile_Load.Enabled = False
                    Mnu_DeviceFile_Save.Enabled = False

                    ' Same pattern as the program case, but uses CheckExcelComm, and a Yes answer
                    ' resets the plan through InitPlan.
                    If MsgExcelTabClick = True Then
                        If CheckExcelComm() Then
                            MsgExcelTabClick = False
                        End If
                    End If
                    If MsgExcelTabClick = True Then
                        If Language Then
                            Ret = MsgBox("通信接続していない機器があります。" & vbCrLf & "Excel指示計測の設定を初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title)
                        Else
                            Ret = MsgBox(My.Resources.str1045 & vbCrLf & My.Resources.str1048, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title)
                        End If
                        If Ret = MsgBoxResult.Yes Then
                            InitPlan()
                        End If
                        MsgExcelTabClick = False
                    End If
                End If

        End Select
        If SSTab1.SelectedIndex = 1 Then
            If KeisokuType = 1 Then
                ReadyExcelMeasTab()
                Me.Show()
            ElseIf KeisokuType = 2 Then
                Call ReadyCmbDevice()
                Call ReadyDGVGrid_CL4()
                ' The grid cursor goes to column 1, row 0, and sheet 0 becomes current;
                ' OldInstSheetNo = -1 makes the old and current sheet numbers differ before the
                ' range display and row/column refresh.
                DGVSheet.CurrentCell = DGVSheet(1, 0)
                CurInstSheetNo = 0
                OldInstSheetNo = -1
                ReadyRangeDisp()
                ' The speed-up button is enabled only when stdExcel.UseCellTblFlg is set.
                CmdSpeedUp.Enabled = stdExcel.UseCellTblFlg
                GridSheetRwClChange()
            End If
        End If


    End Sub

    ''' <summary>
    ''' A double-click acts exactly like pressing the environment button for the selected row.
    ''' </summary>
    Private Sub ListViewUse_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListViewUse.DoubleClick
        Call CommandEnv_Click(CommandEnv, New System.EventArgs())
    End Sub

    Private Sub ListViewUse_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewUse.ItemSelectionChanged
        If e.IsSelected Then
            ' SelItem2 is 1-based so that 0 can mean no selection; for example, the third row
            ' (ItemIndex 2) gives 3, and the delete handler subtracts 1 to get back to a list
            ' index.
            SelItem2 = e.ItemIndex + 1
            Call Chg_ListViewUse()
        Else
            SelItem2 = 0
        End If
    End Sub

    Private Sub _OptionForm_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptionForm_0.CheckedChanged
        If _OptionForm_0.Checked Then
            ' Format 0 writes no file, so the browse button and file box are disabled and the file
            ' name is cleared.
            OutputFormat = 0
            CommandRefFile.Enabled = False
            TextFile.Enabled = False
            OutputFile = ""
            TextFile.Text = ""
        End If
    End Sub

    Private Sub _OptionForm_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptionForm_1.CheckedChanged
        If _OptionForm_1.Checked Then
            OutputFormat = 1
            CommandRefFile.Enabled = True
            ' Changing format clears the file name, so a path picked for another format is not
            ' reused.
            OutputFile = ""
            TextFile.Text = OutputFile
        End If
    End Sub

    Private Sub _OptionForm_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptionForm_2.CheckedChanged
        If _OptionForm_2.Checked Then
            OutputFormat = 2
            Dim RetB As Boolean
            RetB = ExcelCheck()
            If RetB = False Then
                'ﾒｯｾｰｼﾞ「Excelがインストールされていないため、Excelは選択できません。」
                If Language Then
                    MsgBox("Excelがインストールされていないため、Excelは選択できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1049, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ' When Excel is missing, the Excel option is disabled and the text option is
                ' checked; that raises its handler, which sets OutputFormat to 1.
                _OptionForm_2.Enabled = False
                _OptionForm_1.Checked = True
            Else
                CommandRefFile.Enabled = True
                OutputFile = ""
                TextFile.Text = OutputFile
            End If
        End If
    End Sub

    Private Sub CommandRefFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandRefFile.Click
        Dim res As Object

        ' For format 0 the filter keeps its previous value; the browse button is disabled in that
        ' format.
        If OutputFormat = 1 Then
            CDlOpen.Filter = "Text(*.txt) | *.txt"
        ElseIf OutputFormat = 2 Then
            CDlOpen.Filter = "Excel(*.xls;*.xlsx;*.xlsm;*.xlsb) | *.xls;*.xlsx;*.xlsm;*.xlsb"
        Else
            'ﾌｧｲﾙを作成しない
        End If
        If Language Then
            CDlOpen.Title = "開く"
        Else
            CDlOpen.Title = My.Resources.str575
        End If
        CDlOpen.FileName = TextFile.Text

        ' res is an Object compared with DialogResult.OK under Option Strict Off. On OK the path
        ' goes into both TextFile and OutputFile; any other result leaves both unchanged.
        res = CDlOpen.ShowDialog()
        If res = System.Windows.Forms.DialogResult.OK Then
            TextFile.Text = CDlOpen.FileName
            OutputFile = TextFile.Text
        End If
    End Sub

    Private Sub AddCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddCommand.Click
        Dim DevNo As Short
        Dim ExeNo As Short

        ' The last execution position and interval are fed into the dialog and saved back after it
        ' closes, whatever it returns, so the next add starts from them.
        DeviceUseDialog.ExePosition = Sv_ExePosition
        DeviceUseDialog.Interval = Sv_Interval
        DeviceUseDialog.ShowDialog()
        Sv_ExePosition = DeviceUseDialog.ExePosition
        Sv_Interval = DeviceUseDialog.Interval

        ' SelDevListNo is 0-based and DevNo is 1-based, so a SelDevListNo of -1 gives DevNo 0,
        ' which adds nothing.
        DevNo = DeviceUseDialog.SelDevListNo + 1
        ExeNo = DeviceUseDialog.ExePosition

        With DeviceList
            If DevNo <> 0 Then
                Call Set_ProcStatus(DevNo, ExeNo, DeviceUseDialog.Interval)
                ' Exe_Tbl and Exe_Wait use 1-based slots; with Exe_Cnt = 2 the device and interval
                ' go into slot 3, and only then does the count become 3, so both writes use the
                ' same slot.
                ExeProc(ExeNo).Exe_Tbl(ExeProc(ExeNo).Exe_Cnt + 1) = DevNo
                ExeProc(ExeNo).Exe_Wait(ExeProc(ExeNo).Exe_Cnt + 1) = DeviceUseDialog.Interval
                ExeProc(ExeNo).Exe_Cnt = ExeProc(ExeNo).Exe_Cnt + 1
                '指示順位
                If ExeNo = 2 And DeviceList.Dev_kind(DevNo) = 1 Then      '計測
                    ' Only a Dev_kind 1 device added at position 2 also gets an ExeMark entry,
                    ' appended the same 1-based way with Mark_Stat starting False.
                    ExeMark.Mark_Tbl(ExeMark.Mark_Cnt + 1) = DevNo
                    ExeMark.Mark_Stat(ExeMark.Mark_Cnt + 1) = False
                    ExeMark.Mark_Cnt = ExeMark.Mark_Cnt + 1
                End If
            End If
        End With

        Call Init_Info()
        _FrameInfo_3.Visible = True ''情報フレーム
        SelItem2 = 0

        '並べ替えメニュー機能
        listViewItemSorter.Column = 3
        ' Sorts on column 3 as text, ascending when Language is set and descending otherwise.
        listViewItemSorter.Mode = ListViewItemComparer.ComparerMode.String
        If Language Then
            listViewItemSorter.Order = System.Windows.Forms.SortOrder.Ascending
        Else
            listViewItemSorter.Order = System.Windows.Forms.SortOrder.Descending
        End If

        'ListViewのソートメソッドを呼び出す
        ListViewUse.Sort()
    End Sub

    Private Sub DelCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DelCommand.Click

        ' A selected row is required; SelItem2 is 1-based, with 0 meaning none.
        If SelItem2 = 0 Or ListViewUse.Items.Count = 0 Then Exit Sub
        'メッセージボックス　「削除しますか？」
        If Language Then
            If MsgBox("削除しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1001, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If

        ' Deletion is refused while Check_Form or Check_Term reports the stage form or terminal in
        ' use, as the message states.
        If Check_Form() Or Check_Term() Then
            If Language Then
                MsgBox("ステージ操作画面またはターミナルが使用中のため削除できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1040, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        ' The table entry is removed first using the 1-based number, then the row at SelItem2 - 1;
        ' for example, SelItem2 = 2 removes list index 1.
        Call Del_DevListU(SelItem2)
        ListViewUse.Items.RemoveAt(SelItem2 - 1)

        Call Init_Info()
        _FrameInfo_3.Visible = True ''情報フレーム
        SelItem2 = 0
    End Sub

    Private Sub ClearCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClearCommand.Click
        Dim Cnt As Short

        ' An empty list returns at once, with no prompt.
        If ListViewUse.Items.Count = 0 Then Exit Sub
        If Language Then
            If MsgBox("初期化しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1002, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If

        If Check_Form() Or Check_Term() Then
            If Language Then
                MsgBox("ステージ操作画面またはターミナルが使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1047, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        For Cnt = 1 To ListViewUse.Items.Count
            ListViewUse.Items.RemoveAt(0)
        Next
        Call Init_Info()
        _FrameInfo_3.Visible = True ''情報フレーム
        SelItem2 = 0

        ' Unlike delete, clearing also resets ExeProc and ExeMark, so the run tables match the
        ' now-empty list.
        Call Set_ExeProc(0, 0)
        Call Set_ExeMark(0, False)
    End Sub

    Private Sub CommandEnv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandEnv.Click
        Dim Cnt As Short
        Dim DevNo As Short

        If SelItem2 = 0 Or ListViewUse.Items.Count = 0 Then Exit Sub
        ' Get_ExeList maps the 1-based row to a process number (True) and a slot in that process's
        ' Exe_Tbl (False); the device number stored in that slot is used.
        DevNo = ExeProc(Get_ExeList(SelItem2, True)).Exe_Tbl(Get_ExeList(SelItem2, False))

        Call Dsp_SetEnv(DevNo, True, Get_ExeList(SelItem2, True), Get_ExeList(SelItem2, False))

        'クラスの情報を手動操作のCTLに反映する
        If DeviceList.Dev_kind(DevNo) = 1 Then
            ' For a Dev_kind 1 device, all eight MarkCtl entries (0 to 7) under the device's
            ' Dev_Env are pointed at DevNo.
            For Cnt = 0 To 7
                MarkCtl(DeviceList.Dev_Env(DevNo), Cnt).DevListNo = DevNo
            Next Cnt
        End If

        Call Chg_ListViewUse()

        ' After editing, the list is rebuilt from process data and the selection reset, since the
        ' edited settings may change the rows.
        For Cnt = 1 To ListViewUse.Items.Count
            ListViewUse.Items.RemoveAt(0)
        Next
        Call Load_ProcData()
        Call Init_Info()
        _FrameInfo_3.Visible = True ''情報フレーム
        SelItem2 = 0
        ListViewUse.Focus()
    End Sub

    Private Sub CommandStage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandStage.Click
        Dim DevNo As Short
        ' All three stage forms are built on every click, but at most one is shown.
        Dim SGFormStd As New AxisCtlForm
        Dim SGFormECC As New AxisCtlECCForm
        Dim SGFormRMC As New AxisCtlRMCForm

        If SelItem2 = 0 Or ListViewUse.Items.Count = 0 Then Exit Sub
        DevNo = ExeProc(Get_ExeList(SelItem2, True)).Exe_Tbl(Get_ExeList(SelItem2, False))
        If DeviceList.Dev_kind(DevNo) <> 1 Then
            If Language Then
                MsgBox("選択された機器はコントローラではありません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1050, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        ' Dev_State 0 or 2 is treated as not connected; any other state passes.
        If DeviceList.Dev_State(DevNo) = 0 Or DeviceList.Dev_State(DevNo) = 2 Then
            If Language Then
                MsgBox("通信が接続状態ではありません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1039, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        ' SGForm(DevNo) records that a stage form is open for this device and is set before Show,
        ' so a second click opens nothing more. A Dev_Mark of 0 also opens nothing.
        If SGForm(DevNo) = False And DeviceList.Dev_Mark(DevNo) <> 0 Then
            SGForm(DevNo) = True
            ' Mark 76 and mark 77 each get their own form; otherwise AxisCtlType for the device's
            ' Dev_Env picks the standard form (False) or the shared GraphicAxisCtlForm instance.
            If DeviceList.Dev_Mark(DevNo) = 76 Then
                SGFormECC.ListNum = DevNo
                SGFormECC.Show()
            ElseIf DeviceList.Dev_Mark(DevNo) = 77 Then
                SGFormRMC.ListNum = DevNo
                SGFormRMC.Show()
            ElseIf GraphicAxisCtl.AxisCtlType(DeviceList.Dev_Env(DevNo)) = False Then
                SGFormStd.ListNum = DevNo
                SGFormStd.Show()
            Else
                GraphicAxisCtlForm.ListNum = DevNo
                GraphicAxisCtlForm.Show()
            End If
        End If
    End Sub

    Private Sub ComboFunc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboFunc.SelectedIndexChanged
        ' Entries 0 and 1 are both single measurement (Mes_Mode 1) and differ only in
        ' Mes_MarkLink; entry 2 is continuous (Mes_Mode 2). Set_MesCnt then runs for the new mode.
        Select Case ComboFunc.SelectedIndex
            Case 0 '計測
                Mes_Mode = 1  '一回計測
                Mes_MarkLink = False
            Case 1
                Mes_Mode = 1  '一回計測
                Mes_MarkLink = True
            Case 2 '連続計測
                Mes_Mode = 2
                Mes_MarkLink = False
        End Select
        Call Set_MesCnt()
    End Sub

    Private Sub TextCnt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextCnt.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Only entry 0 accepts a typed count. For example, "0" or "1000" is rejected, the previous
        ' Mes_Cnt is put back, and Cancel keeps focus in the box, while "12" sets Mes_Cnt to 12.
        If ComboFunc.SelectedIndex = 0 Then
            If Not IsNumeric(TextCnt.Text) Or Val(TextCnt.Text) < 1 Or Val(TextCnt.Text) > 999 Then
                If Language Then
                    MsgBox("回数 = 1 ～ 999", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str156 & " = 1 -> 999", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                TextCnt.Text = CStr(Mes_Cnt)
                Cancel = True
            Else
                Cancel = False
                Mes_Cnt = TextCnt.Text
            End If
        Else
            ' In the other modes the count is forced to 1 without checking the text.
            Cancel = False
            Mes_Cnt = 1
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextFile_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextFile.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Keeps OutputFile in step with a typed path; this validation passes the incoming Cancel
        ' value through unchanged.
        OutputFile = TextFile.Text

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Three checks must pass before any state changes: a non-empty run list, Check_Exe_Comm, and
    ''' CheckPitchBai. Each later step returning False jumps to Error_FINISH.
    ''' </summary>
    Private Sub StartMes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StartMes.Click

        'ListビューにデータがあるかCheck
        If ListViewUse.Items.Count = 0 Then
            If Language Then
                MsgBox("計測する機器が登録されていません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1051, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        '接続機器がStartOKかCheck
        If Check_Exe_Comm() = False Then
            If Language Then
                MsgBox("通信できない機器が存在します。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1052, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        ' 指示本数一致の確認
        If CheckPitchBai() = False Then
            Exit Sub
        End If

        ' Exe_Stop is cleared before the loop, which leaves early once it becomes True.
        Exe_Stop = False
        StopMes.Enabled = True
        StartMes.Enabled = False
        Timer_Flg = True

        HighSpeedFlg = False '定速処理のタイマ管理フラグ＝開始

        Timer1.Enabled = True

        ' Single mode calls Stop_Operation(False, False); continuous mode calls
        ' Stop_Operation(False, True).
        If Mes_Mode = 1 Then
            Call Stop_Operation(False, False)
        Else
            Call Stop_Operation(False, True)
        End If

        LabelMesTitle.Visible = True
        LabelMesCnt.Visible = True
        DspMesCnt = 0
        LabelMesCnt.Text = CStr(DspMesCnt)

        ' The measurement file is opened on every single run, but in continuous mode only while
        ' Manual_Mes_Flg is False. Setting it True after the first open makes later continuous
        ' starts skip Open_File and this Set_Start_Data call.
        If Mes_Mode = 1 Or (Mes_Mode = 2 And Manual_Mes_Flg = False) Then
            '計測ファイルオープン
            If Open_File() = False Then GoTo Error_FINISH
            Call Set_Start_Data(0)
            '最初のver.1.0.0.2+☆
            If Mes_Mode = 2 Then
                Manual_Mes_Flg = True
            End If
        End If

        Dim Cnt As Short
        Dim MesMode As Short
        Dim InitPosiFlg As Short


        ' MesMode holds the repeat count: Mes_Cnt in single mode, 1 in continuous mode. Only
        ' single mode calls Exe_StartEnd, with flag 1 before the loop and flag 3 after it.
        If Mes_Mode = 1 Then
            MesMode = Mes_Cnt
            InitPosiFlg = 1
            If Exe_StartEnd(InitPosiFlg) = False Then GoTo Error_FINISH
        Else
            MesMode = 1
        End If
        InitPosiFlg = 2
        If Exe_GetIniPos(InitPosiFlg) = False Then GoTo Error_FINISH

        ' Each pass resets start data and measures; Exe_SetIniPos runs between passes but not
        ' after the last. For example, Mes_Cnt = 3 gives three measurements and two position
        ' resets. Exe_Stop is checked at the end of each pass.
        For Cnt = 1 To MesMode
            Call Set_Start_Data(0)
            ' -----------------------------------------------
            '   計測処理
            ' -----------------------------------------------
            InitPosiFlg = 2
            If Exe_Mesure(InitPosiFlg) = False Then GoTo Error_FINISH
            If Cnt <> MesMode Then
                InitPosiFlg = 2
                If Exe_SetIniPos(InitPosiFlg) = False Then GoTo Error_FINISH
            End If
            If Exe_Stop = True Then Exit For
        Next Cnt
        Call Set_Start_Data(0)
        If Mes_Mode = 1 Then
            InitPosiFlg = 3
            If Exe_StartEnd(InitPosiFlg) = False Then GoTo Error_FINISH
        End If

        ' Beeps at 1000 Hz for 3000 ms.
        If BeepSound Then
            System.Console.Beep(1000, 3000)
        End If

        Timer1.Enabled = False
        LabelMsg.Visible = False
        LabelMesTitle.Visible = False
        LabelMesCnt.Visible = False

        ' Single mode ends with Stop_Operation(True, True), closes the file and reports
        ' completion. Continuous mode does not close the file here and leaves both Start and Stop
        ' enabled.
        If Mes_Mode = 1 Then
            Call Stop_Operation(True, True)
        Else
            Call Stop_Operation(False, True)
        End If

        If Mes_Mode = 1 Then
            If Close_File() = False Then GoTo Error_FINISH
            Start_MarkList(False)
            If Language Then
                MsgBox("計測が終了しました。", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1053, MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, My.Application.Info.Title)
            End If
        End If

        If Mes_Mode = 1 Then
            StopMes.Enabled = False
            StartMes.Enabled = True
        ElseIf Mes_Mode = 2 Then
            StopMes.Enabled = True
            StartMes.Enabled = True
        End If

        HighSpeedFlg = False '定速処理のタイマ管理フラグ＝開始
        Exit Sub
' Any failed step lands here. Excel objects are released when OutputFormat is 2, buttons and
' labels return to idle, and Stop_Operation(True, True) runs as at the end of a single run.
Error_FINISH:
        If Language Then
            MsgBox("計測処理でエラーが発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1054, MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        Start_MarkList(False)
        If OutputFormat = 2 Then
            Exl_ObjNothing()
        End If
        StopMes.Enabled = False
        StartMes.Enabled = True
        Timer1.Enabled = False
        LabelMsg.Visible = False
        LabelMesTitle.Visible = False
        LabelMesCnt.Visible = False

        Call Stop_Operation(True, True)

        HighSpeedFlg = False '定速処理のタイマ管理フラグ＝開始
    End Sub

End Class
