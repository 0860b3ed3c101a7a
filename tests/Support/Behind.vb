Imports GARVONO

''' <summary>
''' Where the jobs' tests begin: behind the licence check. The stand-ins refuse, so the program
''' itself never gets past MainForm_Load's check here; this does what MainForm_Load does after
''' it (MainForm.Load.vb, from the title on), on the program's default MainForm, without showing it.
''' </summary>
Friend Module Behind

    ''' <summary>The program's default MainForm, set up as after the check.</summary>
    Public Function Start(Optional ByVal japanese As Boolean = False) As MainForm
        Dim f As MainForm = Nothing
        Ui.Run(Sub()
                   Dim old = GARVONO.My.MyProject.Forms.MainForm
                   If old IsNot Nothing AndAlso Not old.IsDisposed Then old.Dispose()
                   GARVONO.My.MyProject.Forms.MainForm = Nothing
                   f = GARVONO.My.MyProject.Forms.MainForm
                   StdModule.Language = japanese
                   ' The device tables are module-level: as a fresh process has them.
                   DeviceList = New DevListClass
                   EnvController = New EnvControllerClass
                   EnvKeisoku = New EnvKeisokuClass
                   EnvSeigyo = New EnvSeigyoClass
                   GraphicAxisCtl = New GraphicAxisCtlClass
                   EnvExtDev = New EnvExtDevClass
                   PGCCom.Mode_PGCHIT = False
                   ProtectFlg = True
                   SGLCESFlg = False
                   SGLCESInfo = New SGSelect.RegInfo
                   If Not japanese Then Ui.CallPrivate(f, "Set_Language")
                   SetUp(f)
               End Sub)
        Return f
    End Function

    ''' <summary>
    ''' Puts the form set up by Start on screen, as the program has it after its Load: the job's own
    ''' MainForm.Show() must not run MainForm_Load (the check) at a first showing, so that handler
    ''' is taken off the form's Load event first.
    ''' </summary>
    Public Sub Show(ByVal f As MainForm)
        Dim events = CType(GetType(System.ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), System.ComponentModel.EventHandlerList)
        Dim key = GetType(Form).GetField("LoadEvent", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        For Each d In events(key).GetInvocationList()
            If d.Method.Name = "MainForm_Load" Then events.RemoveHandler(key, d)
        Next
        Ui.Run(Sub() f.Show())
    End Sub

    Private Sub SetUp(ByVal f As MainForm)
        Ui.SetPrivate(f, "_tabPageManager", New TabPageManager(f.SSTab1))
        f.SSTab1.SelectedIndex = 0
        f.ComboFuncMain.SelectedIndex = 0
        MainForm_hWnd = f.Handle.ToInt32
        For Each head In {"Name", "Alias", "Interface", "Port", "State"}
            f.ListView1.Columns.Add(head, 100)
        Next
        For Each head In {"Name", "Interface", "Port", "Position", "Interval"}
            f.ListViewUse.Columns.Add(head, 100)
        Next
        Dim sorter As New MainForm.ListViewItemComparer
        sorter.ColumnModes = New MainForm.ListViewItemComparer.ComparerMode() {MainForm.ListViewItemComparer.ComparerMode.String, MainForm.ListViewItemComparer.ComparerMode.Integer}
        Ui.SetPrivate(f, "listViewItemSorter", sorter)
        f.ListViewUse.ListViewItemSorter = sorter
        Init_Data()
        Init_Comm_Data()
        KeisokuType = 2
        f.ComboFuncMain.SelectedIndex = 0
        Ui.CallPrivate(f, "Init_Info")
        f.TextFile.Text = OutputFile
        Ui.SetPrivate(f, "Sv_ExePosition", 2S)
        Ui.CallPrivate(f, "Load_ProcData")
        Mes_MarkLink = False
        If Mes_Mode <> 1 And Mes_Mode <> 2 Then Mes_Mode = 1
        f.ComboFunc.SelectedIndex = If(Mes_Mode = 2, 2, 0)
        If Mes_Cnt < 1 Then Mes_Cnt = 1
        Ui.CallPrivate(f, "Set_MesCnt")
        Ui.CallPrivate(f, "Stop_Operation", True, True)
        f.StopMes.Enabled = False
        InitPlan()
        Excel_Close = False
        Excel_CloseMsg = True
        Text_SEPARATOR = TX_SEPARATOR
        Text_SpaceNum = TX_SpaceNum
        ExcelDisplayMode = 0
        Time_Write = False
        Return_Org = True
        Auto_Test = False
        BeepSound = False
        SettingTblFile = IO.Path.Combine(GARVONO.My.MyProject.Application.Info.DirectoryPath, "GARVONO.sgt")
        ReadSettingTbl()
        f.Init_ExcelTab()
        SetDefault()
        EMSFile = "GARVONO.sga"
        EMSCurPath = IO.Path.Combine(GARVONO.My.MyProject.Application.Info.DirectoryPath, EMSFile)
        SGDFile = "*.sgv"
        SGDCurPath = IO.Path.Combine(GARVONO.My.MyProject.Application.Info.DirectoryPath, SGDFile)
        TerminalEndFlg = True
        HighSpeedFlg = False
        ExtDevState = True
    End Sub
End Module
