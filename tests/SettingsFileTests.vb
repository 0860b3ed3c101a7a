Imports System.ComponentModel
Imports System.IO
Imports System.Reflection

''' <summary>
''' Settings files (File menu): save a .sga (Mnu_File_Save_Click, WriteSetFile) and load it
''' back (Mnu_File_Load_Click, ReadSetFile), load the older .sgs/.sge/.sgl, and refuse a text file
''' that is not a settings file. The file dialogs are the program's own CDlSave/CDlOpen, answered
''' by typing the path into them and pressing their Open/Save button.
''' </summary>
Public Class SettingsFileTests

    <Fact>
    Public Sub SavedSetLoadsBackAfterClearing()
        Dim dir = TempDir()
        Dim sga = Path.Combine(dir, "set1.sga")
        Dim outTxt = Path.Combine(dir, "result.txt")
        Dim stage As New StageResponder
        FreePort("COM3")
        Using lan As New Responder(AddressOf stage.Answer),
              dmm As New Responder("COM3", Function(l) If(l = "*IDN?", "DMM-7", "1.25"))
            Dim f = Start(dir)
            Try
                Dim rows As String() = Nothing, procRows As String() = Nothing
                Ui.Run(Sub()
                           f.ComboFuncMain.SelectedIndex = 2
                           ' A SHOT-302GS on LAN and an instrument on COM3, as the add and configure
                           ' dialogs leave them after a passed connection test.
                           Dim ctl = AddDevice(DEV_Controller, "SHOT-302GS", IF_LAN, 1)
                           DeviceList.Dev_Mark(ctl) = DEV_SHOT302GS
                           EnvController.Set_Data(DeviceList.Dev_Env(ctl), DEV_SHOT302GS)
                           EnvController(DeviceList.Dev_Env(ctl)) = True
                           EnvController.Test_Str(DeviceList.Dev_Env(ctl)) = "Q:"
                           EnvController.Check_Mode(DeviceList.Dev_Env(ctl)) = 2
                           SGobj(DeviceList.Dev_Env(ctl)) = New SHOT302GS
                           LANobj(1).Host = "127.0.0.1"
                           LANobj(1).PortNum = lan.Port
                           Dim ins = AddDevice(DEV_Keisoku, "DMM", IF_RS232C, 3)
                           EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(ins)) = "READ?"
                           EnvKeisoku.Test_Str(DeviceList.Dev_Env(ins)) = "*IDN?"
                           EnvKeisoku.Check_Mode(DeviceList.Dev_Env(ins)) = 2
                           EnvKeisoku.Check_Str(DeviceList.Dev_Env(ins)) = "DMM-7"
                           RSobj(3).CommPort = 3
                           RSobj(3).Baudrate = 19200
                           RSobj(3).Delimiter = vbCr
                           Ui.CallPrivate(f, "Load_MainData")
                           ' The run procedure: the stage at the start, the instrument measuring.
                           AddToProcedure(f, 0, 0)
                           AddToProcedure(f, 1, 1)
                           ' Text output to a file, 5 runs, and the connection test on loading.
                           f._OptionForm_1.Checked = True
                           f.TextFile.Text = outTxt
                           Ui.CallPrivate(f, "TextFile_Validating", f.TextFile, New CancelEventArgs())
                           f.ComboFunc.SelectedIndex = 0
                           f.TextCnt.Text = "5"
                           Auto_Test = True
                           rows = RowTexts(f.ListView1)
                           procRows = RowTexts(f.ListViewUse)
                       End Sub)
                Assert.Equal(2, procRows.Length)

                Ui.Run(Sub() f.Mnu_File_Save_Click(f.Mnu_File_Save, EventArgs.Empty), Function(m) Ui.AnswerFile(m, sga))
                Assert.True(Ui.Messages.Count = 0, String.Join(" // ", Ui.Messages))
                Assert.StartsWith("[Program]" & GARVONO.My.MyProject.Application.Info.Title, File.ReadAllLines(sga)(0))

                ' Cleared as a user clears: the procedure, then the devices, then the output.
                Ui.Run(Sub()
                           Ui.CallPrivate(f, "ClearCommand_Click", f, EventArgs.Empty)
                           Ui.CallPrivate(f, "CommandClear_Click", f, EventArgs.Empty)
                           f._OptionForm_0.Checked = True
                           f.ComboFuncMain.SelectedIndex = 0
                       End Sub)
                Assert.Equal(0, f.ListView1.Items.Count + f.ListViewUse.Items.Count)

                LoadFile(f, sga)
                Assert.True(Ui.Messages.Count = 0, String.Join(" // ", Ui.Messages))
                ' The same devices, connected again by the connection test, and the same procedure.
                Assert.Equal(rows, RowTexts(f.ListView1))
                Assert.Equal(procRows, RowTexts(f.ListViewUse))
                Assert.Equal(2, f.ComboFuncMain.SelectedIndex)
                Assert.True(f._OptionForm_1.Checked)
                Assert.Equal(outTxt, f.TextFile.Text)
                Assert.Equal("5", f.TextCnt.Text)
                Assert.Equal(19200, RSobj(3).Baudrate)
                Assert.Equal(vbCr, RSobj(3).Delimiter)
                Assert.Equal("DMM-7", EnvKeisoku.Check_Str(DeviceList.Dev_Env(2)))
                Assert.Equal(60, EnvController.ControllerType(DeviceList.Dev_Env(1)))
                Assert.IsType(Of SHOT302GS)(SGobj(DeviceList.Dev_Env(1)))
                Assert.Equal(sga, EMSFile)
            Finally
                Ui.Run(Sub() f.InitAllData())
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A MARK-102 whose answer mode is off is driven in the MARK-100 (MINI5P) dialect when the set
    ''' is loaded: "G" starts a move, not the MARK-102's "G:".
    ''' </summary>
    <Fact>
    Public Sub Mark102WithAnswersOffLoadsWithTheMark100Commands()
        Dim dir = TempDir()
        Dim sga = WriteOld(dir, "mark102.sga", $"[Program]{GARVONO.My.MyProject.Application.Info.Title}(Ver.2.1.3)
[Device]1
--[Dev_kind]1
--[Dev_Mark]5
--[Dev_Name]Stage
--[Dev_IF]1
--[Dev_No]1
--[Dev_State]0
--[Dev_Env]1
--[Dev_Alias]S
--[Dev_USBType]0
[Controller]1
--[ControllerType]5
--[AnsMode]False")
        Dim f = Start(dir)
        LoadFile(f, sga)
        Assert.True(Ui.Messages.Count = 0, String.Join(" // ", Ui.Messages))
        Assert.Equal("G", SGobj(1).Go())
    End Sub

    ''' <summary>.sgs (SGEMCS, layout 6 and later): an instrument on GPIB, its commands and the procedure.</summary>
    <Fact>
    Public Sub OldSgemcsFileLoadsItsInstrumentAndProcedure()
        Dim dir = TempDir()
        Dim sgs = WriteOld(dir, "old.sgs", $"[Program]SGEMCS(Ver.6.1.0)
[GPIB]5
--[Address]5
--[Index]0
--[Address2]0
--[TimeOut]13
--[EOI]True
--[EOS]0
--[Delimiter]LF
[Device]1
--[Dev_kind]2
--[Dev_Mark]0
--[Dev_Name]Old DMM
--[Dev_IF]2
--[Dev_No]5
--[Dev_State]1
--[Dev_Env]1
[Keisoku]1
--[Wrt_Str]MEAS?
--[Red_Str]
--[Data_Div]0
--[Edit_Enable]False
--[Edit_Start]1
--[Edit_Length]1
--[Retry_Num]2
--[Retry_Interval]10
--[Dummy_Num]0
--[Test_Str]*IDN?
--[Check_Mode]0
--[Check_Str]
[ExeProc]2
--[Exe_Cnt]1
--[Exe_Tbl]{Table(1)}
--[Exe_Wait]{Table(50)}
[OutputFormat]1
[OutputFile]{Path.Combine(dir, "old.txt")}
[Mes_Mode]1
[Mes_Cnt]3")
        Dim f = Start(dir)
        ' A set in use when the old file is loaded: the load starts from a cleared set.
        Ui.Run(Sub() AddDevice(DEV_Controller, "Current", IF_LAN, 1))
        LoadFile(f, sgs)
        Assert.True(Ui.Messages.Count = 0, String.Join(" // ", Ui.Messages))
        Assert.Equal({"Old DMM||GPIB|Address5|Disable"}, RowTexts(f.ListView1))
        Assert.Equal({"Old DMM|GPIB|Address5|" & GARVONO.My.Resources.Resources.str181 & "|50"}, RowTexts(f.ListViewUse))
        Assert.Equal(13, GPobj(5).TimeOut)
        Assert.Equal(vbLf, GPobj(5).Delimiter)
        Assert.Equal("MEAS?", EnvKeisoku.Wrt_Str(1))
        Assert.Equal(2, EnvKeisoku.Retry_Num(1))
        Assert.Equal(Path.Combine(dir, "old.txt"), f.TextFile.Text)
        Assert.Equal("3", f.TextCnt.Text)
    End Sub

    ''' <summary>.sge (SGTERM): a controller on LAN (every SGTERM device is a SHOT-304GS) and an instruction sheet.</summary>
    <Fact>
    Public Sub OldSgtermFileLoadsItsControllerAndSheet()
        Dim dir = TempDir()
        Dim sge = WriteOld(dir, "old.sge", "[Program],SGTERM(Ver.6.0.0)
[Device],1
[Name],Stage A
[Alias],ST
[IF],4
[No],1
[LAN],1
[ID],1
[TimeOut],7
[Delimiter],CR
[RemoteHost],192.0.2.10
[RemotePort],7000
[TestWStr],Q:
[TestRStr],
[TestRType],0
[RetryCount],0
[RetryInterval],0
[RetryDummyCount],0
[RetryEnabled],False
[InstBook],instr.xls
[InstSheet],0
[Name],Scan
[Format],0
[DeviceNo],1
[IOType],2
[ResultBook],
[ResultSheet],Result
[SelectTbl],None
[InstSheetEnd]
[KeisokuType],0")
        Dim f = Start(dir)
        LoadFile(f, sge)
        Assert.True(Ui.Messages.Count = 0, String.Join(" // ", Ui.Messages))
        Assert.Equal({"Stage A|ST|LAN|LAN1|Disable"}, RowTexts(f.ListView1))
        Assert.Equal(61, DeviceList.Dev_Mark(1))
        Assert.IsType(Of SHOT304GS)(SGobj(DeviceList.Dev_Env(1)))
        Assert.Equal("192.0.2.10", LANobj(1).Host)
        Assert.Equal(7000, LANobj(1).PortNum)
        Assert.Equal(vbCr, LANobj(1).Delimiter)
        Assert.Equal("Q:", LAN_Test_Str(1).WStr)
        ' The terminal tab: the instruction book and sheet are shown, and the mode stays terminal.
        Assert.Equal(2, KeisokuType)
        Assert.Equal("instr.xls", f.TxtInstBook.Text)
        Assert.Equal("Scan", f.DGVSheet.Item(1, 0).Value)
    End Sub

    ''' <summary>.sgl (SGLCES, offered in +PLUS mode): a control device on USB with its commands.</summary>
    <Fact>
    Public Sub OldSglcesFileLoadsItsControlDevice()
        Dim dir = TempDir()
        Dim sgl = WriteOld(dir, "old.sgl", "[Program]SGLCES(Ver.5.2.0)
[USB]2
--[ID]2
--[TimeOut]4
--[Delimiter]CRLF
[Device]1
--[Dev_kind]3
--[Dev_Mark]0
--[Dev_Name]Shutter
--[Dev_IF]3
--[Dev_No]2
--[Dev_State]1
--[Dev_Env]1
[Seigyo]1
--[Wrt_Str]OPEN
--[Red_Str]OK
--[Wait_Time]200
--[Test_Str]
--[Check_Mode]0
--[Check_Str]
[Seigyo2]1
--[Rcv_Mode]True
[BeepSound]True")
        Dim f = Start(dir)
        Dim wasPlus = SGLCESFlg
        SGLCESFlg = True
        Try
            LoadFile(f, sgl)
        Finally
            SGLCESFlg = wasPlus
        End Try
        Assert.True(Ui.Messages.Count = 0, String.Join(" // ", Ui.Messages))
        Assert.Equal({"Shutter||USB|ID2|Disable"}, RowTexts(f.ListView1))
        Assert.Equal(4, USBobj(2).TimeOut)
        Assert.Equal("OPEN", EnvSeigyo.Wrt_Str(1))
        Assert.Equal(200, EnvSeigyo.Wait_Time(1))
        Assert.True(EnvSeigyo.Rcv_Mode(1))
        Assert.True(BeepSound)
    End Sub

    ''' <summary>
    ''' A text file that is not a settings file gets each reader's message, whatever its extension,
    ''' and the set loaded before is gone (the load clears first). A set with a controller this build
    ''' cannot drive (type &amp;H4) is refused as well and leaves nothing loaded.
    ''' </summary>
    <Fact>
    Public Sub FileThatIsNotASettingsFileIsRefused()
        Dim dir = TempDir()
        Dim before = WriteOld(dir, "before.sgs", "[Program]SGEMCS(Ver.6.1.0)
[Device]1
--[Dev_kind]2
--[Dev_Name]Before
--[Dev_IF]2
--[Dev_No]4
--[Dev_Env]1
--[Dev_State]0
--[Dev_Mark]0")
        Dim f = Start(dir)
        For Each ext In {"sga", "sgs", "sge", "sgl"}
            LoadFile(f, before)
            Assert.Equal(1, f.ListView1.Items.Count)
            LoadFile(f, WriteOld(dir, "notes." & ext, "Shopping list" & vbLf & "milk, eggs"))
            Assert.Equal({GARVONO.My.Resources.Resources.str1060}, Ui.Messages.ToArray())
            Assert.Equal(0, f.ListView1.Items.Count)
            Assert.False(DeviceList(1))
        Next

        Dim custom = WriteOld(dir, "custom.sga", $"[Program]{GARVONO.My.MyProject.Application.Info.Title}(Ver.2.1.3)
[Device]1
--[Dev_kind]1
--[Dev_Mark]60
--[Dev_Name]Custom
--[Dev_IF]4
--[Dev_No]1
--[Dev_State]0
--[Dev_Env]1
--[Dev_Alias]C
--[Dev_USBType]0
[Controller]1
--[ControllerType]4{String.Concat(Enumerable.Repeat(vbLf & "--[Unused]", 48))}
[OutputFormat]1")
        LoadFile(f, custom)
        Assert.Equal({GARVONO.My.Resources.Resources.str1112}, Ui.Messages.ToArray())
        Assert.Equal(0, f.ListView1.Items.Count)
        Assert.False(DeviceList(1))
        Assert.Equal(0, OutputFormat)
        ' Nor is it the current file, which a later save would offer and overwrite.
        Assert.NotEqual(custom, EMSFile)
    End Sub

    ' ---- helpers ----

    ''' <summary>Behind.Start, plus the procedure list's sorter that MainForm_Load makes (MainForm.Load.vb).</summary>
    Private Shared Function Start(dir As String) As MainForm
        Dim f = Behind.Start()
        ' The current settings file, in the test's folder: the program's file dialogs open where it
        ' is (Mono's dialog otherwise opens its last folder, which another test may have removed).
        EMSFile = Path.Combine(dir, "GARVONO.sga")
        EMSCurPath = EMSFile
        Ui.Run(Sub()
                   Dim sorter As New MainForm.ListViewItemComparer
                   sorter.ColumnModes = {MainForm.ListViewItemComparer.ComparerMode.String, MainForm.ListViewItemComparer.ComparerMode.Integer}
                   Ui.SetPrivate(f, "listViewItemSorter", sorter)
                   f.ListViewUse.ListViewItemSorter = sorter
                   f.InitAllData()
               End Sub)
        Return f
    End Function

    ''' <summary>Registers a device as CommandAdd_Click and DeviceSetDialog's OK do, connected.</summary>
    Private Shared Function AddDevice(kind As Short, name As String, ifc As Short, no As Short) As Short
        Dim n = DeviceList.Get_DevList()
        DeviceList(n) = True
        DeviceList.Dev_kind(n) = kind
        DeviceList.Dev_Env(n) = If(kind = DEV_Controller, EnvController.Get_Num(), EnvKeisoku.Get_Num())
        DeviceList.Dev_Name(n) = name
        DeviceList.Dev_Alias(n) = name
        DeviceList.Dev_IF(n) = ifc
        DeviceList.Dev_No(n) = no
        DeviceList.Dev_State(n) = DEV_Comm_OK
        Return n
    End Function

    ''' <summary>AddCommand "Add" on the program tab, answering DeviceUseDialog.</summary>
    Private Shared Sub AddToProcedure(f As MainForm, row As Integer, position As Integer)
        Dim onModal As Func(Of Form, Boolean) =
            Function(d)
                Dim u = TryCast(d, DeviceUseDialog)
                If u Is Nothing Then Return False
                u.ListViewDevice.Items(row).Selected = True
                u.ComboExePos.SelectedIndex = position
                u.TextInterval.Text = "100"
                u.BeginInvoke(New MethodInvoker(AddressOf u.OKButton.PerformClick))
                Return True
            End Function
        ModalWhile(Sub() Ui.CallPrivate(f, "AddCommand_Click", f, EventArgs.Empty), onModal)
    End Sub

    ''' <summary>Runs body (already on the UI thread) answering modal forms with onModal.</summary>
    Private Shared Sub ModalWhile(body As Action, onModal As Func(Of Form, Boolean))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If d.Visible AndAlso d.Modal AndAlso onModal(d) Then t.Stop()
                               Next
                           End Sub
        t.Start()
        Try
            body()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ''' <summary>File > Load settings, answering the program's open dialog with the path.</summary>
    Private Shared Sub LoadFile(f As MainForm, fileName As String)
        Ui.Run(Sub() f.Mnu_File_Load_Click(f.Mnu_File_Load, EventArgs.Empty), Function(m) Ui.AnswerFile(m, fileName))
    End Sub

    ''' <summary>Writes a settings file as the older programs did, with CRLF line ends.</summary>
    Private Shared Function WriteOld(dir As String, name As String, text As String) As String
        Dim p = Path.Combine(dir, name)
        File.WriteAllText(p, text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf) & vbCrLf)
        Return p
    End Function

    ''' <summary>A 32-entry table line: first, then 31 zeros.</summary>
    Private Shared Function Table(first As Integer) As String
        Return first & String.Concat(Enumerable.Repeat(",0", 31))
    End Function

    Private Shared Function RowTexts(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Removes a serial link a killed socat left behind (Responder would open the stale peer).</summary>
    Private Shared Sub FreePort(name As String)
        File.Delete(name)
        File.Delete(name & ".peer")
    End Sub

    Private Shared Function TempDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "garvono-settings-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Class
