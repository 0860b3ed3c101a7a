Imports System.IO
Imports System.Threading
Imports R = GARVONO.My.Resources.Resources

''' <summary>
''' Program-instruction measurement (MainForm page "プログラム指示計測", MeasureModule): choosing the
''' measurement type, a procedure built with AddCommand (DeviceUseDialog), the count, the output
''' (text or Excel workbook) and the run from StartMes, against a stage controller (PGC-04) on LAN and an
''' instrument on RS-232C.
''' </summary>
Public Class ProgramMeasureTests

    ''' <summary>The instrument's query; it answers 1.5, 3, 4.5, ... (1.5 times the query's number).</summary>
    Private Const Query As String = "READ?"

    ''' <summary>What each run writes: stage position, reading. Each of the 3 runs measures at the
    ''' start and after the one step of +100; its closing sweep (back to the start, one more
    ''' reading) writes no row, so readings 3, 6 and 9 are not in the output.</summary>
    Private Shared ReadOnly Rows As String(,) = {{"0", "1.5"}, {"100", "3"}, {"0", "6"}, {"100", "7.5"}, {"0", "10.5"}, {"100", "12"}}

    <Fact>
    Public Sub ChoosingTheMeasurementTypeShowsItsPage()
        Dim f = Behind.Start()
        Ui.Run(Sub()
                   For Each choice In {(2, f._SSTab1_TabPage1, 0), (1, f._SSTab1_TabPage2, 1), (0, f._SSTab1_TabPage3, 2)}
                       f.ComboFuncMain.SelectedIndex = choice.Item1
                       Assert.Equal({f._SSTab1_TabPage0, choice.Item2}, f.SSTab1.TabPages.Cast(Of TabPage)())
                       Assert.Equal(choice.Item3, CInt(KeisokuType))
                   Next
                   ' ExcelCheck reached Excel (the stand-in), so no type was taken off the list.
                   Assert.Equal(3, f.ComboFuncMain.Items.Count)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub CountOutsideOneTo999IsRefused()
        Dim f = Behind.Start()
        Ui.Run(Sub()
                   f.TextCnt.Text = "1000"
                   Dim e As New System.ComponentModel.CancelEventArgs
                   Ui.CallPrivate(f, "TextCnt_Validating", f.TextCnt, e)
                   Assert.True(e.Cancel)
                   Assert.Equal(CStr(Mes_Cnt), f.TextCnt.Text)
                   Assert.Equal({R.str156 & " = 1 -> 999"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub TextRunWritesTitleRowsOfPositionsAndReadingsAndFooter()
        Dim outFile = Path.Combine(NewFolder(), "result.txt")
        WithStageAndMeter(
            Sub(f, meter)
                Assert.Equal({"LAN", "LAN1"}, f.ListViewUse.FindItemWithText("Stage").SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(2).Select(Function(c) c.Text))
                f._OptionForm_1.Checked = True
                ChooseOutput(f, outFile)
                Ui.CallPrivate(f, "StartMes_Click", f.StartMes, EventArgs.Empty)
                Assert.Equal({R.str1053}, Ui.Messages)
                Assert.Equal(9, meter.Reads)
            End Sub)
        Dim lines = File.ReadAllLines(outFile)
        Assert.Equal(11, lines.Length)
        Assert.Equal("Stage:" & R.str200 & "1, Meter, ", lines(0))
        For row = 0 To 5
            Assert.Equal((Rows(row, 0) & ",").PadRight(15) & (Rows(row, 1) & ",").PadRight(15), lines(row + 1))
        Next
        Assert.Equal(" ", lines(7))
        Assert.Equal(R.str1075 & ":" & CStr(Today), lines(8))
        Assert.StartsWith(R.str1076 & ":" & CStr(Today), lines(9))
        Assert.StartsWith(R.str1077 & ":" & CStr(Today), lines(10))
    End Sub

    ''' <summary>The same run into an existing workbook, with Excel closed and the books saved at
    ''' the end (EnvDialog's choice): its Result sheet holds the column titles and the same rows,
    ''' its Title sheet the date and the times.</summary>
    <Fact>
    Public Sub ExcelRunWritesTheRowsIntoTheWorkbook()
        Dim book = Path.Combine(NewFolder(), "result.xlsx")
        Using empty As New NPOI.XSSF.UserModel.XSSFWorkbook, file = IO.File.Create(book)
            empty.CreateSheet("Sheet1")
            empty.Write(file)
        End Using
        WithStageAndMeter(
            Sub(f, meter)
                Excel_Close = True
                Excel_CloseMsg = False
                f._OptionForm_2.Checked = True
                ChooseOutput(f, book)
                Ui.CallPrivate(f, "StartMes_Click", f.StartMes, EventArgs.Empty)
                Assert.Equal({R.str1053}, Ui.Messages)
            End Sub)
        Using file = IO.File.OpenRead(book), saved As New NPOI.XSSF.UserModel.XSSFWorkbook(file)
            Dim result = saved.GetSheet("Result")
            Assert.Equal({"Stage:" & R.str200 & "1", "Meter:Data1"}, result.GetRow(0).Cells.Select(Function(c) c.StringCellValue))
            Assert.Equal(6, result.LastRowNum)
            For row = 0 To 5
                Assert.Equal({Rows(row, 0), Rows(row, 1)}, result.GetRow(row + 1).Cells.Select(Function(c) c.ToString()))
            Next
            Dim title = saved.GetSheet("Title")
            Assert.Equal(R.str1075, title.GetRow(0).GetCell(0).StringCellValue)
            Assert.Equal(Today, title.GetRow(0).GetCell(1).DateCellValue.Value.Date)
            Assert.Equal(R.str1076, title.GetRow(14).GetCell(0).StringCellValue)
            Assert.Equal(R.str1077, title.GetRow(15).GetCell(0).StringCellValue)
        End Using
    End Sub

    ''' <summary>A device of the procedure whose line was closed since (DeviceSetDialog's OK with
    ''' the port off leaves it unconnected): DeviceUseDialog then lists only the other device, and
    ''' choosing it adds that device; the start is refused with the code's message, and nothing is
    ''' asked or written.</summary>
    <Fact>
    Public Sub RunWithAnUnconnectedDeviceIsRefused()
        Dim outFile = Path.Combine(NewFolder(), "result.txt")
        WithStageAndMeter(
            Sub(f, meter)
                LANobj(1).SGIOClose()
                DeviceList.Dev_State(DeviceNumber("Stage")) = DEV_Comm_NO
                UseDevice(f, "Meter", 3)
                Assert.Equal({DeviceNumber("Meter")}, ExeProc(3).Exe_Tbl.Skip(1).Take(ExeProc(3).Exe_Cnt))
                f._OptionForm_1.Checked = True
                ChooseOutput(f, outFile)
                Ui.CallPrivate(f, "StartMes_Click", f.StartMes, EventArgs.Empty)
                Assert.Equal({R.str1052}, Ui.Messages)
                Assert.Equal(0, meter.Reads)
                Assert.True(f.StartMes.Enabled)
            End Sub)
        Assert.False(File.Exists(outFile))
    End Sub

    ''' <summary>Stop pressed while the first run's second reading is taken: that row is written,
    ''' the run ends there and the file is closed with its footer.</summary>
    <Fact>
    Public Sub StopEndsTheRunEarly()
        Dim outFile = Path.Combine(NewFolder(), "result.txt")
        WithStageAndMeter(
            Sub(f, meter)
                meter.OnRead = Sub(n) If n = 2 Then f.BeginInvoke(New MethodInvoker(Sub() Ui.CallPrivate(f, "StopMes_Click", f.StopMes, EventArgs.Empty)))
                f._OptionForm_1.Checked = True
                ChooseOutput(f, outFile)
                Ui.CallPrivate(f, "StartMes_Click", f.StartMes, EventArgs.Empty)
                Assert.Equal(2, meter.Reads)
                Assert.True(f.StartMes.Enabled)
                Assert.False(f.StopMes.Enabled)
            End Sub)
        Dim lines = File.ReadAllLines(outFile)
        Assert.Equal(7, lines.Length)
        Assert.Equal((Rows(1, 0) & ",").PadRight(15) & (Rows(1, 1) & ",").PadRight(15), lines(2))
        Assert.StartsWith(R.str1077 & ":", lines(6))
    End Sub

#Region "Set-up"
    ''' <summary>
    ''' A fresh MainForm on the program-instruction page, a stage and an instrument registered and
    ''' connected, the procedure "stage, then instrument" at the measure position, the count 3;
    ''' then body. The output option starts at "none", as MainForm_Load leaves it for a new
    ''' setting. Ports are closed and the peers stopped afterwards.
    ''' </summary>
    Private Sub WithStageAndMeter(ByVal body As Action(Of MainForm, Meter))
        Dim f = Behind.Start()
        Dim stage As New StageResponder
        Dim meter As New Meter
        Dim mode = Mode_PGCHIT
        Using lan As New Responder(Pgc04(stage)),
              serial As New Responder(Path.Combine(Environment.CurrentDirectory, "COM3"), AddressOf meter.Answer)
            Try
                Ui.Run(Sub()
                           f.InitAllData()
                           f._OptionForm_0.Checked = True
                           AddLanStage(f, lan.Port)
                           AddSerialMeter(f, 3)
                           f.ComboFuncMain.SelectedIndex = 2
                           f.SSTab1.SelectedIndex = 1
                       End Sub)
                UseDevice(f, "Stage", 2)
                UseDevice(f, "Meter", 2)
                Ui.Run(Sub() TypeInto(f, f.TextCnt, "TextCnt_Validating", "3"))
                Ui.Run(Sub() body(f, meter))
            Finally
                Ui.Run(Sub() f.InitAllData())
                Mode_PGCHIT = mode
            End Try
        End Using
    End Sub

    ''' <summary>A PGC-04 on LAN1 (the models offered on LAN are PGC-04, HIT-M and FC; SHOT-302GS
    ''' has no LAN) as CommandAdd (controller) and DeviceSetDialog (model, LAN host and port,
    ''' connection test, which finds the SHOT-compatible mode, OK) leave it, with axis 1 set in
    ''' DeviceControllerDialog to step 100 pulses over 100 (one step) and axes 2-4 unused.</summary>
    Private Sub AddLanStage(ByVal f As MainForm, ByVal port As Integer)
        Dim dev = NewDevice(f, DEV_Controller, "Stage")
        Dim env = DeviceList.Dev_Env(dev)
        EnvController.Set_Data(env, DEV_PGC04)
        EnvController(env) = True
        DeviceList.Dev_Mark(dev) = DEV_PGC04
        DeviceList.Dev_IF(dev) = IF_LAN
        DeviceList.Dev_No(dev) = 1
        LANobj(1).Host = "127.0.0.1"
        LANobj(1).PortNum = port
        Assert.True(LANobj(1).SGIOOpen())
        Assert.True(PGCCom.GetModePGCHIT(IF_LAN, 1))
        EnvController.unit(env, 1) = R.str194
        EnvController.Pitch(env, 1) = 100
        EnvController.Dist(env, 1) = 100
        EnvController.ExePoint(env, 1) = 1
        For axis As Short = 2 To 4
            EnvController.Connect(env, axis) = False
        Next
        Ui.CallPrivate(f, "Set_SGObj", dev)
        DeviceList.Dev_State(dev) = DEV_Comm_OK
    End Sub

    ''' <summary>StageResponder's stage as a PGC-04 in SHOT-compatible mode: the mode query "?:Z"
    ''' answered "0", the status reply widened to four axes (axes 3 and 4 at 0).</summary>
    Private Function Pgc04(ByVal stage As StageResponder) As Func(Of String, String)
        Return Function(l)
                   If l = "?:Z" Then Return "0"
                   Dim reply = stage.Answer(l)
                   Return If(l.StartsWith("Q:"), reply.Insert(22, "+000000000,+000000000,"), reply)
               End Function
    End Function

    ''' <summary>An instrument on COMn as CommandAdd (instrument) and DeviceSetDialog (RS-232C, COMn,
    ''' connection test, OK) leave it, with the query set in DiveceKeisokuDialog.</summary>
    Private Sub AddSerialMeter(ByVal f As MainForm, ByVal com As Short)
        Dim dev = NewDevice(f, DEV_Keisoku, "Meter")
        DeviceList.Dev_IF(dev) = IF_RS232C
        DeviceList.Dev_No(dev) = com
        Assert.True(RSobj(com).SGIOOpen())
        DeviceList.Dev_State(dev) = DEV_Comm_OK
        EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(dev)) = Query
    End Sub

    Private Function NewDevice(ByVal f As MainForm, ByVal kind As Short, ByVal name As String) As Short
        Dim dev = DeviceList.Get_DevList()
        DeviceList(dev) = True
        DeviceList.Dev_Name(dev) = name
        DeviceList.Dev_Alias(dev) = name
        DeviceList.Dev_kind(dev) = kind
        DeviceList.Dev_Env(dev) = If(kind = DEV_Controller, EnvController.Get_Num(), EnvKeisoku.Get_Num())
        f.ListView1.Items.Add(name)
        Return dev
    End Function

    Private Function DeviceNumber(ByVal name As String) As Short
        For dev As Short = 1 To DEV_MAX
            If DeviceList.Dev_Name(dev) = name Then Return dev
        Next
        Throw New ArgumentException(name)
    End Function

    ''' <summary>AddCommand, and in DeviceUseDialog: the named device, the position (1 start,
    ''' 2 measure, 3 end), interval 0, OK.</summary>
    Private Sub UseDevice(ByVal f As MainForm, ByVal name As String, ByVal position As Integer)
        Ui.Run(Sub() Ui.CallPrivate(f, "AddCommand_Click", f.AddCommand, EventArgs.Empty),
               Function(m)
                   Dim d = TryCast(m, DeviceUseDialog)
                   If d Is Nothing Then Return False
                   d.ListViewDevice.FindItemWithText(name).Selected = True
                   d.ComboExePos.SelectedIndex = position - 1
                   d.TextInterval.Text = "0"
                   d.OKButton.PerformClick()
                   Return True
               End Function)
    End Sub

    ''' <summary>The output file as Browse (CommandRefFile_Click) leaves it once the file is picked;
    ''' the file box itself is disabled.</summary>
    Private Sub ChooseOutput(ByVal f As MainForm, ByVal file As String)
        f.TextFile.Text = file
        OutputFile = file
    End Sub

    ''' <summary>Types text into a box and leaves it (its Validating handler runs and accepts).</summary>
    Private Sub TypeInto(ByVal f As MainForm, ByVal box As TextBox, ByVal validating As String, ByVal text As String)
        box.Text = text
        Dim e As New System.ComponentModel.CancelEventArgs
        Ui.CallPrivate(f, validating, box, e)
        Assert.False(e.Cancel)
    End Sub

    Private Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "progmeas-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>The instrument: it answers each query with the next number.</summary>
    Private Class Meter
        Public Reads As Integer
        ''' <summary>Called with the query's number before it is answered.</summary>
        Public OnRead As Action(Of Integer) = Sub(n)
                                              End Sub

        Public Function Answer(ByVal line As String) As String
            If line <> Query Then Return Nothing
            Dim n = Interlocked.Increment(Reads)
            OnRead(n)
            Return CStr(n * 1.5)
        End Function
    End Class
#End Region
End Class
