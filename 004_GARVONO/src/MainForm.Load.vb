' Form handlers for startup, choosing the measurement mode, and the device list. Choosing an entry
' in ComboFuncMain shows exactly one of tab pages 1 to 3 and sets KeisokuType, and the two
' Excel-based modes need ExcelCheck to pass. The Load handler reads command-line switches and an
' optional settings-file path, runs the protection check, and builds the list views. It then loads
' the stored state, shows the form and splash, and finally loads the given file. Any run-time
' error during Load ends in ErrVal, which disables the form except CommandEnd. CommandClear resets
' the device registries only when no device is in use, and CommandAdd registers one new device, up
' to 32.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports NationalInstruments.NI4882

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index 2 shows page 1 with KeisokuType 0, index 1 shows page 2 with type 1, and index 0 shows
    ''' page 3 with type 2; any other index changes nothing. When Excel is missing, the assignment
    ''' to the last entry raises this handler again, and that index is then handled by its own
    ''' branch.
    ''' </summary>
    Private Sub ComboFuncMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboFuncMain.SelectedIndexChanged
        Dim Res As Boolean

        If ComboFuncMain.SelectedIndex = 2 Then
            Call _tabPageManager.ChangeTabPageVisible(1, True)
            Call _tabPageManager.ChangeTabPageVisible(2, False)
            Call _tabPageManager.ChangeTabPageVisible(3, False)
            KeisokuType = 0
        ElseIf ComboFuncMain.SelectedIndex = 1 Then 'Excel制御
            Res = ExcelCheck()
            If Res = False Then
                If Language Then
                    MsgBox("Excelがインストールされていないため、Excel指示計測は実行できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1036, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ' The plain measurement entry is always the last one.
                ComboFuncMain.SelectedIndex = ComboFuncMain.Items.Count - 1
            Else
                Call _tabPageManager.ChangeTabPageVisible(1, False)
                Call _tabPageManager.ChangeTabPageVisible(2, True)
                Call _tabPageManager.ChangeTabPageVisible(3, False)
                KeisokuType = 1
            End If
        ElseIf ComboFuncMain.SelectedIndex = 0 Then
            Res = ExcelCheck()
            If Res = False Then
                If Language Then
                    MsgBox("Excelがインストールされていないため、Terminal指示計測は実行できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Since Excel is not installed, Terminal instruction cannot be performed.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ' The plain measurement entry is always the last one.
                ComboFuncMain.SelectedIndex = ComboFuncMain.Items.Count - 1
            Else
                Call _tabPageManager.ChangeTabPageVisible(1, False)
                Call _tabPageManager.ChangeTabPageVisible(2, False)
                Call _tabPageManager.ChangeTabPageVisible(3, True)
                KeisokuType = 2
            End If
        End If
    End Sub
    ''' <summary>
    ''' On Error GoTo covers the whole handler, so any failure, including a bad Mid argument or a
    ''' missing grid cell, lands in ErrVal and never leaves a half-built form silently.
    ''' </summary>
    Private Sub MainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim com As Short
        Dim Confname As String
        Dim Ctl As Control
        Dim sSamp As String '2012/01/24
        Dim sParam As String '2012/01/25
        Dim hWnd As IntPtr '2012/02/09
        Dim PGLine As String

        On Error GoTo ErrVal

        ' PGLine keeps the original case for the file path, while sParam is upper-cased so
        ' switches match in any case.
        sParam = VB.Command
        PGLine = sParam 'VS2008
        sParam = UCase(sParam) ' VS2008

        'パラメータの内容が適正かどうか判定
        sParam = UCase(Command())
        ' "/jp" or "/JP" anywhere on the line selects the Japanese strings; otherwise Set_Language
        ' runs once here, before any text is built.
        If InStr(sParam, "/JP") <> 0 Then
            Language = True
        Else
            Language = False
        End If


        If Language = False Then
            Call Set_Language()
        End If

        ' The value is the three characters after the nine-character "/STOPUSB=". For example
        ' "/STOPUSB=250" gives "250", and "/STOPUSB=ABC" fails IsNumeric and falls back to 10.
        com = InStr(sParam, "/STOPUSB=")

        If com = 0 Then
            sSamp = CStr(10)
        Else
            sSamp = Mid(sParam, com + 9, 3)
            If IsNumeric(sSamp) = False Then
                sSamp = CStr(10)
            End If
        End If

        ' Only 1 to 999 is accepted, so "/STOPUSB=0" or a negative value also ends as 10.
        If Val(sSamp) >= 1 And Val(sSamp) <= 999 Then
            WAIT_USB_STOPLISTEN = CInt(Val(sSamp))
        Else
            WAIT_USB_STOPLISTEN = 10
        End If

        SHOT3xxBioFlg = True 'SHOT3XX用のフラグ

        'ファイル指定があるか確認
        com = InStrRev(PGLine, ":")
        ' Any colon counts, including one inside a switch, so the last colon on the line decides
        ' where the path starts.
        If com = 0 Then
            '***** ファイルパス指定なし
            Confname = ""
        Else
            com = com - 1
            ' Starts one character before the last colon so the drive letter is kept, and runs to
            ' the end of the line, stopping at a closing quote or a following switch. Example:
            ' "/JP C:\a\b.sga" has its colon at 6, so Mid(PGLine, 5, 10) gives "C:\a\b.sga". A
            ' colon in the first position makes the start 0, which Mid rejects, and the error goes
            ' to ErrVal.
            Confname = Mid(PGLine, com, Len(PGLine) - (com - 1))
            ' A quoted path is cut at its closing quote. For example, a command line of "C:\a
            ' b.sga" in quotes has its last colon at 3, the start becomes 2, and removing the
            ' trailing quote leaves C:\a b.sga with its space kept.
            If InStr(Confname, """") <> 0 Then Confname = VB.Left(Confname, InStr(Confname, """") - 1)
            ' Anything from a space followed by a slash onward is treated as another switch and
            ' dropped, while spaces inside the path survive.
            If InStr(Confname, " /") <> 0 Then Confname = VB.Left(Confname, InStr(Confname, " /") - 1)
        End If

        ' ProtectFlg is set here unconditionally, so the protection check below always runs.
        ProtectFlg = True
        SGLCESInfo = New SGSelect.RegInfo
        ' The registry result picks the protection routine and the " +PLUS" title, and it is
        ' copied into TempAPPStartMode and SGLCESFlg.
        APPStartMode = SGLCESInfo.ReadRegInfo()
        TempAPPStartMode = APPStartMode
        SGLCESFlg = APPStartMode
        PrgTitle = "GARVONO"

        FrameProgInfo.Visible = True
        LabelInfo.Visible = True
        LabelDay.Visible = True
        FrameProgInfo.Enabled = True
        LabelInfo.Enabled = True
        LabelDay.Enabled = True

        Mnu_Info_Regi.Enabled = True
        Mnu_Info_Regi.Visible = True
        Mnu_Info_Tmp2.Visible = True

        If ProtectFlg Then
            Dim res As Boolean

            If APPStartMode = True Then
                res = Check_Protect_LCES() '製品プロテクト
            Else
                res = Check_Protect()
            End If
            ' A failed protection check closes the form and leaves Load before any list, tab or
            ' data setup.
            If res = False Then
                Me.Close()
                Exit Sub
            End If
        End If

        'タイトル設定
        If SGLCESFlg = True Then
            Me.Text = PrgTitle & " +PLUS"
        Else
            Me.Text = PrgTitle
        End If
        ' The trial suffix depends on FrameProgInfo still being visible after the protection
        ' check.
        If FrameProgInfo.Visible = True Then
            If Language = True Then
                Me.Text = Me.Text & " (体験版)"
            Else
                Me.Text = Me.Text & " (Trial version)"
            End If
        End If

        ' The tab manager must exist before the SelectedIndex assignment below, because that
        ' raises ComboFuncMain_SelectedIndexChanged, which calls _tabPageManager.
        _tabPageManager = New TabPageManager(SSTab1)
        SSTab1.SelectedIndex = 0
        Timer1.Enabled = False
        LabelMsg.Visible = False
        ComboFuncMain.SelectedIndex = 0

        USB_SHOT_Success_Flg = False
        USB_HIT_Success_Flg = False

        ' The handle is kept as a 32-bit integer in MainForm_hWnd for code that needs the window
        ' handle as a number.
        hWnd = Handle '2012/02/09
        MainForm_hWnd = hWnd.ToInt32 '2012/02/09

        '======= Comm.Controlタブ ==========
        '-----ListViewの幅変更---- 
        If Language = True Then
            ' The factors of 15 cancel, so widths are plain fractions of ListView1.Width. With a
            ' width of 450 the columns get 150, 45, 100, 100 and 100.
            HeadX = ListView1.Columns.Add("機器名称", CInt(ListView1.Width * 15 / 3.0# / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("略称", CInt(ListView1.Width * 15 * 0.9 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("ｲﾝﾀｰﾌｪｲｽ", CInt(ListView1.Width * 15 * 2.0 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("接続先", CInt(ListView1.Width * 15 * 2.0 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("状態", CInt(ListView1.Width * 15 * 2.0 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)
        Else
            HeadX = ListView1.Columns.Add(My.Resources.str131, CInt(ListView1.Width * 15 / 3.0# / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add("Alias", CInt(ListView1.Width * 15 * 0.9 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add(My.Resources.str132, CInt(ListView1.Width * 15 * 2.0 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add(My.Resources.str133, CInt(ListView1.Width * 15 * 2.0 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)
            HeadX = ListView1.Columns.Add(My.Resources.str134, CInt(ListView1.Width * 15 * 2.0 / 9.0 / 15), System.Windows.Forms.HorizontalAlignment.Left)

        End If
        ListView1.LargeImageList = ImageList1
        ListView1.SmallImageList = ImageList1
        ListView1.LabelEdit = False

        ' Init_Data and Init_Comm_Data run after the columns exist and before the tab selection is
        ' reset.
        Init_Data()
        Init_Comm_Data()

        'タブインデックス設定 2012/06/12
        KeisokuType = 2
        ' If the index is already 0, no change event fires and KeisokuType 2, set just above, is
        ' the index-0 mode. If an Excel fallback had moved the selection, the handler runs again.
        ComboFuncMain.SelectedIndex = 0

        '====== /////計測テーブル ここから
        If Language Then
            ' The five fractions 3, 2, 2, 1.5 and 1.5 tenths add up to the full width. A width of
            ' 600 gives 180, 120, 120, 90 and 90.
            ClmxU = ListViewUse.Columns.Add("", "機器名", CInt(ListViewUse.Width * 15 * 3.0 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", "ｲﾝﾀｰﾌｪｲｽ", CInt(ListViewUse.Width * 15 * 2.0 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", "接続先", CInt(ListViewUse.Width * 15 * 2.0 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", "実行場所", CInt(ListViewUse.Width * 15 * 1.5 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", "ｲﾝﾀｰﾊﾞﾙ", CInt(ListViewUse.Width * 15 * 1.5 / 10.0 / 15))
        Else
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str131, CInt(ListViewUse.Width * 15 * 3 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str132, CInt(ListViewUse.Width * 15 * 2 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str133, CInt(ListViewUse.Width * 15 * 2 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str135, CInt(ListViewUse.Width * 15 * 1.5 / 10.0 / 15))
            ClmxU = ListViewUse.Columns.Add("", My.Resources.str136, CInt(ListViewUse.Width * 15 * 1.5 / 10.0 / 15))

        End If
        ListViewUse.LargeImageList = ImageList2
        ListViewUse.SmallImageList = ImageList2
        ListViewUse.LabelEdit = False
        ' The comparer gets two modes, String then Integer, and is attached to ListViewUse for
        ' sorting.
        listViewItemSorter = New MainForm.ListViewItemComparer
        listViewItemSorter.ColumnModes = New MainForm.ListViewItemComparer.ComparerMode() { _
                MainForm.ListViewItemComparer.ComparerMode.String, _
                MainForm.ListViewItemComparer.ComparerMode.Integer}
        ListViewUse.ListViewItemSorter = listViewItemSorter
        Init_Info()

        _FrameInfo_3.Visible = True

        ' An OutputFormat other than these three leaves every format option unchecked.
        If OutputFormat = FileFormat.TAB_Csv Then   'タブ区切り
            _OptionForm_0.Checked = True
        ElseIf OutputFormat = FileFormat.Excel_Csv Then 'Excel Csv
            _OptionForm_1.Checked = True
        ElseIf OutputFormat = FileFormat.Excel_Book Then
            _OptionForm_2.Checked = True
        End If
        TextFile.Text = OutputFile

        ' These defaults are set before Load_ProcData runs.
        SelItem = 0
        Sv_Interval = 0
        Sv_ExePosition = 2
        Load_ProcData()

        ' Mes_MarkLink is forced to False here, so the ComboFunc branch for index 1 is never taken
        ' during Load.
        Mes_MarkLink = False 'LoadProc で不定値設定もあるので注意 2012/02/09 24:11
        ' Any stored Mes_Mode other than 1 or 2 is treated as 1, so ComboFunc ends on index 0 or
        ' 2.
        If Mes_Mode <> 1 And Mes_Mode <> 2 Then Mes_Mode = 1
        If Mes_Mode = 1 Then
            If Mes_MarkLink = False Then
                ComboFunc.SelectedIndex = 0
            Else
                ComboFunc.SelectedIndex = 1
            End If
        ElseIf Mes_Mode = 2 Then
            ComboFunc.SelectedIndex = 2
        End If
        ' A count below 1, including 0 or a negative stored value, becomes 1 before Set_MesCnt.
        If Mes_Cnt < 1 Then
            Mes_Cnt = 1
        End If
        Set_MesCnt()
        Manual_Mes_Flg = False
        ' Stop_Operation runs with both flags True, and then StopMes is disabled, since no
        ' measurement is running at startup.
        Call Stop_Operation(True, True)
        StopMes.Enabled = False

        'EXCEL制御・Terminal制御情報出力用　初期化
        Call InitPlan() '2012/10/11 EXCEL制御用追加　
        ' These are the starting output settings for Excel and Terminal control: comma separator,
        ' 15 spaces, and Excel display mode 0.
        Excel_Close = False
        Excel_CloseMsg = True
        Text_SEPARATOR = ","
        Text_SpaceNum = 15
        ExcelDisplayMode = 0
        Time_Write = False
        Return_Org = True
        Auto_Test = False
        BeepSound = False

        ' The check avoids a doubled backslash when DirectoryPath already ends in one, as it does
        ' for a drive root.
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            SettingTblFile = My.Application.Info.DirectoryPath & "GARVONO.sgt"
        Else
            SettingTblFile = My.Application.Info.DirectoryPath & "\" & "GARVONO.sgt"
        End If

        ' ReadSettingTbl runs before Init_ExcelTab and SetDefault.
        ReadSettingTbl()
        Init_ExcelTab()
        SetDefault()

        ' These defaults are replaced by the command-line path once that file has loaded.
        EMSFile = "GARVONO.sga"
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            EMSCurPath = My.Application.Info.DirectoryPath & EMSFile
        Else
            EMSCurPath = My.Application.Info.DirectoryPath & "\" & EMSFile
        End If

        ' SGDCurPath holds a wildcard pattern in the program folder, not a single file.
        SGDFile = "*.sgv" '1030
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            SGDCurPath = My.Application.Info.DirectoryPath & SGDFile
        Else
            SGDCurPath = My.Application.Info.DirectoryPath & "\" & SGDFile
        End If

        MsgProgramTabClick = False
        MsgExcelTabClick = False
        TerminalEndFlg = True
        HighSpeedFlg = False

        If Language = True Then
            Set_Fontvalue()
        End If

        ' The form is shown first so it sits behind the modal splash. Load resumes only after the
        ' splash closes.
        Me.Show()
        My.Forms.frmSplash.ShowDialog()


        DispFrameProgInfoFlg = FrameProgInfo.Visible

        ' ExtDevState is True from here on, so external devices added later are marked Enable.
        ExtDevState = True '1030


        ' A file given on the command line is loaded only if every controller it names is usable.
        ' Otherwise all data is reset, a message is shown, and Load ends with the default EMSFile.
        If Confname <> "" Then
            ReadSetFile(Confname)
            If CheckControllerUsable() = True Then
                AutoTest()
                DispAllData()
            Else
                InitAllData()
                If Language = True Then
                    MsgBox("使用できない機器があるため読み込めません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1112, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
                Exit Sub
            End If
            ' After a successful load, the given path becomes both the current file name and the
            ' current path.
            EMSFile = Confname
            EMSCurPath = Confname
            If InstBook <> "" Then SetOutputDefault()
            ReadyCmbDevice()
            Init_ExcelTab()
            DispExcelTab()
            ' This selects column 1 of row 0, so a grid without that cell raises an error that
            ' goes to ErrVal.
            DGVSheet.Item(1, 0).Selected = True

            GridSheetRwClChange()
        End If


        Exit Sub

' Resume Next lets the disabling loop continue past any control that fails. Only controls directly
' on the form are visited, not those nested in containers.
ErrVal:
        MsgBox(CStr(Err.Number) & " " & Err.Description, MsgBoxStyle.Exclamation, My.Application.Info.Title)
        On Error Resume Next
        For Each Ctl In Controls
            If TypeOf Ctl Is System.Windows.Forms.Button Then
                Ctl.Enabled = False
            ElseIf TypeOf Ctl Is System.Windows.Forms.TabControl Then
                Ctl.Enabled = False
            End If
        Next
        Mnu_Env.Enabled = False
        Mnu_File.Enabled = False
        Mnu_Info.Enabled = False
        ' CommandEnd is re-enabled last so it stays usable even if the loop disabled it as a
        ' button.
        CommandEnd.Enabled = True
        Exit Sub


    End Sub

    ''' <summary>
    ''' An empty list returns at once. Otherwise, after confirmation, the reset is refused while any
    ''' measurement, mark device, axis or ExeProc entry 1 to 3 still uses a device.
    ''' </summary>
    Private Sub CommandClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandClear.Click
        Dim I As Short
        Dim i4 As Integer
        If ListView1.Items.Count = 0 Then Exit Sub

        If Language = True Then
            I4 = MsgBox("初期化しますか？", MsgBoxStyle.OKCancel Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, My.Application.Info.Title)
            If I4 = MsgBoxResult.Cancel Then Exit Sub
        Else
            I4 = MsgBox(My.Resources.str1002, MsgBoxStyle.OKCancel Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, My.Application.Info.Title)
            If I4 = MsgBoxResult.Cancel Then Exit Sub
        End If

        ' An MTsCount other than 0 or a MarkDevice other than -1 means a device is still assigned.
        If Plan.MTsCount <> 0 Or Plan.MarkDevice <> -1 Then
            If Language Then
                MsgBox("機器が使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Exit Sub
            Else
                MsgBox(My.Resources.str1037, MsgBoxStyle.Critical, My.Application.Info.Title)
                Exit Sub
            End If
        End If
        ' An axis with a DevIx other than -1 is still bound to a device.
        For I = 0 To Plan.AxesCount - 1 Step 1
            If Plan.Axis(I).DevIx <> -1 Then
                If Language Then
                    MsgBox("機器が使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1037, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next

        For I = 1 To 3 Step 1
            If ExeProc(I).Exe_Cnt <> 0 Then
                If Language Then
                    MsgBox("機器が使用中のため初期化できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1037, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next

        ' ClearCommand_Click runs before the ports are closed and the rows removed.
        Call ClearCommand_Click(ClearCommand, New System.EventArgs())


        ' RSobj 1 to 8 are closed without a state check, while GPobj 0 to 30 are closed only when
        ' IO_Open_State reports them open.
        For I = 1 To 8
            Call RSobj(I).SGIOClose()
        Next

        For I = 0 To 30
            If GPobj(I).IO_Open_State = True Then
                Call GPobj(I).SGIOClose()
            End If
        Next

        ' The upper bound is read once, so removing index 0 that many times empties the list.
        For I = 1 To ListView1.Items.Count
            ListView1.Items.RemoveAt(0)
        Next
        SelItem = 0
        '初期化用のコードは追加。通信の初期化を見ていただいたら分かります
        DeviceList.Class_Initialize_Renamed() '2011/04/28
        EnvController.Class_Initialize_Renamed() '2011/04/28
        EnvSeigyo.Class_Initialize_Renamed() '2011/04/28
        EnvKeisoku.Class_Initialize_Renamed() '2011/04/28
        GraphicAxisCtl.Class_Initialize_Renamed()
        EnvExtDev.Class_Initialize_Renamed()
        ' Init_Data and DspDevCnt run after the registries are reset, so the counts shown start
        ' from empty.
        Init_Data()
        DspDevCnt()


    End Sub

    ''' <summary>
    ''' The limit is checked before the dialog opens. A Set_Device outside 1 to 5 adds no row and
    ''' registers nothing, and only the dialog cleanup and DspDevCnt run.
    ''' </summary>
    Private Sub CommandAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandAdd.Click
        Dim DevSel As DeviceAddDialog

        Dim DevNum As Short

        DevSel = New DeviceAddDialog

        If ListView1.Items.Count >= 32 Then
            If Language = True Then
                MsgBox("これ以上機器を追加できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1038, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            DevSel.Dispose()
            Exit Sub
        End If

        DevSel.ShowDialog()

        ' The image index follows the kind: controller 0, measuring instrument 1, control device
        ' 2, luminance meter 3, external device 4.
        If Language = True Then
            If DevSel.Set_Device = 2 Then
                ListX = ListView1.Items.Add("計測器", 1)
            ElseIf DevSel.Set_Device = 1 Then
                ListX = ListView1.Items.Add("ｺﾝﾄﾛｰﾗ", 0)
            ElseIf DevSel.Set_Device = 3 Then
                ListX = ListView1.Items.Add("制御器", 2)
            ElseIf DevSel.Set_Device = 4 Then
                ListX = ListView1.Items.Add("輝度計", 3)
            ElseIf DevSel.Set_Device = 5 Then
                ListX = ListView1.Items.Add("外部機器", 4)
            End If
        Else
            If DevSel.Set_Device = 2 Then
                ListX = ListView1.Items.Add(My.Resources.str124, 1)
            ElseIf DevSel.Set_Device = 1 Then
                ListX = ListView1.Items.Add(My.Resources.str123, 0)
            ElseIf DevSel.Set_Device = 3 Then
                ListX = ListView1.Items.Add(My.Resources.str125, 2)
            ElseIf DevSel.Set_Device = 4 Then
                ListX = ListView1.Items.Add("Luminance Meter", 3)
            ElseIf DevSel.Set_Device = 5 Then
                ListX = ListView1.Items.Add("External", 4)
            End If
        End If

        If DevSel.Set_Device = 1 Or DevSel.Set_Device = 2 Or DevSel.Set_Device = 3 Or DevSel.Set_Device = 4 Then

            ' A freshly added item holds only its text, so the Insert path runs here. The row
            ' becomes alias "?", interface and connection "Unknown", and state "Disable".
            If ListX.SubItems.Count > 1 Then
                ListX.SubItems(1).Text = "?"
            Else
                ListX.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "?"))
            End If
            If ListX.SubItems.Count > 2 Then
                ListX.SubItems(2).Text = "Unknown"
            Else
                ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
            End If
            If ListX.SubItems.Count > 3 Then
                ListX.SubItems(3).Text = "Unknown"
            Else
                ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
            End If
            If ListX.SubItems.Count > 4 Then
                ListX.SubItems(4).Text = "Disable"
            Else
                ListX.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Disable"))
            End If

            ' The slot index from Get_DevList keys every DeviceList property set below, and
            ' DeviceList(DevNum) = True marks the slot as used.
            DevNum = DeviceList.Get_DevList()
            DeviceList(DevNum) = True
            DeviceList.Dev_Name(DevNum) = ListX.Text
            DeviceList.Dev_Alias(DevNum) = ListX.SubItems(1).Text
            DeviceList.Dev_kind(DevNum) = DevSel.Set_Device '2011/04/28
            DeviceList.Dev_State(DevNum) = 0

            ' Each kind takes its settings number from its own pool. Luminance meters, kind 4,
            ' share the EnvKeisoku pool with measuring instruments.
            If DevSel.Set_Device = 1 Then
                DeviceList.Dev_Env(DevNum) = EnvController.Get_Num()
            ElseIf DevSel.Set_Device = 2 Then
                DeviceList.Dev_Env(DevNum) = EnvKeisoku.Get_Num()
            ElseIf DevSel.Set_Device = 3 Then
                DeviceList.Dev_Env(DevNum) = EnvSeigyo.Get_Num()
            ElseIf DevSel.Set_Device = 4 Then
                DeviceList.Dev_Env(DevNum) = EnvKeisoku.Get_Num()
            End If
        End If
        ' Only luminance meters get Dev_Mark 1.
        If DevSel.Set_Device = 4 Then
            DeviceList.Dev_Mark(DevNum) = 1
        End If

        ' External devices show "External" as interface and connection, use Dev_IF 5, and take
        ' Enable or Disable and Dev_State 1 or 0 from ExtDevState.
        If DevSel.Set_Device = 5 Then
            If ListX.SubItems.Count > 1 Then
                ListX.SubItems(1).Text = "?"
            Else
                ListX.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "?"))
            End If
            If ListX.SubItems.Count > 2 Then
                ListX.SubItems(2).Text = "External"
            Else
                ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "External"))
            End If
            If ListX.SubItems.Count > 3 Then
                ListX.SubItems(3).Text = "External"
            Else
                ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "External"))
            End If
            If ExtDevState Then '1030
                If ListX.SubItems.Count > 4 Then
                    ListX.SubItems(4).Text = "Enable"
                Else
                    ListX.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Enable"))
                End If
            Else
                If ListX.SubItems.Count > 4 Then
                    ListX.SubItems(4).Text = "Disable"
                Else
                    ListX.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Disable"))
                End If
            End If

            DevNum = DeviceList.Get_DevList()
            DeviceList(DevNum) = True
            DeviceList.Dev_Name(DevNum) = ListX.Text
            DeviceList.Dev_Alias(DevNum) = ListX.SubItems(1).Text
            DeviceList.Dev_kind(DevNum) = DevSel.Set_Device
            If ExtDevState Then  '1030
                DeviceList.Dev_State(DevNum) = 1
            Else
                DeviceList.Dev_State(DevNum) = 0
            End If
            DeviceList.Dev_IF(DevNum) = 5
            DeviceList.Dev_Env(DevNum) = EnvExtDev.Get_Num()

            ' The device stays registered even when external devices are unavailable. Only the
            ' message is shown.
            If ExtDevState = False Then '1030
                If Language Then
                    MsgBox("外部機器が使用できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Can not use External Device", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
            End If
        End If

        ' The dialog is disposed on every path, and DspDevCnt refreshes the count whether or not a
        ' row was added.
        DevSel.Dispose()
        DevSel = Nothing
        DspDevCnt()

        Exit Sub

    End Sub


End Class
