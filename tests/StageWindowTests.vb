Imports System.ComponentModel
Imports System.IO

''' <summary>
''' The stage control windows: AxisCtlForm, GraphicAxisCtlForm with its .sgp points,
''' the ECC100 and RMC-102 windows; and the graphic window's helpers.
''' </summary>
Public Class StageWindowTests

    '--- helpers -------------------------------------------------------------

    ''' <summary>
    ''' A connected controller row as the device dialogs leave it (model, LAN port 1 to the peer,
    ''' state 1), with the controller objects built by MainForm.Set_SGObj; selected in the list.
    ''' </summary>
    Private Shared Function AddController(ByVal f As MainForm, ByVal mark As Short, ByVal port As Integer) As Short
        ' Takes the next free device row and a free controller environment, then fills the row the
        ' way the device dialogs do. LAN slot 1 is always used, so only one controller added here
        ' can be open at a time.
        Dim n As Short = DeviceList.Get_DevList()
        Dim env As Short = EnvController.Get_Num()
        DeviceList(n) = True
        DeviceList.Dev_kind(n) = DEV_Controller
        DeviceList.Dev_Env(n) = env
        DeviceList.Dev_Mark(n) = mark
        DeviceList.Dev_IF(n) = IF_LAN
        DeviceList.Dev_No(n) = 1
        EnvController.Set_Data(env, mark)
        EnvController(env) = True
        GraphicAxisCtl.Set_Data(env)
        ' The stage side is the test's Responder listening on this port on the local machine. The
        ' object is opened before the state is set to DEV_Comm_OK, as a row with a working link
        ' would be.
        LANobj(1) = New SGLAN With {.Host = "localhost", .PortNum = port}
        LANobj(1).SGIOOpen()
        DeviceList.Dev_State(n) = DEV_Comm_OK
        ' Set_SGObj is called only after the row's kind, mark, interface and state are filled in,
        ' because it builds the controller objects from those fields.
        Ui.CallPrivate(f, "Set_SGObj", n)
        f.ListView1.Items.Add("stage")
        ' SelItem is what CommandCtl_Click and the other MainForm buttons read to know which row
        ' to act on. The ListView item added just before gives the selection a visible entry.
        Ui.SetPrivate(f, "SelItem", n)
        Return n
    End Function

    ''' <summary>Closes the windows left open and deletes the row as CommandDel does.</summary>
    Private Shared Sub RemoveController(ByVal n As Short)
        ' The window list is copied with ToList before any Close, because closing a form changes
        ' Application.OpenForms while it is being enumerated.
        For Each w In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is AxisCtlForm OrElse TypeOf x Is GraphicAxisCtlForm OrElse TypeOf x Is AxisCtlECCForm OrElse TypeOf x Is AxisCtlRMCForm).ToList()
            w.Close()
        Next
        ' The link is closed only after the windows are shut, so no window is left polling a
        ' closed port.
        If DeviceList.Dev_IF(n) = IF_LAN Then LANobj(DeviceList.Dev_No(n)).SGIOClose()
        If DeviceList.Dev_IF(n) = IF_USB Then USBobj(DeviceList.Dev_No(n)).SGIOClose()
        ' SGForm(n) is cleared by hand here as well. Del_DevList then removes the row from the
        ' list.
        SGForm(n) = False
        GraphicAxisCtl.Set_Data(DeviceList.Dev_Env(n))
        DeviceList.Del_DevList(n, n)
    End Sub

    Private Shared Function Window(Of T As Form)() As T
        ' Single fails the test if no window of type T is open or if more than one is, so it also
        ' checks that exactly one window came up.
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Index of the first line at or after start that begins with prefix (-1: none).</summary>
    Private Shared Function Sent(ByVal lines As String(), ByVal prefix As String, Optional ByVal start As Integer = 0) As Integer
        ' A start at or past the end of lines skips the loop and returns -1. Lines are matched by
        ' prefix, so "M:1" also finds "M:1+P1000".
        For i = start To lines.Length - 1
            If lines(i).StartsWith(prefix) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Opens the graphic window (modal, from CommandCtl) for controller row n and runs body on it
    ''' once it shows; the window is closed after. Other modal forms go to onModal.
    ''' </summary>
    Private Shared Sub WithGraphicWindow(ByVal f As MainForm, ByVal body As Action(Of GraphicAxisCtlForm), Optional ByVal onModal As Func(Of Form, Boolean) = Nothing)
        ' The body runs inside the window's own message loop, so an assertion failure there cannot
        ' reach the test directly. It is stored here and thrown again once Ui.Run returns.
        Dim failure As Exception = Nothing
        Ui.Run(Sub() Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty),
               Function(m)
                   Dim g = TryCast(m, GraphicAxisCtlForm)
                   ' Any modal form other than the graphic window is passed to onModal, for
                   ' example the file dialogs in the .sgp test. With no onModal the callback
                   ' returns False for such forms.
                   If g Is Nothing Then Return onModal IsNot Nothing AndAlso onModal(m)
                   ' The body is not started before the window is shown. Until then the callback
                   ' returns False for this form.
                   If Not Ui.IsShown(g) Then Return False
                   ' BeginInvoke queues the body after the window's pending messages, so it runs
                   ' once the window is fully loaded rather than inside the callback.
                   g.BeginInvoke(New MethodInvoker(Sub()
                                                       Try
                                                           body(g)
                                                       Catch ex As Exception
                                                           failure = ex
                                                       Finally
                                                           ' Close sits in Finally so the modal window ends,
                                                           ' and CommandCtl_Click can return, even when the
                                                           ' body fails.
                                                           g.Close()
                                                       End Try
                                                   End Sub))
                   Return True
               End Function)
        ' The original exception is kept as the inner exception, so its stack trace still points
        ' into the body.
        If failure IsNot Nothing Then Throw New Exception("graphic window: " & failure.Message, failure)
    End Sub

    Private Shared Function LeftButtonAt(ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        ' One click with a wheel delta of zero, the args a plain left click would raise on
        ' MouseUp.
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    '--- GraphicAxisCtlForm --------------------------------------------------

    ''' <summary>True when the current-position mark (yellow, &HFFFF00) is drawn at pixel x, y of the plot.</summary>
    Private Shared Function MarkAt(ByVal plot As PictureBox, ByVal x As Integer, ByVal y As Integer) As Boolean
        ' The Image must be a Bitmap for the cast. Colors are compared by ARGB value, so a pixel
        ' of the mark color anywhere in the plot counts, not only the mark itself.
        Return CType(plot.Image, Drawing.Bitmap).GetPixel(x, y).ToArgb() = Drawing.ColorTranslator.FromOle(&HFFFF00).ToArgb()
    End Function

    ''' <summary>
    ''' A SHOT-302GS set to the graphic window with X, Y, Z on the given axes; the plots show 10000
    ''' pulses around the current position (the default area).
    ''' </summary>
    Private Shared Function AddGraphicController(ByVal f As MainForm, ByVal port As Integer, ByVal x As Short, ByVal y As Short, ByVal z As Short) As Short
        Dim n As Short
        ' AddController touches MainForm, so it runs through Ui.Run. The graphic settings below
        ' are plain data writes and stay on the test thread.
        Ui.Run(Sub() n = AddController(f, DEV_SHOT302GS, port))
        Dim env = DeviceList.Dev_Env(n)
        ' AxisCtlType set to True routes CommandCtl to GraphicAxisCtlForm rather than AxisCtlForm.
        ' Axis(env, 0..2) map the X, Y and Z directions to stage axis numbers.
        GraphicAxisCtl.AxisCtlType(env) = True
        GraphicAxisCtl.Axis(env, 0) = x
        GraphicAxisCtl.Axis(env, 1) = y
        GraphicAxisCtl.Axis(env, 2) = z
        Return n
    End Function

    <Fact>
    Public Sub GraphicWindowMovesXYToAClickedPoint()
        ' With 1500 pulses a query, a move of a few thousand pulses needs several status queries
        ' before the stage reports it has stopped.
        Dim stage As New StageResponder With {.StepsPerQuery = 1500}
        Using peer As New Responder(AddressOf stage.Answer)
            Dim f = Behind.Start()
            Dim n = AddGraphicController(f, peer.Port, 1, 2, 0)
            Dim messages As String() = Nothing
            Try
                WithGraphicWindow(f, Sub(g)
                                         Dim w = g.PctArea.Width, h = g.PctArea.Height
                                         ' The click lands at four fifths of the width and one
                                         ' fifth of the height. For a 400 x 300 plot that is pixel
                                         ' (320, 60): ex = -5000 + 320 * 10000 / 400 = 3000, and
                                         ' ey = 5000 - 60 * 10000 / 300 = 3000. Y counts down from
                                         ' the top edge.
                                         Dim x = w * 4 \ 5, y = h \ 5
                                         Dim ex = CLng(Math.Round(-5000 + x * 10000.0 / w)), ey = CLng(Math.Round(5000 - y * 10000.0 / h))
                                         ' MouseUp is called directly rather than simulated with a
                                         ' real click, and the move is expected to have finished
                                         ' when it returns.
                                         Ui.CallPrivate(g, "PctArea_MouseUp", g.PctArea, LeftButtonAt(x, y))
                                         Dim lines = peer.Lines()
                                         ' The exact line is looked for, so both targets must be
                                         ' absolute positions in this order, followed at once by
                                         ' the G: that starts the move.
                                         Dim m = Array.IndexOf(lines, "M:W+P" & ex & "+P" & ey)
                                         Assert.True(m >= 0, String.Join(" ", lines))
                                         Assert.Equal("G:", lines(m + 1))
                                         Assert.Equal({ex, ey}, stage.Position)
                                         Assert.Equal({CStr(ex), CStr(ey)}, {g._TextCurrentPos_0.Text, g._TextCurrentPos_1.Text})
                                         ' The mark must be redrawn at the clicked pixel, which
                                         ' shows the position read back from the stage equals the
                                         ' clicked point.
                                         Assert.True(MarkAt(g.PctArea, x, y))
                                         ' The messages are copied inside the body, while the
                                         ' window is still open, and checked only after cleanup so
                                         ' that a message does not hide a failed assertion.
                                         messages = Ui.Messages.ToArray()
                                     End Sub)
            Finally
                Ui.Run(Sub() RemoveController(n))
            End Try
            Assert.Empty(messages)
        End Using
    End Sub

    <Fact>
    Public Sub GraphicWindowMovesZToAClickInTheZPlot()
        Dim stage As New StageResponder With {.StepsPerQuery = 1500}
        Using peer As New Responder(AddressOf stage.Answer)
            Dim f = Behind.Start()
            ' Z is mapped to stage axis 2 and Y to 0, so the Z click must send a single-axis move
            ' for axis 2.
            Dim n = AddGraphicController(f, peer.Port, 1, 0, 2)
            Dim messages As String() = Nothing
            Try
                WithGraphicWindow(f, Sub(g)
                                         ' The Z plot only has a vertical scale, so the click's x
                                         ' is the middle of the plot. With a height of 300, y = 90
                                         ' and ez = 5000 - 90 * 10000 / 300 = 2000.
                                         Dim h = g.PctAreaZ.Height, y = h * 3 \ 10
                                         Dim ez = CLng(Math.Round(5000 - y * 10000.0 / h))
                                         Ui.CallPrivate(g, "PctAreaZ_MouseUp", g.PctAreaZ, LeftButtonAt(g.PctAreaZ.Width \ 2, y))
                                         Dim lines = peer.Lines()
                                         Dim m = Array.IndexOf(lines, "M:2+P" & ez)
                                         Assert.True(m >= 0, String.Join(" ", lines))
                                         Assert.Equal("G:", lines(m + 1))
                                         ' The stage's first axis must stay at 0, so the Z click
                                         ' must not move the XY axes.
                                         Assert.Equal({0L, ez}, stage.Position)
                                         Assert.Equal(CStr(ez), g._TextCurrentPos_2.Text)
                                         Assert.True(MarkAt(g.PctAreaZ, g.PctAreaZ.Width \ 2, y))
                                         messages = Ui.Messages.ToArray()
                                     End Sub)
            Finally
                Ui.Run(Sub() RemoveController(n))
            End Try
            Assert.Empty(messages)
        End Using
    End Sub

    <Fact>
    Public Sub GraphicPlotPixelsAndStageCoordinatesConvertBothWays()
        Using peer As New Responder(AddressOf New StageResponder().Answer)
            Dim f = Behind.Start()
            Dim n = AddGraphicController(f, peer.Port, 1, 2, 0)
            Dim env = DeviceList.Dev_Env(n)
            Try
                WithGraphicWindow(f, Sub(g)
                                         ' the plots show 10000 pulses around 0: X grows to the right, Y and Z upwards
                                         Assert.Equal({-5000.0, 5000.0, 5000.0}, {0S, 1S, 2S}.Select(Function(ax) CDbl(Ui.CallPrivate(g, "ConvCursorToZahyo", ax, 0!))).ToArray())
                                         ' Both values of AxisDir are tried for every axis, so
                                         ' both directions of each scale must convert both ways.
                                         For Each up In {True, False}
                                             For ax As Short = 0 To 2
                                                 GraphicAxisCtl.AxisDir(env, ax) = up
                                                 Dim size = If(ax = 0, g.PctArea.Width, If(ax = 1, g.PctArea.Height, g.PctAreaZ.Height))
                                                 ' Each pass covers 81 stage coordinates from -5000
                                                 ' to 5000, 125 apart, including both ends of the
                                                 ' plot.
                                                 For coord = -5000 To 5000 Step 125
                                                     ' The third element receives the ByRef output of
                                                     ' ConvZahyoToPctZahyo, which is why an array is
                                                     ' passed and args(2) is read back.
                                                     Dim args As Object() = {ax, CDbl(coord), 0!}
                                                     Ui.CallPrivate(g, "ConvZahyoToPctZahyo", args)
                                                     Dim pct = CSng(args(2))
                                                     Assert.InRange(pct, 0!, 10000.0!)
                                                     ' A plot fraction is scaled to pixels with the
                                                     ' plot's own size. For a width of 400, a fraction of
                                                     ' 2500 is pixel 100.
                                                     Dim pixel = pct * size / 10000.0!
                                                     ' Converting back from the pixel must give the exact
                                                     ' coordinate, not a rounded one. The plot fraction
                                                     ' only has to agree to one decimal place.
                                                     Assert.Equal(CDbl(coord), CDbl(Ui.CallPrivate(g, "ConvCursorToZahyo", ax, pixel)))
                                                     Assert.Equal(pct, CSng(Ui.CallPrivate(g, "ConvCursorToPctZahyo", ax, pixel)), 1)
                                                 Next
                                             Next
                                         Next
                                     End Sub)
            Finally
                Ui.Run(Sub() RemoveController(n))
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GraphicWindowPointsSavedToSgpLoadBack()
        Dim stage As New StageResponder
        ' A fresh file name in the temp folder keeps runs from reading each other's points. The
        ' file is deleted in Finally.
        Dim file = Path.Combine(Path.GetTempPath(), "stages-" & Guid.NewGuid().ToString("N") & ".sgp")
        Using peer As New Responder(AddressOf stage.Answer)
            Dim f = Behind.Start()
            Dim n = AddGraphicController(f, peer.Port, 1, 2, 0)
            Try
                WithGraphicWindow(f, Sub(g)
                                         ' With row 1 selected, CmdMem stores the stage's current
                                         ' position, all zeros on a fresh StageResponder, into
                                         ' that row's first column. That is why column 1 reads
                                         ' back 0, 0, 0.
                                         g.DGV1.CurrentCell = g.DGV1(1, 1)
                                         g.CmdMem.PerformClick()
                                         g.DGV1(2, 1).Value = "1200"
                                         g.DGV1(2, 2).Value = "-300"
                                         g.DGV1(2, 3).Value = "0"
                                         g.mnuFileSave.PerformClick()
                                         ' Both columns of rows 1 to 3 are emptied before loading,
                                         ' so the values checked after the load can only come from
                                         ' the file.
                                         For c = 1 To 2
                                             For r = 1 To 3
                                                 g.DGV1(c, r).Value = ""
                                             Next
                                         Next
                                         g.mnuFileLoad.PerformClick()
                                         Assert.Equal({"0", "0", "0", "1200", "-300", "0"}, {g.DGV1(1, 1).Value, g.DGV1(1, 2).Value, g.DGV1(1, 3).Value, g.DGV1(2, 1).Value, g.DGV1(2, 2).Value, g.DGV1(2, 3).Value}.Select(Function(v) CStr(v)).ToArray())
                                     End Sub, Function(m) Ui.AnswerFile(m, file))
                ' The file is checked only after the window has closed, because the body ends
                ' before the file is read.
                Assert.Equal("[MemoryNum]10", IO.File.ReadAllLines(file)(0))
            Finally
                Ui.Run(Sub() RemoveController(n))
                IO.File.Delete(file)
            End Try
        End Using
    End Sub

    '--- AxisCtlForm ---------------------------------------------------------

    <Fact>
    Public Sub AxisWindowStepsAxis1AndShowsTheNewPosition()
        ' With 300 pulses a query, the 1000-pulse step takes several status queries before the
        ' stage is ready again.
        Dim stage As New StageResponder With {.StepsPerQuery = 300}
        Using peer As New Responder(AddressOf stage.Answer)
            Dim f = Behind.Start()
            Ui.Run(Sub()
                       Dim n = AddController(f, DEV_SHOT302GS, peer.Port)
                       Try
                           Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                           Dim w = Window(Of AxisCtlForm)()
                           ' Setting Text in code does not raise Validating, so the handler is
                           ' called by hand to take the new pulse count into the window.
                           w._TextPulse_0.Text = "1000"
                           Ui.CallPrivate(w, "_TextPulse_0_Validating", w._TextPulse_0, New CancelEventArgs)
                           w._pFFButton_0.PerformClick()
                           Dim lines = peer.Lines()
                           ' The step is sent as a relative move on axis 1 with the typed pulse
                           ' count, followed at once by G:.
                           Dim m = Array.IndexOf(lines, "M:1+P1000")
                           Assert.True(m >= 0, String.Join(" ", lines))
                           Assert.Equal("G:", lines(m + 1))
                           Assert.Equal(1000L, stage.Position(0))
                           Assert.Equal("1000", w._TextCurrentPos_0.Text)
                       Finally
                           RemoveController(n)
                       End Try
                   End Sub)
            Assert.Empty(Ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AxisWindowJogRunsUntilStopAndHomeShowsZero()
        Dim stage As New StageResponder
        Dim jogging As Boolean
        ' The Responder wraps the StageResponder. J: starts a jog and L: stops it, and every Q:
        ' asked during a jog first feeds the stage a 100-pulse move, so the reported position
        ' grows while the jog runs.
        Using peer As New Responder(Function(line)
                                        If line.StartsWith("J:") Then jogging = True
                                        If line.StartsWith("L:") Then jogging = False
                                        If line = "Q:" AndAlso jogging Then stage.Answer("M:1+P100") : stage.Answer("G:")
                                        Return stage.Answer(line)
                                    End Function)
            Dim f = Behind.Start()
            Ui.Run(Sub()
                       Dim n = AddController(f, DEV_SHOT302GS, peer.Port)
                       Try
                           Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                           Dim w = Window(Of AxisCtlForm)()
                           ' the user presses Stop while the jog runs
                           Using t As New Timer With {.Interval = 50}
                               AddHandler t.Tick, Sub()
                                                      Dim sofar = peer.Lines()
                                                      Dim jog = Sent(sofar, "J:")
                                                      ' The first Sent finds the first Q: after the J:,
                                                      ' and the second finds the next Q: after that one.
                                                      ' Stop is pressed only once two status queries have
                                                      ' followed the jog. If none has come yet, the first
                                                      ' search gives -1, the second search starts from 0
                                                      ' and can only find a line before the J:, so the
                                                      ' check fails.
                                                      If jog >= 0 AndAlso Sent(sofar, "Q:", Sent(sofar, "Q:", jog) + 1) > jog Then t.Stop() : w._StopButton_0.PerformClick()
                                                  End Sub
                               t.Start()
                               w._JOGpOption_0.Checked = True
                               w._JOGButton_0.PerformClick()
                           End Using
                           Dim lines = peer.Lines()
                           Dim j = Array.IndexOf(lines, "J:1+")
                           Assert.True(j >= 0, String.Join(" ", lines))
                           ' An L: must follow the J:, and Assert.False(jogging) checks that no J:
                           ' came after the L:.
                           Assert.True(Sent(lines, "L:", j) > j, String.Join(" ", lines))
                           Assert.False(jogging)
                           Assert.True(stage.Position(0) > 0, String.Join(" ", lines))
                           Assert.Equal(CStr(stage.Position(0)), w._TextCurrentPos_0.Text)

                           w._ReturnOriginButton_0.PerformClick()
                           ' The home command must come after the jog and must bring the displayed
                           ' position back to 0.
                           Assert.True(Array.IndexOf(peer.Lines(), "H:1") > j, String.Join(" ", peer.Lines()))
                           Assert.Equal("0", w._TextCurrentPos_0.Text)
                       Finally
                           RemoveController(n)
                       End Try
                   End Sub)
            Assert.Empty(Ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AxisWindowStepWithNoAnswerGivesUpAfterTheTimeoutWithAMessage()
        Dim stage As New StageResponder
        Dim silent As Boolean
        ' Once silent is set, the responder returns Nothing for every line, so the step command
        ' gets no answer at all.
        Using peer As New Responder(Function(line) If(silent, Nothing, stage.Answer(line)))
            Dim f = Behind.Start()
            Dim took As TimeSpan
            Ui.Run(Sub()
                       Dim n = AddController(f, DEV_SHOT302GS, peer.Port)
                       Try
                           ' Both timeouts are set to 1 so the unanswered step gives up quickly.
                           ' The test then requires the whole click to finish within 10 seconds.
                           EnvController.CmdTimeOut(DeviceList.Dev_Env(n)) = 1
                           EnvController.StopTimeOut(DeviceList.Dev_Env(n)) = 1
                           Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                           Dim w = Window(Of AxisCtlForm)()
                           silent = True
                           Dim start = DateTime.Now
                           w._pFFButton_0.PerformClick()
                           took = DateTime.Now - start
                       Finally
                           RemoveController(n)
                       End Try
                   End Sub)
            Assert.True(took.TotalSeconds < 10, took.ToString())
            ' The timeout must produce exactly this one message and nothing else.
            Assert.Equal({GARVONO.My.Resources.Resources.str1015}, Ui.Messages.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AxisWindowHomeOrJogWhileTheStageStaysBusyGivesAMessageAndLaterStepsAreStillSent()
        Dim stage As New StageResponder
        Dim busy As Boolean
        ' While busy, every Q: gets the same fixed reply ending in B, with positions that never
        ' change, so home and jog wait until the 1-unit timeouts run out. Other lines still go to
        ' the stage.
        Using peer As New Responder(Function(line) If(busy AndAlso line = "Q:", "+000000000,+000000000,K,K,B", stage.Answer(line)))
            Dim f = Behind.Start()
            Ui.Run(Sub()
                       Dim n = AddController(f, DEV_SHOT302GS, peer.Port)
                       Try
                           EnvController.CmdTimeOut(DeviceList.Dev_Env(n)) = 1
                           EnvController.StopTimeOut(DeviceList.Dev_Env(n)) = 1
                           Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                           Dim w = Window(Of AxisCtlForm)()
                           ' the stage never reports ready before the command timeout
                           busy = True
                           w._ReturnOriginButton_0.PerformClick()
                           w._JOGButton_0.PerformClick()
                           ' busy is cleared before the step, so the step proves the window still
                           ' sends commands after the two timeouts.
                           busy = False
                           w._pFFButton_0.PerformClick()
                           Assert.True(Sent(peer.Lines(), "M:1") >= 0, String.Join(" ", peer.Lines()))
                       Finally
                           RemoveController(n)
                       End Try
                   End Sub)
            ' Home gives str1022 and jog gives str1018, in that order, and no other message
            ' appears.
            Assert.Equal({GARVONO.My.Resources.Resources.str1022, GARVONO.My.Resources.Resources.str1018}, Ui.Messages.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub OneAxisWindowPerDeviceFromEitherButtonAndClosingFreesIt()
        Using peer As New Responder(AddressOf New StageResponder().Answer)
            Dim f = Behind.Start()
            Ui.Run(Sub()
                       Dim n = AddController(f, DEV_SHOT302GS, peer.Port)
                       Try
                           ' the controller as the measurement's step 2 device, selected in the lower list
                           ExeProc(2).Exe_Cnt = 1
                           ExeProc(2).Exe_Tbl(1) = n
                           f.ListViewUse.Items.Add("stage")
                           Ui.SetPrivate(f, "SelItem2", 1S)
                           Ui.CallPrivate(f, "CommandStage_Click", f.CommandStage, EventArgs.Empty)
                           Dim w = Window(Of AxisCtlForm)()
                           ' SGForm(n) is the flag that blocks a second window for the row while
                           ' this one is open.
                           Assert.True(SGForm(n))
                           Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                           Ui.CallPrivate(f, "CommandStage_Click", f.CommandStage, EventArgs.Empty)
                           ' Neither button opens a second window while SGForm(n) is set.
                           Assert.Single(Application.OpenForms.OfType(Of AxisCtlForm)())
                           w.EndButton.PerformClick()
                           Assert.False(SGForm(n))
                           Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                           ' After EndButton clears the flag, CommandCtl opens a new window
                           ' instead of reusing the closed one.
                           Assert.NotSame(w, Window(Of AxisCtlForm)())
                       Finally
                           RemoveController(n)
                           ' Set_ExeProc is called in Finally, after the row is removed, so the
                           ' step-2 table set above is reset even when an assertion fails.
                           Set_ExeProc(0S, 0S)
                       End Try
                   End Sub)
            Assert.Empty(Ui.Messages)
        End Using
    End Sub

    '--- AxisCtlECCForm -----------------------------------------------------

    ''' <summary>
    ''' An ECC100 row on USB (the ecc.dll stand-in) as the device dialogs leave it: SGUSBECC open,
    ''' ECC_Class built by Set_SGObj and given the device handle and the environment settings.
    ''' </summary>
    Private Shared Function AddEcc(ByVal f As MainForm) As Short
        ' This follows the same order as AddController, but on USB slot 1 with the ECC USB type,
        ' and with the ECC settings copied onto the controller object below.
        Dim n As Short = DeviceList.Get_DevList()
        Dim env As Short = EnvController.Get_Num()
        DeviceList(n) = True
        DeviceList.Dev_kind(n) = DEV_Controller
        DeviceList.Dev_Env(n) = env
        DeviceList.Dev_Mark(n) = DEV_ECC100
        DeviceList.Dev_IF(n) = IF_USB
        DeviceList.Dev_No(n) = 1
        DeviceList.Dev_USBType(n) = USB_TYPE_ECC
        EnvController.Set_Data(env, DEV_ECC100)
        EnvController(env) = True
        GraphicAxisCtl.Set_Data(env)
        USBobj(1) = New SGUSBECC With {.ECC_DeviceNo = 1}
        ' The open is asserted because every step later in the test needs the handle it sets.
        Assert.True(USBobj(1).SGIOOpen())
        DeviceList.Dev_State(n) = DEV_Comm_OK
        Ui.CallPrivate(f, "Set_SGObj", n)
        ' These values are copied after Set_SGObj has built SGobj(env). The handle must be taken
        ' from USBobj(1) after its open succeeds.
        SGobj(env).EnvNo = env
        SGobj(env).ECC_Inposition = EnvController.ECC_InPosition(env)
        SGobj(env).ECC_WaitStopType = EnvController.ECC_WaitStopType(env)
        SGobj(env).Dsp_Flg = SGForm(n)
        SGobj(env).ECC_Handle = USBobj(1).ECC_Handle
        f.ListView1.Items.Add("ecc")
        Ui.SetPrivate(f, "SelItem", n)
        Return n
    End Function

    <Fact>
    Public Sub EccWindowStepsAnAxisAndShowsWhereItStopped()
        Dim f = Behind.Start()
        Ui.Run(Sub()
                   Dim n = AddEcc(f)
                   Try
                       EnvController.AxisName(DeviceList.Dev_Env(n), 1) = "Piezo X"
                       Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                       Dim w = Window(Of AxisCtlECCForm)()
                       ' The window's starting position is read first, so the step is checked as a
                       ' difference rather than against a fixed value.
                       Dim before = CDbl(w._TextCurrentPos_0.Text)
                       w._TextPulse_0.Text = "25"
                       Ui.CallPrivate(w, "TextPulse_Validating", w._TextPulse_0, New CancelEventArgs)
                       w._pFFButton_0.PerformClick()
                       Dim nm As Integer
                       ECC_Function.ECC_getPosition(USBobj(1).ECC_Handle, 0, nm)
                       ' The position read through the handle for axis 0, divided by 1000, must
                       ' equal the old value plus the 25 typed into the pulse box, and so must the
                       ' value the window shows.
                       Assert.Equal(before + 25, nm / 1000.0)
                       Assert.Equal(before + 25, CDbl(w._TextCurrentPos_0.Text))
                       ' The axis name set in the environment shows up as the menu text for axis
                       ' 1.
                       Assert.Equal("Piezo X", w.Mnu_Dsp_Ax1.Text)
                       ' a step count past the integer range is refused like any other out of 1 to 3000
                       w._TextStep_0.Text = "1e10"
                       Dim e As New CancelEventArgs
                       ' e.Cancel must come back True so the box keeps focus, and the message
                       ' checked at the end is the one this refusal gives.
                       Ui.CallPrivate(w, "TextStep_Validating", w._TextStep_0, e)
                       Assert.True(e.Cancel)
                   Finally
                       RemoveController(n)
                   End Try
               End Sub)
        Assert.Equal({"Step error (1->3000)"}, Ui.Messages.ToArray())
    End Sub

    '--- AxisCtlRMCForm -----------------------------------------------------

    ''' <summary>
    ''' An RMC-102 on the other end of the line: OK to commands; Q: gives both 7-character positions
    ''' and K, then each axis's state (B busy, R ready) while it moves toward its target by
    ''' StepsPerQuery a query.
    ''' </summary>
    Private Class RmcResponder
        ''' <summary>
        ''' Position is ReadOnly only as a reference. The two elements still change with each query
        ''' and are read by the tests.
        ''' </summary>
        Public ReadOnly Position(1) As Long
        Private ReadOnly target(1) As Long
        Private ReadOnly pending(1) As Long
        Public Property StepsPerQuery As Long = 400

        Public Function Answer(ByVal line As String) As String
            If line = "Q:" Then
                Dim state(1) As String
                For i = 0 To 1
                    ' The state is taken from the distance before this query's move. A move that
                    ' reaches its target on one query still reports B, and R appears on the next
                    ' query. For a target of 1000 with 400 a query, the replies are B at 400, B at
                    ' 800, B at 1000, then R.
                    Dim d = target(i) - Position(i)
                    state(i) = If(d = 0, "R", "B")
                    Position(i) += Math.Sign(d) * Math.Min(Math.Abs(d), StepsPerQuery)
                Next
                ' Fmt gives each position a sign and six digits, seven characters in all, so 1000
                ' becomes +001000 and -42 becomes -000042.
                Return Fmt(Position(0)) & "," & Fmt(Position(1)) & ",K," & state(0) & "," & state(1)
            End If
            ' Only relative moves on axis 1 or 2 with a U pulse count are understood. "M:1+U1000"
            ' stores 1000 as pending for index 0, and "M:2-U50" stores -50 for index 1.
            Dim m = Text.RegularExpressions.Regex.Match(line, "^M:([12])([+-])U(\d+)$")
            If m.Success Then pending(CInt(m.Groups(1).Value) - 1) = CLng(m.Groups(3).Value) * If(m.Groups(2).Value = "-", -1, 1)
            ' G: starts the stored moves on both axes at once, relative to where each axis is now.
            ' Pending is cleared so that a second G: does not move the axes again.
            If line = "G:" Then
                For i = 0 To 1
                    target(i) = Position(i) + pending(i)
                    pending(i) = 0
                Next
            End If
            ' Every line except Q: is answered OK, including lines the responder does not
            ' understand.
            Return "OK"
        End Function

        Private Shared Function Fmt(ByVal v As Long) As String
            Return If(v < 0, "-", "+") & Math.Abs(v).ToString("000000")
        End Function
    End Class

    <Fact>
    Public Sub RmcWindowStepsAxis1AndShowsTheNewPosition()
        Dim rmc As New RmcResponder
        Using peer As New Responder(AddressOf rmc.Answer)
            Dim f = Behind.Start()
            Ui.Run(Sub()
                       Dim n = AddController(f, DEV_RMC102, peer.Port)
                       Try
                           Ui.CallPrivate(f, "CommandCtl_Click", f.CommandCtl, EventArgs.Empty)
                           Dim w = Window(Of AxisCtlRMCForm)()
                           w._TextPulse_0.Text = "1000"
                           Ui.CallPrivate(w, "TextPulse_Validating", w._TextPulse_0, New CancelEventArgs)
                           w._pFFButton_0.PerformClick()
                           Dim lines = peer.Lines()
                           ' The RMC window sends the step with a U count instead of a P count,
                           ' followed at once by G:.
                           Dim m = Array.IndexOf(lines, "M:1+U1000")
                           Assert.True(m >= 0, String.Join(" ", lines))
                           Assert.Equal("G:", lines(m + 1))
                           ' The window only shows 1000 after the responder has reported R for
                           ' axis 1, so both the stage and the display must hold the full step.
                           Assert.Equal(1000L, rmc.Position(0))
                           Assert.Equal("1000", w._TextCurrentPos_0.Text)
                       Finally
                           RemoveController(n)
                       End Try
                   End Sub)
            Assert.Empty(Ui.Messages)
        End Using
    End Sub

End Class
