' Drives the Excel-instruction tab of the main form: it starts and stops measurement runs, resets
' the plan, writes checkbox, text and combo choices straight into the shared Plan structure, and
' maintains the list of measurement devices. ListMeasDev, the parallel index array ListMeasDevT
' with its count LMDTix, and the UsedFlg marks in UsableMeasT are kept in step by the Add, Default
' and Delete handlers. Each of those calls SetPlanMT once the list has changed, and Add and Delete
' then renumber the " #n" suffixes. CmbFGridT and CmbMarkDev are floating combos laid over a grid
' cell or a label; picking an item or leaving the combo hides it again. Set_MainStatus fills one
' device row of ListView1 from DeviceList.
Option Strict Off
Option Explicit On
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region "停止ボタン"
    '--------------------------------------------------------------------------------
    '   機能：中止ボタン処理
    '   戻値：なし
    '   備考：なし
    '
    '   2012/10/03
    '--------------------------------------------------------------------------------
    Private Sub StopMes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopMes.Click
        ' The stop flag is raised before the timer is disabled and before Stop_Operation runs, so
        ' it is already set during the whole stop sequence.
        Exe_Stop = True
        Timer1.Enabled = False          'ログ記録タイマディセーブル
        LabelMsg.Visible = False        '計測中　表示用ラベル非表示
        LabelMesTitle.Visible = False   '測定タイトル表示用ラベル非表示
        LabelMesCnt.Visible = False     '測定回数表示用ラベル非表示
        Stop_Operation(True, True)      '中止処理
        ' For any other Mes_Mode the handler ends after Stop_Operation, leaving the buttons, the
        ' log file and the mark list as they are.
        If Mes_Mode = 2 Then            '単一測定の時
            Manual_Mes_Flg = False
            StopMes.Enabled = False     '終了ボタン押下不可
            StartMes.Enabled = True     '開始ボタン押下可
            Close_File()                '計測ログファイルクローズ
            Start_MarkList(False)             'マークリスト表示
            ' Language True selects the hard-coded Japanese text; otherwise the resource string is
            ' shown. The same switch appears in several handlers below.
            If Language Then
                Call MsgBox("計測が終了しました。", MsgBoxStyle.Information, My.Application.Info.Title)
            Else
                Call MsgBox(My.Resources.str1053, MsgBoxStyle.Information, My.Application.Info.Title)
            End If
        End If
    End Sub
#End Region

#Region "[Excel Start]ボタンクリック"
    '------------------------------------------------------------------------------------------------
    '    機能：[Excel Start]ボタンクリック
    '    戻値：なし
    '    備考：
    '------------------------------------------------------------------------------------------------
    Private Sub StartExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StartExcel.Click
        ' BakFlg is only filled and read when Plan.type is 2; for other plan types it stays
        ' unused.
        Dim BakFlg As Boolean
        '開始するのにやり残しがあるとuserがいやでしょう
        If CheckExcelMeas() Then
            ' A one-point plan (type 2) runs with MultiSheet forced off, and the user's setting is
            ' put back once StartMeas returns, so the checkbox choice survives the run.
            If Plan.type = 2 Then
                'ワンポイント(単一測定の場合)
                BakFlg = Plan.MultiSheet
                Plan.MultiSheet = False                     'Multi-sheetではない
            End If
            ' HighSpeedFlg is cleared both before and after StartMeas, so a run started from this
            ' button begins in normal mode and leaves the flag false afterwards.
            HighSpeedFlg = False
            StartMeas()
            HighSpeedFlg = False
            If Plan.type = 2 Then
                Plan.MultiSheet = BakFlg
            End If
        End If
    End Sub
#End Region


