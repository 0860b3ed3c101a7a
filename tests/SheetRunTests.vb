Imports System.IO
Imports System.Reflection

''' <summary>
''' Terminal-instruction sheet runs: MainForm page "ターミナル指示計測" (CmdRefInstBook,
''' CmdGetSheet, the sheet mode, CmdRunTest, CmdProgramRun, CmdStepRun, CmdListRun, CmdSpeedUp),
''' stdExcel's cell interpreter, the environment dialogs, and CmdWaitClass. The device is
''' a SHOT-302GS on LAN (a StageResponder) added with the program's own dialogs under alias X, so
''' that a cell "FXA1:Q:" (F, alias X, A = send and receive, result table 1) asks it Q:. Excel is
''' the stand-in of stubs/; the instruction workbooks are written here.
''' </summary>
Public Class SheetRunTests
    Implements IDisposable

    Private Const Ready As String = "+000000000,+000000000,K,K,R"
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "sheets-" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly stage As New StageResponder
    Private ReadOnly heard As New List(Of (Line As String, At As DateTime))
    Private ReadOnly peer As Responder
    Private ReadOnly f As MainForm

    Public Sub New()
        Call New ExcelAutomation.Application().Quit()
        peer = New Responder(Function(l)
                                 SyncLock heard
                                     heard.Add((l, DateTime.Now))
                                 End SyncLock
                                 Return stage.Answer(l)
                             End Function)
        f = Behind.Start()
        Behind.Show(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If LANobj(1).IO_Open_State Then LANobj(1).SGIOClose()
        For i = 1 To MAX_SETTING_TBL
            SettingTbl(i) = ""
        Next
        stdExcel.RunCellTblFlg = False
        peer.Dispose()
        Call New ExcelAutomation.Application().Quit()
        Directory.Delete(dir, True)
    End Sub

#Region "Runs"
    ''' <summary>The run test passes; the program run asks the stage at both FXA1:Q: cells, a
    ''' second apart (W:1), and the saved book's Result sheet holds each answer in the cell of its
    ''' command.</summary>
    <Fact>
    Public Sub ProgramRunWritesEachAnswerIntoTheSameCellOfTheResultSheet()
        Dim book = Prepare("FXA1:Q:", "W:1", "FXA1:Q:", "END")
        Click("CmdRunTest")
        Assert.Equal("Test Result = OK", f.LabelSt.Text)
        Dim runFrom = heard.Count
        Click("CmdProgramRun")
        Assert.Empty(Ui.Messages)
        Dim run = heard.Skip(runFrom).ToArray()
        Assert.Equal({"Q:", "Q:"}, run.Select(Function(h) h.Line).ToArray())
        Assert.InRange((run(1).At - run(0).At).TotalSeconds, 1.0, 2.5)
        Assert.Equal({Ready, "", Ready, ""}, Cells(book, "Result", 4))
    End Sub

    ''' <summary>Loop A2 A5 2 at A1 holds Loop A3 A4 2 at A2, whose range starts with Jump A4: the
    ''' Jump keeps the inner loop going, so both passes of the outer loop ask Q: in both inner passes
    ''' and once more before M:.</summary>
    <Fact>
    Public Sub JumpInsideAnInnerLoopRunsEveryPassOfThatLoop()
        Prepare("Loop A2 A5 2", "Loop A3 A4 2", "Jump A4", "FXA1:Q:", "FXA1:M:1+P100", "END")
        Dim runFrom = heard.Count
        Click("CmdProgramRun")
        Assert.Empty(Ui.Messages)
        Dim pass = {"Q:", "Q:", "Q:", "M:1+P100"}
        Assert.Equal(pass.Concat(pass).ToArray(), heard.Skip(runFrom).Take(8).Select(Function(h) h.Line).ToArray())
    End Sub

    ''' <summary>A cell naming an alias no device has: the run test and the run stop at it with the
    ''' interpreter's error, and nothing after it is sent.</summary>
    <Fact>
    Public Sub UnknownAliasStopsTestAndRunWithTheFormError()
        Prepare("FYA1:Q:", "FXA1:Q:", "END")
        Dim runFrom = heard.Count
        Click("CmdRunTest")
        Assert.Equal({"Form error.(Alias)"}, Ui.Messages)
        Assert.Equal("Test Result = NG", f.LabelSt.Text)
        Click("CmdProgramRun")
        Assert.Equal({"Form error.(Alias)"}, Ui.Messages)
        Assert.Equal(runFrom, heard.Count)
    End Sub

    ''' <summary>V:1 (wait-until table 1: Q: until "R" at position 27, the stage's ready flag) asks
    ''' again while the stage moves and goes on once it stands.</summary>
    <Fact>
    Public Sub WaitUntilCellAsksUntilTheReplyMatchesAtItsPosition()
        stage.StepsPerQuery = 1000
        WaitUntilTbl(0) = New WAIT_UNTIL_TBL With {.SendStr = "Q:", .RecvStr = "R", .StartPosition = 27, .GetLength = 1, .TimeOut = 10}
        Dim book = Prepare("FXA1:M:1+P3000", "FXA1:G:", "FXA1:V:1", "FXA1:Q:", "END")
        Dim runFrom = heard.Count
        Click("CmdProgramRun")
        Assert.Empty(Ui.Messages)
        Assert.Equal({"M:1+P3000", "G:", "Q:", "Q:", "Q:", "Q:", "Q:"}, heard.Skip(runFrom).Select(Function(h) h.Line).ToArray())
        Assert.Equal({"OK", "OK", "", "+000003000,+000000000,K,K,R"}, Cells(book, "Result", 4))
    End Sub

    ''' <summary>Stop on the running dialog ends a run waiting at W:30.</summary>
    <Fact>
    Public Sub StopOnTheRunningDialogEndsTheRun()
        Prepare("FXA1:Q:", "W:30", "FXA1:Q:", "END")
        Dim runFrom = heard.Count
        Dim started = DateTime.Now
        Ui.Run(Sub()
                   Dim t As New System.Windows.Forms.Timer With {.Interval = 300}
                   AddHandler t.Tick, Sub()
                                          Dim c = Application.OpenForms.OfType(Of CancelDialog)().FirstOrDefault()
                                          If c IsNot Nothing AndAlso c.Visible Then c.CmdStop.PerformClick()
                                      End Sub
                   t.Start()
                   Ui.CallPrivate(f, "CmdProgramRun_Click", f.CmdProgramRun, EventArgs.Empty)
                   t.Dispose()
               End Sub)
        Assert.True((DateTime.Now - started).TotalSeconds < 10)
        Assert.Equal({"Q:"}, heard.Skip(runFrom).Select(Function(h) h.Line).ToArray())
    End Sub

    ''' <summary>The step run shows each cell before it runs it: Run, Skip, Run, and Run at END.</summary>
    <Fact>
    Public Sub StepRunAsksBeforeEachCell()
        Dim book = Prepare("FXA1:Q:", "FXA1:Q:", "FXA1:Q:", "END")
        Dim asked As New List(Of String)
        Dim presses = New Queue(Of String)({"CmdDo", "CmdSkip", "CmdDo", "CmdDo"})
        Dim runFrom = heard.Count
        Ui.Run(Sub()
                   Dim until = DateTime.Now.AddSeconds(30)
                   Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
                   AddHandler t.Tick, Sub()
                                          Dim s = Application.OpenForms.OfType(Of StepRunForm)().FirstOrDefault()
                                          If s Is Nothing OrElse Not s.Visible OrElse StepRunType <> -1 OrElse Not s.CmdDo.Enabled Then Return
                                          If presses.Count = 0 OrElse DateTime.Now > until Then s.CmdEnd.PerformClick() : Return
                                          asked.Add(s.LblSheet.Text & "!" & s.LblCell.Text)
                                          CType(CallByName(s, presses.Dequeue(), CallType.Get), Button).PerformClick()
                                      End Sub
                   t.Start()
                   Ui.CallPrivate(f, "CmdStepRun_Click", f.CmdStepRun, EventArgs.Empty)
                   t.Dispose()
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal({"Steps!A1", "Steps!A2", "Steps!A3", "Steps!A4"}, asked)
        Assert.Equal(2, heard.Count - runFrom)
        Assert.Equal({Ready, "", Ready, ""}, Cells(book, "Result", 4))
    End Sub

    ''' <summary>GARVONO.sgt lists two .sga files naming two books (the second made from the first
    ''' as saved by File > Save); the list run loads and runs each in turn, connecting by the
    ''' automatic test.</summary>
    <Fact>
    Public Sub ListRunRunsEachSgaListedInTheSgt()
        Dim a = Prepare("FXA1:Q:", "END")
        Dim b = Workbook("B.xlsx", "FXA1:M:1+P200", "FXA1:G:", "FXA1:Q:", "END")
        Auto_Test = True
        Dim sgaA = Path.Combine(dir, "A.sga"), sgaB = Path.Combine(dir, "B.sga")
        Ui.Run(Sub() f.Mnu_File_Save_Click(f.Mnu_File_Save, EventArgs.Empty), Function(m) Ui.AnswerFile(m, sgaA))
        File.WriteAllText(sgaB, File.ReadAllText(sgaA).Replace(a, b))
        Dim sgt = Path.Combine(dir, "GARVONO.sgt")
        File.WriteAllLines(sgt, {sgaA, "", sgaB})
        Dim oldSgt = SettingTblFile
        Try
            SettingTblFile = sgt
            ReadSettingTbl()
        Finally
            SettingTblFile = oldSgt
        End Try
        Dim runFrom = heard.Count
        Click("CmdListRun")
        Assert.Empty(Ui.Messages)
        Assert.Equal({"Q:", "M:1+P200", "G:", "Q:"}, heard.Skip(runFrom).Select(Function(h) h.Line).ToArray())
        Assert.Equal({Ready, ""}, Cells(a, "Result", 2))
        Assert.Equal({"OK", "OK", "+000000200,+000000000,K,K,B", ""}, Cells(b, "Result", 4))
    End Sub

    ''' <summary>Speed-up reads the area's cells once; the run then takes them from that table,
    ''' not from the book changed on disk since.</summary>
    <Fact>
    Public Sub SpeedUpRunsFromTheCellsReadBefore()
        Prepare("FXA1:Q:", "END")
        UseCellTblFlg = True
        AreaStr = "A1:A2"
        Click("CmdSpeedUp")
        Workbook("Inst.xlsx", "FXA1:M:1+P5", "END")
        Dim runFrom = heard.Count
        Click("CmdProgramRun")
        Assert.Empty(Ui.Messages)
        Assert.Equal({"Q:"}, heard.Skip(runFrom).Select(Function(h) h.Line).ToArray())
    End Sub

    ''' <summary>COLUMN mode: column A (typed "a") to the stage with the default send and receive,
    ''' its answers to the sheet ResultSetDialog names; column B to the stage as Send only, so
    ''' nothing is read or written for it.</summary>
    <Fact>
    Public Sub ColumnRangesRunToTheirDeviceWithTheirTypeAndResultSheet()
        Prepare("Q:|M:1+P100|END")
        Dim answers = Workbook("Answers.xlsx", "")
        Ui.Run(Sub()
                   f.DGVSheet.CurrentCell = f.DGVSheet(2, 0)
                   f.DGVSheet.BeginEdit(True)
                   CType(f.DGVSheet.EditingControl, ComboBox).SelectedIndex = 1
                   f.DGVSheet.EndEdit()
                   Type(f.DGVGrid, 0, "a")
                   Pick(f.DGVGrid, 3, 0, 0)
                   Type(f.DGVGrid, 1, "B")
                   Pick(f.DGVGrid, 3, 1, 0)
                   Pick(f.DGVGrid, 5, 1, 0)
                   f.DGVGrid.CurrentCell = f.DGVGrid(1, 2)
               End Sub)
        Assert.Equal("Send&Receive", f.DGVGrid(5, 0).Value)
        Ui.Run(Sub() Ui.CallPrivate(f, "DGVGrid_CellContentClick", f.DGVGrid, New DataGridViewCellEventArgs(4, 0)),
               Function(m)
                   If Ui.AnswerFile(m, answers) Then Return True
                   Dim r = TryCast(m, ResultSetDialog)
                   If r Is Nothing Then Return False
                   Return Later(r, Sub()
                                       r.TxtOutSheet.Text = "Answers"
                                       r.CmdRefOutBook.PerformClick()
                                       r.CmdOK.PerformClick()
                                   End Sub)
               End Function)
        Click("CmdRunTest")
        Assert.Equal("Test Result = OK", f.LabelSt.Text)
        Dim runFrom = heard.Count
        Click("CmdProgramRun")
        Assert.Empty(Ui.Messages)
        Assert.Equal({"Q:", "M:1+P100"}, heard.Skip(runFrom).Select(Function(h) h.Line).ToArray())
        Assert.Equal({Ready, ""}, Cells(answers, "Answers", 2))
    End Sub

    ''' <summary>CmdWaitClass itself: True as soon as the reply has "R" at position 27; False after
    ''' the one-second timeout when the wanted text is never at position 25.</summary>
    <Fact>
    Public Sub CommandWaitMatchesAtThePositionOrTimesOut()
        Dim oldStart = StartFlg
        LANobj(1) = New SGLAN With {.Host = "127.0.0.1", .PortNum = peer.Port}
        Assert.True(LANobj(1).SGIOOpen())
        Dim w As New CmdWaitClass With {.Interface_Renamed = IF_LAN}
        Try
            StartFlg = True
            Dim t0 = DateTime.Now
            Assert.True(w.Command_Wait(LANobj(1), "Q:", New String("1"c, 26) & "R", 27, 1, 1))
            Dim t1 = DateTime.Now
            Assert.False(w.Command_Wait(LANobj(1), "Q:", New String("1"c, 24) & "R", 25, 1, 1))
            Dim t2 = DateTime.Now
            Assert.True((t1 - t0).TotalSeconds < 0.9)
            Assert.InRange((t2 - t1).TotalSeconds, 1.0, 2.5)
        Finally
            StartFlg = oldStart
        End Try
    End Sub
#End Region

#Region "Environment"
    ''' <summary>Env > program/Excel (EnvDialog) and Env > terminal (EnvSGTERM with FormatDialog,
    ''' ResultDialog and ListDialog): OK keeps the values, Cancel drops them, and a .sga saved
    ''' afterwards gives them back when it is loaded.</summary>
    <Fact>
    Public Sub EnvironmentDialogsKeepWhatOkConfirms()
        Dim oldEnd = (PlanEndStrFlg, PlanEndCellStr)
        Dim listed = Path.Combine(dir, "listed.sga")
        File.WriteAllText(listed, "")
        Try
            EnvDialogAnswer(Sub(d)
                                d._OptionExcel_1.Checked = True
                                d.CheckExcelMsg.CheckState = CheckState.Unchecked
                                d.TextSeparator.Text = ";"
                                d.TextSpace.Text = "20"
                                d.CheckTimeWrt.CheckState = CheckState.Checked
                                d.CheckReturnOrigin.CheckState = CheckState.Unchecked
                                d._OptionExcelSize_2.Checked = True
                                d.CheckAutoTest.CheckState = CheckState.Checked
                                d._OptionBeep_1.PerformClick()
                                d._OptEndStr_1.PerformClick()
                                d.TxtEndStr.Text = "STOP"
                                d.ValidateChildren()
                                d.OKButton.PerformClick()
                            End Sub)
            Dim program = ProgramEnv()
            Assert.Equal("True,False,;,20,True,False,2,True,True,True,STOP", program)
            EnvDialogAnswer(Sub(d)
                                d.TextSeparator.Text = "|"
                                d.CheckTimeWrt.CheckState = CheckState.Unchecked
                                d.ValidateChildren()
                                d.CancelButton_Renamed.PerformClick()
                            End Sub)
            Assert.Equal(program, ProgramEnv())

            Dim untouched = TerminalEnv()
            EnvSgtermAnswer(Sub(e) e.OKButton.PerformClick(), listed)
            Assert.Equal(untouched, TerminalEnv())
            EnvSgtermAnswer(Sub(e)
                                e._OptDir_1.Checked = True
                                e._OptSpace_1.Checked = True
                                e.TxtEndStr.Text = "FIN"
                                e.CmbEndType.SelectedIndex = 0
                                e._OptExcelClose_1.PerformClick()
                                e.CmbExcelClose.SelectedIndex = 1
                                e._OptWindowSize_1.Checked = True
                                e._OptScroll_1.Checked = True
                                e.RadioFast2.PerformClick()
                                e.TextFast.Text = "A1:C10"
                                e.CmdFormatSet.PerformClick()
                                e.CmdResultSet.PerformClick()
                                e.CmdListSet.PerformClick()
                                e.OKButton.PerformClick()
                            End Sub, listed)
            Assert.Equal({"Character start position = 1 - 100"}, Ui.Messages)
            Dim terminal = TerminalEnv()
            Assert.Equal("False,1,True,FIN,True,True,False,1,False,True,A1:C10,T:,Q:/R/27/1/10,SGTERM.xls/Out", terminal)
            Assert.Equal(listed, SettingTbl(1))
            Assert.True(f.Enabled)
            Assert.True(f.CmdSpeedUp.Enabled)
            EnvSgtermAnswer(Sub(e)
                                e._OptDir_0.Checked = True
                                e.TxtEndStr.Text = "X"
                                e.CancelButton_Renamed.PerformClick()
                            End Sub, listed)
            Assert.Equal(terminal, TerminalEnv())

            Dim sga = Path.Combine(dir, "env.sga")
            Ui.Run(Sub() f.Mnu_File_Save_Click(f.Mnu_File_Save, EventArgs.Empty), Function(m) Ui.AnswerFile(m, sga))
            Ui.Run(Sub()
                       f.InitAllData()
                       PlanEndStrFlg = False
                       PlanEndCellStr = "END"
                       UseCellTblFlg = False
                       AreaStr = ""
                   End Sub)
            Assert.NotEqual(terminal, TerminalEnv())
            Ui.Run(Sub() f.ReadSetFile(sga))
            Assert.Empty(Ui.Messages)
            Assert.Equal(program, ProgramEnv())
            Assert.Equal(terminal.Replace(",True,A1:C10,", ",False,,"), TerminalEnv())
        Finally
            PlanEndStrFlg = oldEnd.PlanEndStrFlg
            PlanEndCellStr = oldEnd.PlanEndCellStr
        End Try
    End Sub

    ''' <summary>The values EnvDialog edits, in its order.</summary>
    Private Shared Function ProgramEnv() As String
        Return String.Join(",", {Excel_Close, Excel_CloseMsg, Text_SEPARATOR, Text_SpaceNum, Time_Write, Return_Org, ExcelDisplayMode, Auto_Test, BeepSound, PlanEndStrFlg, PlanEndCellStr})
    End Function

    ''' <summary>The values EnvSGTERM and its FormatDialog and ResultDialog edit.</summary>
    Private Shared Function TerminalEnv() As String
        Dim w = WaitUntilTbl(0)
        Return String.Join(",", {Dir_Flg, SpaceCell_Flg, EndStr_Flg, EndCell_Str, EndType, ExlClose, ExlCloseMsg, WindowSize, Scroll_Flg, UseCellTblFlg, AreaStr, WaitFormat}) &
               "," & String.Join("/", {w.SendStr, w.RecvStr, w.StartPosition, w.GetLength, w.TimeOut}) & "," & OutputTbl(2).Book & "/" & OutputTbl(2).Sheet
    End Function

    Private Sub EnvDialogAnswer(ByVal answer As Action(Of EnvDialog))
        Dim failures As New List(Of Exception)
        Ui.Run(Sub() Ui.CallPrivate(f, "Mnu_Env_SGEMCS_Click", f, EventArgs.Empty),
               Function(m) TypeOf m Is EnvDialog AndAlso Later(m, Sub() answer(CType(m, EnvDialog)), failures))
        Assert.Empty(failures)
    End Sub

    ''' <summary>EnvSGTERM answered by answer; its FormatDialog sets the wait symbol T and
    ''' wait-until row 1, where a start position 0 typed over the 27 is refused with a message and
    ''' dropped (Esc), its ResultDialog names sheet "Out" for table 2, and its ListDialog takes
    ''' listed as entry 1 through its file dialog.</summary>
    Private Sub EnvSgtermAnswer(ByVal answer As Action(Of EnvSGTERM), ByVal listed As String)
        Dim failures As New List(Of Exception)
        Ui.Run(Sub() Ui.CallPrivate(f, "Mnu_Env_SGTERM_Click", f, EventArgs.Empty),
               Function(m)
                   If Ui.AnswerFile(m, listed) Then Return True
                   If TypeOf m Is EnvSGTERM Then Return Later(m, Sub() answer(CType(m, EnvSGTERM)), failures)
                   If TypeOf m Is FormatDialog Then
                       Dim fd = CType(m, FormatDialog)
                       Return Later(fd, Sub()
                                            fd.TxtWait.Text = "T"
                                            fd.ValidateChildren()
                                            Type(fd.DGVWaitUntil, 0, "Q:", "R", "27", "1", "10")
                                            fd.DGVWaitUntil.CurrentCell = fd.DGVWaitUntil(3, 0)
                                            fd.DGVWaitUntil.BeginEdit(True)
                                            fd.DGVWaitUntil.EditingControl.Text = "0"
                                            fd.DGVWaitUntil.EndEdit()
                                            fd.DGVWaitUntil.CancelEdit()
                                            fd.CmdOK.PerformClick()
                                        End Sub, failures)
                   End If
                   If TypeOf m Is ResultDialog Then
                       Dim rd = CType(m, ResultDialog)
                       Return Later(rd, Sub()
                                            rd.DGVOutput.CurrentCell = rd.DGVOutput(3, 1)
                                            rd.DGVOutput.BeginEdit(True)
                                            rd.DGVOutput.EditingControl.Text = "Out"
                                            rd.DGVOutput.EndEdit()
                                            rd.CmdOK.PerformClick()
                                        End Sub, failures)
                   End If
                   If TypeOf m Is ListDialog Then
                       Dim ld = CType(m, ListDialog)
                       Return Later(ld, Sub()
                                            Ui.CallPrivate(ld, "DGVSetTbl_CellContentClick", ld.DGVSetTbl, New DataGridViewCellEventArgs(2, 0))
                                            ld.CmdOK.PerformClick()
                                        End Sub, failures)
                   End If
                   Return False
               End Function)
        Assert.Empty(failures)
    End Sub

    ''' <summary>Picks item index of the combo in a grid cell.</summary>
    Private Shared Sub Pick(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal index As Integer)
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        CType(g.EditingControl, ComboBox).SelectedIndex = index
        g.EndEdit()
    End Sub

    ''' <summary>Types texts into row of a grid from column 1 on, one cell after the other.</summary>
    Private Shared Sub Type(ByVal g As DataGridView, ByVal row As Integer, ParamArray texts() As String)
        For c = 1 To texts.Length
            g.CurrentCell = g(c, row)
            g.BeginEdit(True)
            g.EditingControl.Text = texts(c - 1)
            g.EndEdit()
        Next
    End Sub
#End Region

#Region "Set-up"
    ''' <summary>Runs action once the current modal hand-off has returned, so that the dialogs it
    ''' opens are handed over too; what it throws is kept in failures.</summary>
    Private Shared Function Later(ByVal m As Form, ByVal action As Action, Optional ByVal failures As List(Of Exception) = Nothing) As Boolean
        m.BeginInvoke(New MethodInvoker(Sub()
                                            Try
                                                action()
                                            Catch ex As Exception
                                                failures?.Add(ex)
                                            End Try
                                        End Sub))
        Return True
    End Function

    ''' <summary>Clicks a button of the main window (its handler, as the click does).</summary>
    Private Sub Click(ByVal button As String)
        Ui.Run(Sub() Ui.CallPrivate(f, button & "_Click", CallByName(f, button, CallType.Get), EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' A SHOT-302GS on LAN with alias X, added with the program's dialogs: CommandAdd (controller),
    ''' CommandSet (model, LAN to the peer, alias) and its communication test with Q:.
    ''' </summary>
    Private Sub AddStage()
        Ui.Run(Sub() Ui.CallPrivate(f, "CommandAdd_Click", f.CommandAdd, EventArgs.Empty),
               Function(m)
                   Dim d = TryCast(m, DeviceAddDialog)
                   If d Is Nothing Then Return False
                   d._DeviceOption_0.PerformClick()
                   d.OKButton.PerformClick()
                   Return True
               End Function)
        Ui.Run(Sub()
                   f.ListView1.SelectedItems.Clear()
                   f.ListView1.Items(f.ListView1.Items.Count - 1).Selected = True
               End Sub)
        Ui.Run(Sub() Ui.CallPrivate(f, "CommandSet_Click", f.CommandSet, EventArgs.Empty),
               Function(m)
                   If TypeOf m Is LAN_Settings Then
                       Dim l = CType(m, LAN_Settings)
                       l.HostText.Text = "127.0.0.1"
                       l.PortNumText.Text = CStr(peer.Port)
                       l.ValidateChildren()
                       l.LANOKButton.PerformClick()
                       Return True
                   End If
                   If TypeOf m Is CommTestDialog Then
                       Dim t = CType(m, CommTestDialog)
                       t.TextWrt.Text = "Q:"
                       t.OptionTest_2.PerformClick()
                       t.ValidateChildren()
                       t.TestButton.PerformClick()
                       t.OKButton.PerformClick()
                       Return True
                   End If
                   Dim s = TryCast(m, DeviceSetDialog)
                   If s Is Nothing Then Return False
                   Return Later(s, Sub()
                                       s.ComboDev.SelectedIndex = 4
                                       s._IFOption_3.Checked = True
                                       s.TextDevAlias.Text = "X"
                                       s.CommandComm.PerformClick()
                                       s.CommandTest.PerformClick()
                                       s.OKButton.PerformClick()
                                   End Sub)
               End Function)
        Assert.Equal(1S, LAN_Test_Result(1))
        Assert.Equal("X", DeviceList.Dev_Alias(1))
    End Sub

    ''' <summary>
    ''' The stage added, the terminal page opened, a workbook Inst.xlsx (see Workbook) chosen
    ''' with CmdRefInstBook, its sheets read with CmdGetSheet, the sheet set to CELL; and Excel set
    ''' to close after the run saving the books without asking (EnvSGTERM's "Exit Excel").
    ''' </summary>
    Private Function Prepare(ParamArray cells() As String) As String
        AddStage()
        Ui.Run(Sub() f.SSTab1.SelectedIndex = 1)
        Dim book = Workbook("Inst.xlsx", cells)
        Ui.Run(Sub() Ui.CallPrivate(f, "CmdRefInstBook_Click", f.CmdRefInstBook, EventArgs.Empty),
               Function(m) Ui.AnswerFile(m, book))
        Click("CmdGetSheet")
        Assert.Equal("Steps", f.DGVSheet(1, 0).Value)
        Ui.Run(Sub()
                   f.DGVSheet.CurrentCell = f.DGVSheet(2, 0)
                   f.DGVSheet.BeginEdit(True)
                   CType(f.DGVSheet.EditingControl, ComboBox).SelectedIndex = 4
                   f.DGVSheet.EndEdit()
               End Sub)
        Assert.Equal(4S, InstSheet(0).Format_Renamed)
        ExlClose = True
        ExlCloseMsg = False
        Return book
    End Function

    ''' <summary>Writes a workbook whose sheet "Steps" holds one row per text from A1 down; "|"
    ''' separates the cells of a row.</summary>
    Private Function Workbook(ByVal name As String, ParamArray cells() As String) As String
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet = book.CreateSheet("Steps")
        For r = 0 To cells.Length - 1
            Dim row = sheet.CreateRow(r)
            Dim texts = cells(r).Split("|"c)
            For c = 0 To texts.Length - 1
                row.CreateCell(c).SetCellValue(texts(c))
            Next
        Next
        Dim file = Path.Combine(dir, name)
        Using s = IO.File.Create(file)
            book.Write(s)
        End Using
        Return file
    End Function

    ''' <summary>The texts of the first n cells of column A of a sheet of a saved workbook.</summary>
    Private Shared Function Cells(ByVal book As String, ByVal sheet As String, ByVal n As Integer) As String()
        Using s = File.OpenRead(book)
            Dim sh = NPOI.SS.UserModel.WorkbookFactory.Create(s).GetSheet(sheet)
            Return Enumerable.Range(0, n).Select(Function(r) If(sh.GetRow(r)?.GetCell(0)?.ToString(), "")).ToArray()
        End Using
    End Function
#End Region
End Class
