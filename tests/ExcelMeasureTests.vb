Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Excel-instruction measurement (MainForm page "Excel指示計測", StdExcelModule, StdMeasModule):
''' the plan made from an instruction workbook, the automatic run into a workbook and into a text
''' file, the step run, the EVRAVIO hooks of external-device columns and the refusal of a changed
''' instruction workbook. Excel is the stand-in of stubs/; the stage is a StageResponder on LAN 1,
''' the instrument answers MEAS? on the serial line COM3 with 0.5, 1.5, 2.5, ...
''' </summary>
Public Class ExcelMeasureTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own directory, which Dispose
    ''' deletes.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "excelmeas-" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly stage As New StageResponder
    Private ReadOnly stageLine As New Responder(AddressOf stage.Answer)
    ''' <summary>
    ''' The serial meter's link is created in the current directory under the name COM3.
    ''' </summary>
    Private ReadOnly meter As New SerialMeter(Path.Combine(Environment.CurrentDirectory, "COM3"))
    Private ReadOnly f As MainForm

    Public Sub New()
        ' ResultBook takes the first open workbook that has a Result sheet. The application is
        ' quit here and again in Dispose, so one test's workbooks are not found by the next.
        Call New ExcelAutomation.Application().Quit()
        f = Behind.Start()
        Behind.Show(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The lines opened by AddStageAndMeter are closed before their peers are disposed.
        ' SGLCESFlg is reset because one test turns it on and the module state carries over to
        ' later tests.
        If LANobj(1).IO_Open_State Then LANobj(1).SGIOClose()
        If RSobj(3).IO_Open_State Then RSobj(3).SGIOClose()
        SGLCESFlg = False
        stageLine.Dispose()
        meter.Dispose()
        Call New ExcelAutomation.Application().Quit()
        Directory.Delete(dir, True)
    End Sub

#Region "Jobs"
    <Fact>
    Public Sub AutomaticRunWritesResultSheetAndTextFile()
        AddStageAndMeter()
        ' There are three instruction rows: X, Y and a Meter column, with the meter cells left
        ' empty.
        Dim book = Instructions("Plan.xlsx", {"X", "Y", "Meter"}, {1000, 2000}, {1500, -500}, {0, 300})
        OpenPlan(book)
        Assign(0, "Stage_Axis1")
        Assign(1, "Stage_Axis2")
        Assign(2, "Meter")
        ' _OptSave_2 sends the result to a workbook, which ResultBook then finds.
        Ui.Run(Sub() f._OptSave_2.Checked = True)

        Start()
        Assert.Empty(Ui.Messages)
        ' Moves are relative to the previous row. Axis 1 goes 0→1000 (+1000), →1500 (+500), →0
        ' (−1500). Axis 2 goes 0→2000, →−500 (−2500), →300 (+800). The closing M:2-P300 brings
        ' axis 2 from 300 back to 0.
        Assert.Equal({"M:1+P1000", "M:2+P2000", "M:1+P500", "M:2-P2500", "M:1-P1500", "M:2+P800", "M:2-P300"},
                     stageLine.Lines().Where(Function(l) l.StartsWith("M:")).ToArray())
        Dim result = ResultBook()
        Assert.Equal({"Stage_Axis1", "Stage_Axis2", "Meter_Data1"}, Cells(result, "Result", 1))
        ' Each reading is the meter's query count minus 0.5: 0.5, then 1.5, then 2.5.
        Assert.Equal({"1000", "2000", "0.5"}, Cells(result, "Result", 2))
        Assert.Equal({"1500", "-500", "1.5"}, Cells(result, "Result", 3))
        Assert.Equal({"0", "300", "2.5"}, Cells(result, "Result", 4))
        ' An empty fifth row shows that only the three instruction rows were written.
        Assert.Empty(Cells(result, "Result", 5))
        Dim title = result.Worksheets("Title")
        ' The Title sheet holds today's date in B1, dates in B15 and B16, and the instruction
        ' workbook's path in B5.
        Assert.Equal(Today, CDate(title.Cells(1, 2).Value).Date)
        Assert.IsType(Of Date)(title.Cells(15, 2).Value)
        Assert.IsType(Of Date)(title.Cells(16, 2).Value)
        Assert.Equal(book, title.Cells(5, 2).Value)

        ' The same plan into a text file, the reading now split into two values at the point.
        EnvKeisoku.Data_Div(DeviceList.Dev_Env(2)) = 2
        EnvKeisoku.Sep_Str(DeviceList.Dev_Env(2)) = "."
        Dim text = Path.Combine(dir, "result.txt")
        Ui.Run(Sub()
                   f._OptSave_1.Checked = True
                   Ui.CallPrivate(f, "CmdSaveFileRef_Click", f, EventArgs.Empty)
               End Sub, Function(m) Ui.AnswerFile(m, text))
        Start()
        Assert.Empty(Ui.Messages)
        Dim lines = File.ReadAllLines(text)
        Assert.Equal("[Version]," & GARVONO.My.MyProject.Application.Info.Title & " " & VerStr, lines(0))
        ' The header is found by its exact text, then come three data rows and an empty line. The
        ' file then ends after three more lines starting with str1076 to str1078, which makes head
        ' + 1 + 3 + 1 + 3 = head + 8 lines in all.
        Dim head = Array.IndexOf(lines, "Stage_Axis1(Pulse),Stage_Axis2(Pulse),Meter_Data1,Meter_Data2,")
        Assert.True(head > 0, String.Join(vbLf, lines))
        Assert.Equal({"1000,2000,3,5", "1500,-500,4,5", "0,300,5,5", ""}, lines.Skip(head + 1).Take(4).ToArray())
        Assert.Equal({GARVONO.My.Resources.Resources.str1076, GARVONO.My.Resources.Resources.str1077, GARVONO.My.Resources.Resources.str1078}, lines.Skip(head + 5).Select(Function(l) l.Split(","c)(0)).ToArray())
        Assert.Equal(head + 8, lines.Length)
    End Sub

    <Fact>
    Public Sub StepRunWritesARowWithItsMarkForEachNext()
        AddStageAndMeter()
        OpenPlan(Instructions("Plan.xlsx", {"X", "Y", "Meter"}, {1000, 2000}, {1500, -500}, {0, 300}))
        Assert.Equal({GARVONO.My.Resources.Resources.str512, GARVONO.My.Resources.Resources.str513}, f.CmbMeasType.Items.Cast(Of String)())
        Ui.Run(Sub()
                   ' Index 1 selects the step type, str513.
                   f.CmbMeasType.SelectedIndex = 1
                   f.TxtMark.Text = "OK"
                   f.TxtNoMark.Text = "-"
                   f._OptSave_2.Checked = True
               End Sub)

        ' Each timer tick presses the button at the head of the queue only while it is enabled. A
        ' press therefore waits until the step form is ready again.
        Dim presses = New Queue(Of String)({"CmdNext", "CmdMark", "CmdNext", "CmdNext", "CmdExit"})
        Start(Sub(stepForm)
                  ' CallByName fetches the button control through the property of that name.
                  Dim button = CType(CallByName(stepForm, presses.Peek(), CallType.Get), Button)
                  If button.Enabled Then presses.Dequeue() : button.PerformClick()
              End Sub)
        Assert.Empty(presses)
        Assert.Empty(Ui.Messages)
        Dim result = ResultBook()
        Assert.Equal({"Stage_Axis1", "Stage_Axis2", "Meter_Data1", "Mark"}, Cells(result, "Result", 1))
        ' The Mark pressed after the first Next lands on the first measured row. Rows that are not
        ' marked get TxtNoMark's "-".
        Assert.Equal({"1000", "2000", "0.5", "OK"}, Cells(result, "Result", 2))
        Assert.Equal({"1500", "-500", "1.5", "-"}, Cells(result, "Result", 3))
        Assert.Equal({"0", "300", "2.5", "-"}, Cells(result, "Result", 4))
        Assert.Empty(Cells(result, "Result", 5))
        ' Exit leaves the stage at the last row. Unlike the automatic run, no return move to 0 is
        ' sent.
        Assert.Equal({0L, 300L}, stage.Position)
    End Sub

    ''' <summary>DLL002 and DLL001 reach their EVRAVIO hooks (001 shows its box); "DLL5", not
    ''' zero-padded, names no hook and the run reports the external device's error.</summary>
    <Fact>
    Public Sub ExternalDeviceColumnCallsTheEvravioHookItNames()
        AddStageAndMeter()
        ' The external device option 4 is added with SGLCESFlg set.
        SGLCESFlg = True
        AddDevice(4)
        OpenPlan(Instructions("Hooks.xlsx", {"X", "Hook"}, {100, "DLL002,1,2"}, {200, "DLL001,a"}, {300, "DLL5,x"}))
        Assign(0, "Stage_Axis1")
        Assign(1, "External")

        Dim boxes As New List(Of String)
        ' The first box, EVRAVIO_001 from DLL001, is pressed with Nothing. The external device
        ' error raised by DLL5 is answered with Ignore.
        Start(onModal:=Function(m)
                           If Not Ui.IsMessageBox(m) Then Return False
                           boxes.Add(Ui.MessageText(m))
                           Ui.Press(m, If(boxes.Count = 1, Nothing, "Ignore"))
                           Return True
                       End Function)
        Assert.Equal(2, boxes.Count)
        Assert.Equal("EVRAVIO_001", boxes(0))
        Assert.StartsWith("The error occurred in the external device." & vbCrLf & "(External)", boxes(1))
        ' Axis 1 steps 0→100→200→300, so +100 is sent three times, then −300 returns it to 0. The
        ' failing DLL5 row does not stop the moves.
        Assert.Equal({"M:1+P100", "M:1+P100", "M:1+P100", "M:1-P300"}, stageLine.Lines().Where(Function(l) l.StartsWith("M:")).ToArray())
    End Sub

    <Fact>
    Public Sub WorkbookWhoseHeadersNoLongerMatchThePlanIsRefused()
        AddStageAndMeter()
        Dim book = Instructions("Plan.xlsx", {"X", "Y", "Meter"}, {1000, 2000})
        OpenPlan(book)
        ' The same file is rewritten with fewer headers after the plan was read, so the workbook
        ' no longer matches the plan at StartExcel.
        Instructions("Plan.xlsx", {"X", "Y"}, {1000, 2000})

        Start()
        ' The refusal is the only message. No move is sent and the meter is never read.
        Assert.Equal({"The form of " & book & " was changed." & vbCrLf & "Rechoose an instruction file."}, Ui.Messages)
        Assert.DoesNotContain(stageLine.Lines(), Function(l) l.StartsWith("M:"))
        Assert.Equal(0, meter.Reads)
    End Sub

#End Region

#Region "Set-up"
    ''' <summary>Adds a device with the program's Add dialog: option 0 controller, 1 instrument,
    ''' 4 external device.</summary>
    Private Function AddDevice(ByVal optionNo As Integer) As Short
        ' Get_DevList is read before the add, and its value is returned as the new device's
        ' number.
        Dim n = DeviceList.Get_DevList()
        Ui.Run(Sub() Ui.CallPrivate(f, "CommandAdd_Click", f, EventArgs.Empty),
               Function(m)
                   Dim d = TryCast(m, DeviceAddDialog)
                   If d Is Nothing Then Return False
                   ' The option is fetched by its property name, so optionNo 0 is _DeviceOption_0.
                   CType(CallByName(d, "_DeviceOption_" & optionNo, CallType.Get), RadioButton).PerformClick()
                   d.OKButton.PerformClick()
                   Return True
               End Function)
        Return n
    End Function

    ''' <summary>A SHOT-302GS on LAN 1 and an instrument on COM3 asked MEAS?, both connected: the
    ''' state DeviceSetDialog (model, interface, port, connection test) and DiveceKeisokuDialog
    ''' (query) leave.</summary>
    Private Sub AddStageAndMeter()
        ' The state is set directly instead of through the dialogs. Set_SGObj builds the driver
        ' from Dev_Mark, and LANobj(1) is pointed at stageLine's port.
        Dim s = AddDevice(0)
        Dim env = DeviceList.Dev_Env(s)
        DeviceList.Dev_Name(s) = "Stage"
        DeviceList.Dev_IF(s) = IF_LAN
        DeviceList.Dev_No(s) = 1
        DeviceList.Dev_Mark(s) = DEV_SHOT302GS
        EnvController.Set_Data(env, DEV_SHOT302GS)
        EnvController(env) = True
        Ui.CallPrivate(f, "Set_SGObj", s)
        LANobj(1).Host = "127.0.0.1"
        LANobj(1).PortNum = stageLine.Port
        ' The line must open before the device is marked DEV_Comm_OK.
        Assert.True(LANobj(1).SGIOOpen())
        DeviceList.Dev_State(s) = DEV_Comm_OK

        Dim m = AddDevice(1)
        DeviceList.Dev_Name(m) = "Meter"
        DeviceList.Dev_IF(m) = IF_RS232C
        DeviceList.Dev_No(m) = 3
        EnvKeisoku.Wrt_Str(DeviceList.Dev_Env(m)) = SerialMeter.Query
        ' Port 3 becomes COM3, the link made by SerialMeter.
        RSobj(3).CommPort = 3
        Assert.True(RSobj(3).SGIOOpen())
        DeviceList.Dev_State(m) = DEV_Comm_OK
    End Sub

    ''' <summary>The Excel mode, its page, and the instruction workbook chosen with CmdInstFileRef.</summary>
    Private Sub OpenPlan(ByVal book As String)
        Ui.Run(Sub()
                   ' The mode is chosen on page 0, then page 1 is shown, and then the instruction
                   ' file is picked.
                   f.SSTab1.SelectedIndex = 0
                   f.ComboFuncMain.SelectedIndex = 1
                   f.SSTab1.SelectedIndex = 1
                   Ui.CallPrivate(f, "CmdInstFileRef_Click", f, EventArgs.Empty)
               End Sub,
               Function(m) Ui.AnswerFile(m, book))
        ' No message means the workbook was accepted as a plan.
        Assert.Empty(Ui.Messages)
    End Sub

    ''' <summary>Gives instruction column col the device item of the grid's picker (DGV_CellClick, CmbFGridT).</summary>
    Private Sub Assign(ByVal col As Integer, ByVal item As String)
        Ui.Run(Sub()
                   ' The cell is made current before the click handler runs. The picker's item is
                   ' then chosen by its text, and the assert checks that the cell took it.
                   f.DGV.CurrentCell = f.DGV(col, 0)
                   Ui.CallPrivate(f, "DGV_CellClick", f.DGV, New DataGridViewCellEventArgs(col, 0))
                   f.CmbFGridT.SelectedIndex = f.CmbFGridT.Items.IndexOf(item)
               End Sub)
        Assert.Equal(item, f.DGV(col, 0).Value)
    End Sub

    ''' <summary>StartExcel; each tick of the step form's window (while it is open) goes to onStep.</summary>
    Private Sub Start(Optional ByVal onStep As Action(Of Form) = Nothing, Optional ByVal onModal As Func(Of Form, Boolean) = Nothing)
        Ui.Run(Sub()
                   ' After 60 seconds the step form is closed, so a run stuck in stepping still
                   ' ends.
                   Dim until = DateTime.Now.AddSeconds(60)
                   Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
                   AddHandler t.Tick, Sub()
                                          Dim stepForm = Application.OpenForms.OfType(Of FrmMeasuringStep)().FirstOrDefault()
                                          If stepForm Is Nothing OrElse Not stepForm.Visible Then Return
                                          If DateTime.Now > until Then stepForm.Close() Else onStep(stepForm)
                                      End Sub
                   ' The timer starts only when onStep is given. Its ticks run on the UI thread
                   ' while StartExcel's loops pump messages, and it is disposed once StartExcel
                   ' returns.
                   If onStep IsNot Nothing Then t.Start()
                   Ui.CallPrivate(f, "StartExcel_Click", f.StartExcel, EventArgs.Empty)
                   t.Dispose()
               End Sub, onModal)
    End Sub

    ''' <summary>Writes an instruction workbook, sheet Instruction1: the headers in row 1, then the rows.</summary>
    Private Function Instructions(ByVal name As String, ByVal headers() As String, ParamArray rows()() As Object) As String
        ' The workbook is built with NPOI, headers in row index 0 and data from index 1.
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet = book.CreateSheet("Instruction1")
        Dim line = sheet.CreateRow(0)
        For c = 0 To headers.Length - 1
            line.CreateCell(c).SetCellValue(headers(c))
        Next
        For r = 0 To rows.Length - 1
            line = sheet.CreateRow(r + 1)
            For c = 0 To rows(r).Length - 1
                ' String values become text cells, and any other value is written as a number
                ' through CDbl.
                If TypeOf rows(r)(c) Is String Then line.CreateCell(c).SetCellValue(CStr(rows(r)(c))) Else line.CreateCell(c).SetCellValue(CDbl(rows(r)(c)))
            Next
        Next
        Dim file = Path.Combine(dir, name)
        Using s = IO.File.Create(file)
            book.Write(s)
        End Using
        Return file
    End Function

    ''' <summary>The workbook the run left open in Excel with a Result sheet.</summary>
    Private Shared Function ResultBook() As ExcelAutomation.Workbook
        For Each b As ExcelAutomation.Workbook In New ExcelAutomation.Application().Workbooks
            For Each s As ExcelAutomation.Worksheet In b.Worksheets
                ' The first workbook with a sheet named Result is returned; if none is found, the
                ' function throws.
                If s.Name = "Result" Then Return b
            Next
        Next
        Throw New InvalidOperationException("no Result sheet")
    End Function

    ''' <summary>The texts of a row, up to its first empty cell.</summary>
    Private Shared Function Cells(ByVal book As ExcelAutomation.Workbook, ByVal sheet As String, ByVal row As Integer) As String()
        Dim texts As New List(Of String)
        ' Cells are 1-based. Reading stops at the first empty cell, so a missing row gives an
        ' empty array.
        Do While book.Worksheets(sheet).Cells(row, texts.Count + 1).Value IsNot Nothing
            texts.Add(CStr(book.Worksheets(sheet).Cells(row, texts.Count + 1).Value))
        Loop
        Return texts.ToArray()
    End Function

    ''' <summary>
    ''' The instrument on the peer end of a serial pty pair (socat): it answers each MEAS? with
    ''' the next reading. It reads and writes through two streams, as Mono's FileStream shares
    ''' one buffer for reading and writing.
    ''' </summary>
    Private NotInheritable Class SerialMeter
        Implements IDisposable
        Public Const Query As String = "MEAS?"
        Public Reads As Integer
        Private ReadOnly portPath As String
        Private ReadOnly socat As Process
        Private ReadOnly input, output As FileStream

        Public Sub New(ByVal portPath As String)
            Me.portPath = portPath
            ' Links left from an earlier run are removed, so the wait below sees only the new
            ' link.
            File.Delete(portPath) : File.Delete(portPath & ".peer")
            ' socat joins two raw ptys without echo. The program opens portPath, and the meter
            ' serves portPath.peer.
            socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & portPath & " pty,raw,echo=0,link=" & portPath & ".peer") With {.UseShellExecute = False})
            ' The loop waits up to 100 × 50 ms = 5 s for the peer link, then goes on either way.
            For i = 1 To 100
                If File.Exists(portPath & ".peer") Then Exit For
                Thread.Sleep(50)
            Next
            input = New FileStream(portPath & ".peer", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            output = New FileStream(portPath & ".peer", FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Serve()
            Dim got As New System.Text.StringBuilder
            Dim one(0) As Byte
            Try
                ' One byte is read at a time until Read returns 0, or until Dispose closes the
                ' stream and the exception ends the loop.
                Do While input.Read(one, 0, 1) = 1
                    ' CR and LF both end a line. The length check skips the empty line between CR
                    ' and LF.
                    If one(0) <> 10 And one(0) <> 13 Then
                        got.Append(ChrW(one(0)))
                    ElseIf got.Length > 0 Then
                        If got.ToString() = Query Then
                            ' Increment returns the new count, so the first query gives 1 − 0.5 =
                            ' 0.5. The invariant culture keeps the decimal point, and CRLF ends
                            ' the reply.
                            Dim reply = System.Text.Encoding.ASCII.GetBytes((Interlocked.Increment(Reads) - 0.5).ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)
                            output.Write(reply, 0, reply.Length)
                            output.Flush()
                        End If
                        got.Clear()
                    End If
                Loop
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Closing the streams ends Serve. socat is killed only if it is still running, and its
            ' links are then removed.
            input.Dispose()
            output.Dispose()
            If Not socat.HasExited Then socat.Kill()
            File.Delete(portPath) : File.Delete(portPath & ".peer")
        End Sub
    End Class
#End Region
End Class