#Region "[Excel]-[フレームExcel]-[Clear]ボタンクリック"
    '------------------------------------------------------------------------------------------------
    '    機能：[Excel]-[フレームExcel]-[Clear]ボタンクリック
    '    戻値：なし
    '    備考：
    '
    '------------------------------------------------------------------------------------------------
    Private Sub CmdExcelClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExcelClear.Click
        If Language Then
            ' Cancel leaves everything untouched; only OK continues into the reset below.
            If MsgBox("初期化しますか？", vbOKCancel + vbCritical + vbQuestion, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        Else
            If MsgBox(My.Resources.str1002, vbOKCancel + vbCritical + vbQuestion, My.Application.Info.Title) = MsgBoxResult.Cancel Then Exit Sub
        End If
        '全てのデータを初期化する
        InitPlan()                  '各構造体の初期化
        ' Runs after InitPlan so the tab's controls are rebuilt from the freshly reset Plan rather
        ' than from the old values.
        ReadyExcelMeasTab()         'LoadDevice...すると初期値になるよ....
    End Sub
#End Region

#Region "Excel Sheet/File.Multi Sheet One File　checkbox"
    '--------------------------------------------------------------------------------
    '   機能：Excel Sheet/File.Multi Sheet One File　checkbox CHG
    '   戻り：なし
    '   備考：
    '
    '   2012/10/03
    '--------------------------------------------------------------------------------

    Private Sub ChkMultiSheet_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkMultiSheet.CheckStateChanged
        ' CheckState 0 is Unchecked; both Checked and Indeterminate turn MultiSheet on.
        If ChkMultiSheet.CheckState = 0 Then
            Plan.MultiSheet = False
        Else
            Plan.MultiSheet = True
        End If
    End Sub
#End Region
#Region "Excel File Return Start Position checkbox"
    '--------------------------------------------------------------------------------
    '   機能：Excel File Return Start Position checkbox CHG
    '   戻り：なし
    '   備考：
    '
    '   2012/10/03
    '--------------------------------------------------------------------------------
    Private Sub ChkReturnStartPos_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkReturnStartPos.CheckStateChanged
        ' When unchecked, the clear-start-position label and its two option buttons are only
        ' disabled; their checked state is kept for when the box is ticked again.
        If ChkReturnStartPos.CheckState = 0 Then
            '何度でも=する(面倒なんだもん)
            Plan.ReturnToStartPosition = False
            LblClearStartPos.Enabled = False
            _OptClearStartPos_0.Enabled = False
            _OptClearStartPos_1.Enabled = False
        Else
            Plan.ReturnToStartPosition = True
            LblClearStartPos.Enabled = True
            _OptClearStartPos_0.Enabled = True
            _OptClearStartPos_1.Enabled = True
        End If
    End Sub
#End Region

#Region "Excel Disp error message checkbox"
    '--------------------------------------------------------------------------------
    '   機能：Excel Disp error message checkbox　CHG
    '   戻り：なし
    '   備考：
    '
    '   2012/10/03
    '--------------------------------------------------------------------------------

    Private Sub ChkDispErrMsg_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkDispErrMsg.CheckStateChanged
        ' Only the flag changes here; no other control depends on this checkbox.
        If ChkDispErrMsg.CheckState = 0 Then
            'でも=する(maybe,書き込み回数削減のため)
            PlanDispErrFlg = False
        Else
            PlanDispErrFlg = True
        End If
    End Sub
#End Region


#Region "[]combo idx変更イベント"
    ''' <summary>
    ''' The grid column of DGV.CurrentCell picks the Plan.Axis entry to change, so the combo must be
    ''' opened over the cell being edited.
    ''' </summary>
    Private Sub CmbFGridT_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFGridT.SelectedIndexChanged
        Dim Dev_IX As Short

        ' Item 0 is the "none" entry: all four index fields become -1 and the cell shows that
        ' item's text.
        If CmbFGridT.SelectedIndex = 0 Then
            Plan.Axis(DGV.CurrentCell.ColumnIndex).DevIx = -1
            Plan.Axis(DGV.CurrentCell.ColumnIndex).EnvIx = -1
            Plan.Axis(DGV.CurrentCell.ColumnIndex).AxisIx = -1
            Plan.Axis(DGV.CurrentCell.ColumnIndex).DevType = -1
            DGV.CurrentCell.Value = CmbFGridT.Text
            CmbFGridT.Visible = False
        Else
            ' Because of that leading entry, device items are offset by one. For example,
            ' SelectedIndex 3 takes UsableDevT(2) as the whole axis setting.
            Dev_IX = CmbFGridT.SelectedIndex - 1
            'evravio.dll always chkしてるよ
            Plan.Axis(DGV.CurrentCell.ColumnIndex) = UsableDevT(Dev_IX)
            DGV.CurrentCell.Value = CmbFGridT.Text
            CmbFGridT.Visible = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Losing focus only hides the combo, so an abandoned edit leaves the cell and Plan.Axis
    ''' unchanged.
    ''' </summary>
    Private Sub CmbFGridT_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFGridT.Leave
        CmbFGridT.Visible = False
    End Sub


    'xls指示書の設定に於いて全量測定項目を設定
    '(計算式)追加部
    Private Sub CmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAdd.Click
        Dim i As Short
        Dim Name As String
        Dim AliasCnt As Short
        ' After the modal list dialog closes, the last list entry is selected, and SetPlanMT runs
        ' before the suffixes are renumbered.
        FrmMeasList.ShowDialog()
        ListMeasDev.SelectedIndex = ListMeasDev.Items.Count - 1
        SetPlanMT()
        ' Renumbering strips the last " #" suffix from each entry and appends its 1-based
        ' position. For example, "DMM - COM3 #5" at index 1 has " #" at position 11, so Mid keeps
        ' "DMM - COM3" and the entry becomes "DMM - COM3 #2". An entry with no suffix simply gets
        ' one added.
        For i = 0 To ListMeasDev.Items.Count - 1    '別名の重複チェック
            AliasCnt = InStrRev(ListMeasDev.Items(i).ToString, " #", , CompareMethod.Binary)
            If AliasCnt = 0 Then
                Name = ListMeasDev.Items(i).ToString
            Else
                Name = Mid(ListMeasDev.Items(i).ToString, 1, AliasCnt - 1)
            End If
            ' + binds tighter than &, so i + 1 is added before concatenation; i = 0 yields " #1",
            ' not " #01".
            Name = Name & " #" & i + 1
            ListMeasDev.Items(i) = Name
        Next
    End Sub
    '--------------------------------------------------------------------------------
    '   機能：測定項目設定、デフォルト設定
    '   戻値：なし
    '   備考：なし
    '--------------------------------------------------------------------------------
    Private Sub CmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDefault.Click

        Dim j, YC_IDX As Short
        Dim Name As String

        ' The list, LMDTix and ListMeasDevT are rebuilt together from scratch, so entry n of the
        ' list always matches ListMeasDevT(n) after this loop.
        ListMeasDev.Items.Clear()   'リストボックスクリア
        LMDTix = 0
        For j = 0 To UMTcnt - 1
            ListMeasDevT(LMDTix) = UsableMeasT(j).Idx
            ' Every usable measurement device is added and marked used, so the default list
            ' contains all of them in UsableMeasT order.
            UsableMeasT(j).UsedFlg = True
            LMDTix = LMDTix + 1
            YC_IDX = UsableMeasT(j).Idx                                         'xls指示書の設定に於いて全量測定項目を設定 ↓ここから
            Name = DeviceList.Dev_Name(YC_IDX) & " - "
            ' Interface codes 1 to 3 append a port label built from Dev_No. For example, code 2
            ' with Dev_No 3 gives "name - GPIB@3 #1" for the first entry. Codes 4, 5 and any other
            ' value append nothing, so those names end in " - ".
            Select Case DeviceList.Dev_IF(YC_IDX)
                Case 1               'RS232
                    Name = Name & "COM" & CStr(DeviceList.Dev_No(YC_IDX))
                Case 2               'GPIB
                    Name = Name & "GPIB@" & CStr(DeviceList.Dev_No(YC_IDX))
                Case 3               'USB
                    Name = Name & "USB@" & CStr(DeviceList.Dev_No(YC_IDX))
                Case 4
                Case 5
            End Select
            Name = Name & " #" & j + 1                                          'ここまで
            ListMeasDev.Items.Add(Name)
        Next
        ' Selecting item 0 raises SelectedIndexChanged, which enables CmdDelete; with an empty
        ' list the button is disabled explicitly below instead.
        If ListMeasDev.Items.Count > 0 Then
            ListMeasDev.SelectedIndex = 0
        End If
        SetPlanMT()
        If ListMeasDev.Items.Count = 0 Then
            CmdDelete.Enabled = False
        End If
    End Sub

#Region "[削除]ボタンクリック"
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        Dim i As Short
        Dim j As Short
        Dim Name As String
        Dim AliasCnt As Short
        ' j is the selected position in both ListMeasDev and ListMeasDevT; the delete button is
        ' disabled whenever the list becomes empty.
        j = ListMeasDev.SelectedIndex
        ' Every UsableMeasT entry whose Idx matches the removed slot has its UsedFlg cleared, so
        ' that device can be picked again.
        For i = 0 To UBound(UsableMeasT)        'デバイスの使用フラグをリセット
            If ListMeasDevT(j) = UsableMeasT(i).Idx Then
                UsableMeasT(i).UsedFlg = False
            End If
        Next
        ' The list still holds the removed item here, hence the bound of Count - 2. For example,
        ' with 4 items and j = 1, slots 2 and 3 shift down to 1 and 2. Slot 3 keeps its old value,
        ' but the decrement of LMDTix puts it past the new end.
        For i = j To ListMeasDev.Items.Count - 2
            ListMeasDevT(i) = ListMeasDevT(i + 1)
        Next
        LMDTix = LMDTix - 1
        ListMeasDev.Items.RemoveAt(j)       'リストボックスから削除
        ' If the last entry was removed, the selection moves to the new last entry. For example, 4
        ' items with j = 3 leaves 3 items, and index 2 is selected. Removing the only entry gives
        ' SelectedIndex -1.
        If j = ListMeasDev.Items.Count Then
            ListMeasDev.SelectedIndex = ListMeasDev.Items.Count - 1
        Else
            ListMeasDev.SelectedIndex = j
        End If
        If ListMeasDev.Items.Count = 0 Then
            CmdDelete.Enabled = False
        End If
        ' SetPlanMT runs only after the array and the list agree again. The renumbering that
        ' follows keeps the suffixes consecutive, as in CmdAdd_Click.
        SetPlanMT()
        For i = 0 To ListMeasDev.Items.Count - 1    '別名の重複チェック
            AliasCnt = InStrRev(ListMeasDev.Items(i).ToString, " #", , CompareMethod.Binary)
            If AliasCnt = 0 Then
                Name = ListMeasDev.Items(i).ToString
            Else
                Name = Mid(ListMeasDev.Items(i).ToString, 1, AliasCnt - 1)
            End If
            Name = Name & " #" & i + 1
            ListMeasDev.Items(i) = Name
        Next
    End Sub
#End Region


    Private Sub CmdDevSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDevSet.Click
        Dim Dev_Idx As Short
        Dim i As Short
        ' The combo position is mapped through UsableDevList to a DeviceList index, so the combo
        ' order need not match DeviceList order.
        Dev_Idx = UsableDevList(CmbDevList.SelectedIndex)
        Call Dsp_SetEnv(Dev_Idx, False, 0, 0)
        With DeviceList
            ' For devices of kind 1, the eight MarkCtl entries 0 to 7 in the row chosen by the
            ' device's Dev_Env all get DevListNo set to this device.
            If .Dev_kind(Dev_Idx) = 1 Then
                For i = 0 To 7
                    MarkCtl(.Dev_Env(Dev_Idx), i).DevListNo = Dev_Idx
                Next
            End If
        End With
    End Sub

#Region " TxtInstFile"
    '--------------------------------------------------------------------------------
    '   機能：指示書ファイルの表示
    '   戻値：なし
    '   備考：
    '
    '   2012/10/15
    '--------------------------------------------------------------------------------
    Private Sub CmdInstFileRef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInstFileRef.Click
        Dim p As Short
        Dim ini_path_name As String     'Excel指示書パス

        ' Keeps the folder part of the current path, including the trailing backslash. For
        ' example, "C:\data\plan.xls" gives p = 8 and "C:\data\".
        p = InStrRev(InstCurPath, "\")
        ini_path_name = Mid(InstCurPath, 1, p)
        With CDlOpen
            If Language Then
                .Title = "Excel指示ファイルの選択"
                .Filter = "Excel指示ファイル (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb|すべてのファイル (*.*)|*.*"
            Else
                .Title = My.Resources.str1057
                .Filter = "Excel insruction file (*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb|All file (*.*)|*.*"
            End If
            .FilterIndex = 1
            .FileName = InstFile
            .InitialDirectory = ini_path_name
            .CheckFileExists = True
            .CheckPathExists = True
            ' Cancelling returns before any path or plan field is changed.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
        End With
        ' The chosen path is stored in three places plus the text box, so later browsing starts in
        ' the same folder.
        InstCurPath = CDlOpen.FileName      'パスも有効(そりゃそうだ^^;)
        InstFile = CDlOpen.FileName
        Plan.InstructionFileName = CDlOpen.FileName
        TxtInstFile.Text = CDlOpen.FileName
        '全部なかったことにする^^;
        Plan.AxesCount = 0
        For p = 0 To UBound(Plan.Axis)
            Plan.Axis(p).DevIx = -1
            Plan.Axis(p).AxisIx = -1
            Plan.Axis(p).EnvIx = -1
        Next p
        ' Both the form and the Excel frame show the wait cursor while ReadyFGridT runs, and both
        ' are reset afterwards.
        Cursor = Windows.Forms.Cursors.WaitCursor
        FrameExcel.Cursor = Windows.Forms.Cursors.WaitCursor
        ReadyFGridT()
        Cursor = Windows.Forms.Cursors.Default
        FrameExcel.Cursor = Windows.Forms.Cursors.Default
        ' Brings the form back to the front after the file dialog.
        Activate()
    End Sub

    Private Sub ListMeasDev_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListMeasDev.SelectedIndexChanged
        ' This only enables the button; disabling it is handled by the Default and Delete handlers
        ' when the list empties.
        If ListMeasDev.Items.Count > 0 Then
            CmdDelete.Enabled = True
        End If

    End Sub
    Private Sub TxtComment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtComment.TextChanged
        ' Plan.Comment follows the text box on every change, so no separate save step is needed
        ' for it.
        Plan.Comment = TxtComment.Text
    End Sub

    Private Sub TxtInstFile_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtInstFile.KeyDown
        ' Only SuppressKeyPress affects the control. It blocks Delete, Backspace and Insert, so
        ' the path cannot be edited by keyboard and changes through the browse button.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.Insert
                KeyCode = 0
                eventArgs.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub TxtInstFile_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtInstFile.KeyPress
        ' Every typed character is replaced by Chr(0) and marked handled. Together with the
        ' KeyDown handler, this keeps typing from altering the path.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
#End Region


    Private Sub TxtMark_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtMark.TextChanged
        ' Like the comment box, the mark strings are copied into Plan on every text change.
        Plan.MarkString = TxtMark.Text
    End Sub


    Private Sub TxtNoMark_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtNoMark.TextChanged
        Plan.NoMarkString = TxtNoMark.Text
    End Sub


    Private Sub CmbMarkDev_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbMarkDev.SelectedIndexChanged
        ' Item 0 means no mark device (-1). Other items use CmbMarkTbl at the same index, so that
        ' table must line up with the combo items, including entry 0.
        If CmbMarkDev.SelectedIndex = 0 Then
            Plan.MarkDevice = -1
        Else
            Plan.MarkDevice = CmbMarkTbl(CmbMarkDev.SelectedIndex).DevIx
        End If
        ' The label mirrors the choice and the combo hides, returning the display to label mode.
        LblMarkDev.Text = CmbMarkDev.Text
        CmbMarkDev.Visible = False
    End Sub

    Private Sub CmbMarkDev_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbMarkDev.Leave
        CmbMarkDev.Visible = False
    End Sub

    Private Sub CmbMeasType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbMeasType.SelectedIndexChanged
        ' Index 0 is a normal plan (type 1) and shows all the Excel options. Any other index is a
        ' one-point plan (type 2), which shows the mark device frame and hides the sheet,
        ' start-position and message options.
        If CmbMeasType.SelectedIndex = 0 Then
            '通常
            Plan.type = 1
            FrameMarkDev.Visible = False
            ChkMultiSheet.Visible = True
            ChkReturnStartPos.Visible = True
            ChkDispErrMsg.Visible = True
            ChkInstStartMsg.Visible = True
            _OptSave_1.Enabled = True
            LblClearStartPos.Visible = True
            _OptClearStartPos_0.Visible = True
            _OptClearStartPos_1.Visible = True
        Else
            'ワンポイント
            Plan.type = 2
            FrameMarkDev.Visible = True
            ChkMultiSheet.Visible = False
            ChkReturnStartPos.Visible = False
            ChkDispErrMsg.Visible = False
            ChkInstStartMsg.Visible = False
            ' _OptSave_1 is unavailable for one-point plans. If it was selected, the selection
            ' moves to _OptSave_0 so a disabled option is not left checked.
            _OptSave_1.Enabled = False
            If _OptSave_1.Checked Then
                _OptSave_0.Checked = True
            End If
            LblClearStartPos.Visible = False
            _OptClearStartPos_0.Visible = False
            _OptClearStartPos_1.Visible = False
        End If
    End Sub

    Private Sub LblMarkDev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblMarkDev.Click
        Dim i As Short

        ' The combo is laid exactly over the label so it looks like an in-place editor.
        CmbMarkDev.Top = LblMarkDev.Top
        CmbMarkDev.Left = LblMarkDev.Left

        ' Searches for the item matching the label text. If none matches, i ends equal to Count,
        ' and the first item is chosen with the label reset to it.
        For i = 0 To CmbMarkDev.Items.Count - 1
            If LblMarkDev.Text = CmbMarkDev.Items(i).ToString Then
                Exit For
            End If
        Next
        If i >= CmbMarkDev.Items.Count Then
            LblMarkDev.Text = CmbMarkDev.Items(0).ToString
            ' Changing SelectedIndex can raise SelectedIndexChanged, which writes Plan.MarkDevice
            ' and hides the combo. That is why the combo is made visible only afterwards.
            CmbMarkDev.SelectedIndex = 0
        Else
            CmbMarkDev.SelectedIndex = i
        End If
        CmbMarkDev.Visible = True
        CmbMarkDev.Focus()
    End Sub

    ''' <summary>
    ''' SetNo is a DeviceList index, and its ListView row is SetNo - 1; for example, device 3 fills
    ''' row 2. Columns hold name, alias, interface, port and state. Each is overwritten if present,
    ''' otherwise inserted, so repeated calls update the row instead of growing it.
    ''' </summary>
    Private Sub Set_MainStatus(ByRef SetNo As Short)
        With DeviceList
            ListView1.Items(SetNo - 1).Text = DeviceList.Dev_Name(SetNo)
            If ListView1.Items(SetNo - 1).SubItems.Count > 1 Then
                ListView1.Items(SetNo - 1).SubItems(1).Text = DeviceList.Dev_Alias(SetNo)
            Else
                ' Earlier columns always exist by this point, so an Insert at position k only
                ' happens when the count is exactly k, and it appends the column in order.
                ListView1.Items(SetNo - 1).SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, DeviceList.Dev_Alias(SetNo)))
            End If
            ' Interface codes 1 to 5 map to RS232C/COM, GPIB/Address, USB/ID, LAN and External;
            ' any other code shows "Unknown" in both columns.
            If .Dev_IF(SetNo) = 1 Then
                If ListView1.Items(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items(SetNo - 1).SubItems(2).Text = "RS232C"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "RS232C"))
                End If
                If ListView1.Items(SetNo - 1).SubItems.Count > 3 Then
                    ListView1.Items(SetNo - 1).SubItems(3).Text = "COM" & DeviceList.Dev_No(SetNo)
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "COM" & DeviceList.Dev_No(SetNo)))
                End If

            ElseIf .Dev_IF(SetNo) = 2 Then
                If ListView1.Items(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items(SetNo - 1).SubItems(2).Text = "GPIB"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "GPIB"))
                End If
                If ListView1.Items(SetNo - 1).SubItems.Count > 3 Then
                    ListView1.Items(SetNo - 1).SubItems(3).Text = "Address" & DeviceList.Dev_No(SetNo)
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Address" & DeviceList.Dev_No(SetNo)))
                End If

            ElseIf .Dev_IF(SetNo) = 3 Then 'display setting USB
                If ListView1.Items(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items(SetNo - 1).SubItems(2).Text = "USB"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "USB"))
                End If
                If ListView1.Items(SetNo - 1).SubItems.Count > 3 Then
                    ListView1.Items(SetNo - 1).SubItems(3).Text = "ID" & DeviceList.Dev_No(SetNo)
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "ID" & DeviceList.Dev_No(SetNo)))
                End If
            ElseIf .Dev_IF(SetNo) = 4 Then 'display setting LAN
                If ListView1.Items(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items(SetNo - 1).SubItems(2).Text = "LAN"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "LAN"))
                End If
                If ListView1.Items(SetNo - 1).SubItems.Count > 3 Then
                    ' The LAN port column is the fixed text "LAN1", whatever Dev_No holds.
                    ListView1.Items(SetNo - 1).SubItems(3).Text = "LAN1"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "LAN1"))
                End If
            ElseIf .Dev_IF(SetNo) = 5 Then   'display setting External
                If ListView1.Items(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items(SetNo - 1).SubItems(2).Text = "External"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "External"))
                End If
                If ListView1.Items(SetNo - 1).SubItems.Count > 3 Then
                    ListView1.Items(SetNo - 1).SubItems(3).Text = "External"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "External"))
                End If

            Else
                If ListView1.Items(SetNo - 1).SubItems.Count > 2 Then
                    ListView1.Items(SetNo - 1).SubItems(2).Text = "Unknown"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                End If
                If ListView1.Items(SetNo - 1).SubItems.Count > 3 Then
                    ListView1.Items(SetNo - 1).SubItems(3).Text = "Unknown"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                End If
            End If

            ' State 1 shows connected and state 2 shows a communication error, both in the
            ' selected language. Any other state shows the untranslated word "Disable".
            If .Dev_State(SetNo) = 1 Then
                If Language Then
                    If ListView1.Items(SetNo - 1).SubItems.Count > 4 Then
                        ListView1.Items(SetNo - 1).SubItems(4).Text = "接続中"
                    Else
                        ListView1.Items(SetNo - 1).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "接続中"))
                    End If
                Else
                    If ListView1.Items(SetNo - 1).SubItems.Count > 4 Then
                        ListView1.Items(SetNo - 1).SubItems(4).Text = My.Resources.str142
                    Else
                        ListView1.Items(SetNo - 1).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, My.Resources.str142))
                    End If
                End If
            ElseIf .Dev_State(SetNo) = 2 Then
                If Language Then
                    If ListView1.Items(SetNo - 1).SubItems.Count > 4 Then
                        ListView1.Items(SetNo - 1).SubItems(4).Text = "通信エラー"
                    Else
                        ListView1.Items(SetNo - 1).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "通信エラー"))
                    End If
                Else
                    If ListView1.Items(SetNo - 1).SubItems.Count > 4 Then
                        ListView1.Items(SetNo - 1).SubItems(4).Text = My.Resources.str143
                    Else
                        ListView1.Items(SetNo - 1).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, My.Resources.str143))
                    End If
                End If
            Else
                If ListView1.Items(SetNo - 1).SubItems.Count > 4 Then
                    ListView1.Items(SetNo - 1).SubItems(4).Text = "Disable"
                Else
                    ListView1.Items(SetNo - 1).SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Disable"))
                End If
            End If
        End With
    End Sub

End Class
