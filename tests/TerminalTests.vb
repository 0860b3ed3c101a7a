''' <summary>
''' Device terminals: MainForm's Terminal button (CommandTerm_Click, MainForm.DeviceTab.vb) opens
''' the RS-232C, GPIB, USB or LAN terminal on the selected device's port; Enter sends the typed
''' command and shows the answer.
''' </summary>
Public Class TerminalTests

    ''' <summary>
    ''' The reply the stage responder gives to Q:. QueryAndMove expects it in the receive box word
    ''' for word, right after the echoed command.
    ''' </summary>
    Private Const Status As String = "+000000000,+000000000,K,K,R"

    '--- helpers -------------------------------------------------------------

    ''' <summary>
    ''' Adds a controller through DeviceAddDialog and selects it; gives it the interface and port
    ''' number DeviceSetDialog stores and, when connect, opens that port with the program's
    ''' connection probe and marks it connected as the dialog's OK does. Returns its list number.
    ''' </summary>
    Private Shared Function AddController(ByVal f As MainForm, ByVal devIF As Short, ByVal devNo As Short, ByVal connect As Boolean) As Short
        ' The device list outlives Behind.Start; emptied as MainForm's clear of the list does.
        DeviceList.Class_Initialize_Renamed()
        ' The controller environment is reset along with the list, so state left in the module by
        ' an earlier test in the same process does not carry into this one.
        EnvController.Class_Initialize_Renamed()
        ' Ui.Run makes the Add click and passes each form that comes up to the callback. The
        ' callback acts only on a DeviceAddDialog and returns False for any other form. In the
        ' dialog it picks the first device option and confirms.
        Ui.Run(Sub() Ui.CallPrivate(f, "CommandAdd_Click", f.CommandAdd, EventArgs.Empty),
               Function(m)
                   Dim d = TryCast(m, DeviceAddDialog)
                   If d Is Nothing Then Return False
                   d._DeviceOption_0.PerformClick()
                   d.OKButton.PerformClick()
                   Return True
               End Function)
        ' The new row is the last one, so its 1-based number equals the item count. With the list
        ' emptied above, the first controller added is 1, which is why the refusal test can later
        ' pick row 2.
        Dim n As Short = CShort(f.ListView1.Items.Count)
        ' These writes store what DeviceSetDialog would store, without going through its window.
        DeviceList.Dev_Mark(n) = DEV_SHOT302GS
        DeviceList.Dev_IF(n) = devIF
        DeviceList.Dev_No(n) = devNo
        If connect Then
            Ui.Run(Sub()
                       ' Get_IOobj returns the port object for this interface and number.
                       ' Connect_Test probes it, and the assertion fails the test at once if the
                       ' probe reports failure.
                       Dim io = Get_IOobj(devIF, devNo)
                       Assert.True(New ConnectTestClass().Connect_Test(CInt(devIF), io, "", ""))
                       ' Dev_State is marked connected only when the port actually ended up open,
                       ' as the dialog's OK does. An unconnected device makes the Terminal click
                       ' refuse, as the last test shows.
                       If io.IO_Open_State Then DeviceList.Dev_State(n) = DEV_Comm_OK
                   End Sub)
        End If
        ' Selection goes through Pick so that MainForm's SelItem is set together with the
        ' highlighted row.
        Pick(f, n)
        Return n
    End Function

    ''' <summary>
    ''' Clicks Terminal; once a terminal window is up, runs script on it (within the window's own
    ''' read loop, where a user's typing lands), then presses its Exit button. Returns the texts
    ''' of the message boxes shown meanwhile.
    ''' </summary>
    Private Shared Function WithTerminal(ByVal f As MainForm, ByVal script As Action(Of Object)) As List(Of String)
        ' failure, done and forms are captured by the lambdas and read after Ui.Run returns. A
        ' script exception is stored rather than thrown in the tick, so the Exit button is still
        ' pressed and the window is still closed.
        Dim failure As Exception = Nothing
        Dim done = False
        Dim forms = ""
        Ui.Run(Sub()
                   ' The timer is started before the click because the terminal may run its own
                   ' loop inside Click. The 50 ms tick is what reaches the window from within that
                   ' loop.
                   Dim t As New Timer With {.Interval = 50}
                   AddHandler t.Tick,
                       Sub()
                           ' Any visible form whose type name ends in _TerminalForm matches, which
                           ' covers the RS-232C, GPIB, USB and LAN terminals; hidden instances are
                           ' skipped.
                           Dim term = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name.EndsWith("_TerminalForm") AndAlso x.Visible)
                           If term Is Nothing Then Return
                           ' The timer is stopped before the script runs, so a slow script cannot
                           ' re-enter this handler on the next tick.
                           t.Stop()
                           Try
                               script(term)
                           Catch ex As Exception
                               failure = ex
                           End Try
                           ' Exit is found by name through nested controls. Indexing (0) throws if
                           ' the window has no ButtonExit.
                           CType(term.Controls.Find("ButtonExit", True)(0), Button).PerformClick()
                           done = True
                       End Sub
                   t.Start()
                   Click(f)
                   ' If Click returns without a modal loop, this loop keeps pumping messages so
                   ' the tick can still fire. It gives up after 20 s and leaves done False.
                   Dim limit = DateTime.Now.AddSeconds(20)
                   Do Until done OrElse DateTime.Now > limit
                       Application.DoEvents()
                       Threading.Thread.Sleep(10)
                   Loop
                   t.Dispose()
                   ' On timeout the open forms and their visibility are recorded, so the assertion
                   ' message shows what came up instead.
                   If Not done Then forms = String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(x) x.GetType().Name & "/" & x.Visible))
               End Sub)
        ' The script's failure is raised again on the test's side, with the original exception
        ' kept as the inner one.
        If failure IsNot Nothing Then Throw New Exception("terminal script failed: " & failure.Message, failure)
        Assert.True(done, "no terminal window opened; open: " & forms & "; messages: " & String.Join(" | ", Ui.Messages))
        ' Ui.Messages is copied, so later message boxes do not change the returned list.
        Return New List(Of String)(Ui.Messages)
    End Function

    ''' <summary>Selects row n (1-based) as a click on the list does.</summary>
    Private Shared Sub Pick(ByVal f As MainForm, ByVal n As Integer)
        Ui.Run(Sub()
                   f.ListView1.SelectedItems.Clear()
                   ' n is 1-based while Items is 0-based, so row 1 is Items(0).
                   f.ListView1.Items(n - 1).Selected = True
                   Ui.SetPrivate(f, "SelItem", CShort(n))
               End Sub)
    End Sub

    ''' <summary>The Terminal button's click.</summary>
    Private Shared Sub Click(ByVal f As MainForm)
        Ui.CallPrivate(f, "CommandTerm_Click", f.CommandTerm, EventArgs.Empty)
    End Sub

    ''' <summary>Types text into the terminal's command box and presses Enter.</summary>
    Private Shared Sub Type(ByVal term As Object, ByVal text As String)
        ' term is typed Object, so SendText and ReceiveText bind late at run time. This lets one
        ' helper drive all four terminal forms, as long as each has these controls.
        term.SendText.Text = text
        ' The key handler is called directly with an Enter event. The assertions read ReceiveText
        ' straight after, so they rely on the handler sending and reading the reply before it
        ' returns.
        Ui.CallPrivate(term, "SendText_KeyDown", term.SendText, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Types Q: and a move, and checks the window shows each command with its answer.</summary>
    Private Shared Sub QueryAndMove(ByVal term As Object)
        Type(term, "Q:")
        ' Each exchange appends the command and then the answer, each followed by CR LF. After Q:
        ' the box holds "Q:", CR LF, Status, CR LF.
        Assert.Equal("Q:" & vbCrLf & Status & vbCrLf, term.ReceiveText.Text)
        Type(term, "M:1+P1000")
        ' The second exchange is appended after the first, so the whole transcript is compared.
        Assert.Equal("Q:" & vbCrLf & Status & vbCrLf & "M:1+P1000" & vbCrLf & "OK" & vbCrLf, term.ReceiveText.Text)
    End Sub

    Private Shared Function Stage() As Responder
        ' This Responder gets no port name; the tests point the interface at it through peer.Port.
        Return New Responder(AddressOf New StageResponder().Answer)
    End Function

    '--- the four terminals --------------------------------------------------

    <Fact>
    Public Sub Rs232cTerminalSendsTheCommandAndShowsTheAnswer()
        ' This peer takes the name COM1, and the terminal must show COM1 in TextID for RS-232C
        ' device 1.
        Using peer As New Responder("COM1", AddressOf New StageResponder().Answer)
            Dim f = Behind.Start()
            Try
                AddController(f, IF_RS232C, 1, True)
                Dim shown = WithTerminal(f, Sub(term)
                                                Assert.Equal("COM1", term.TextID.Text)
                                                QueryAndMove(term)
                                            End Sub)
                Assert.Empty(shown)
                ' peer.Lines() is what the device received: the commands in order, without line
                ' endings.
                Assert.Equal({"Q:", "M:1+P1000"}, peer.Lines())
                ' After Exit the per-port terminal flag must be False again. If it stayed True,
                ' the next terminal on the port would be refused, as the one-per-port test shows.
                Assert.False(RSTerm(1))
            Finally
                ' The port objects are module-level and outlive the form, so each test closes its
                ' port in Finally.
                RSobj(1).SGIOClose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GpibTerminalSendsTheCommandAndShowsTheAnswer()
        Using peer = Stage()
            ' The GPIB port at address 5 is routed to the peer's TCP port through this variable.
            ' It is cleared in Finally so other tests do not see it.
            Environment.SetEnvironmentVariable("GARVONO_GPIB_5", CStr(peer.Port))
            Dim f = Behind.Start()
            Try
                AddController(f, IF_GPIB, 5, True)
                WithTerminal(f, Sub(term) QueryAndMove(term))
                Assert.Equal({"Q:", "M:1+P1000"}, peer.Lines())
                Assert.False(GPTerm(5))
            Finally
                GPobj(5).SGIOClose()
                Environment.SetEnvironmentVariable("GARVONO_GPIB_5", Nothing)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UsbTerminalSendsTheCommandAndShowsTheAnswer()
        Using peer = Stage()
            Environment.SetEnvironmentVariable("GARVONO_USB_1", CStr(peer.Port))
            Dim f = Behind.Start()
            Try
                AddController(f, IF_USB, 1, True)
                WithTerminal(f, Sub(term) QueryAndMove(term))
                Assert.Equal({"Q:", "M:1+P1000"}, peer.Lines())
                Assert.False(USBTerm(1))
            Finally
                USBobj(1).SGIOClose()
                Environment.SetEnvironmentVariable("GARVONO_USB_1", Nothing)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LanTerminalSendsTheCommandAndShowsTheAnswer()
        Using peer = Stage()
            Dim f = Behind.Start()
            ' The LAN port number is set before the controller is added, so the connection probe
            ' in AddController opens to the peer.
            LANobj(1).PortNum = peer.Port
            Try
                AddController(f, IF_LAN, 1, True)
                WithTerminal(f, Sub(term) QueryAndMove(term))
                Assert.Equal({"Q:", "M:1+P1000"}, peer.Lines())
                Assert.False(LANTerm(1))
            Finally
                LANobj(1).SGIOClose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LanTerminalWithTimeoutZeroStillShowsTheAnswer()
        Using peer = Stage()
            Dim f = Behind.Start()
            LANobj(1).PortNum = peer.Port
            ' 0 is "no timeout", within LAN_Settings' 0 to 600.
            LANobj(1).TimeOut = 0
            Try
                AddController(f, IF_LAN, 1, True)
                WithTerminal(f, Sub(term) QueryAndMove(term))
            Finally
                LANobj(1).SGIOClose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LanTerminalGivesUpAfterTheTimeoutOnAReplyWithoutItsDelimiter()
        ' A device that answers Q: with part of its status and then stays silent. Should the
        ' terminal still be waiting long after its 1 s timeout, the device hangs up, so that a
        ' hanging read ends and shows as a failure.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 lets the system choose a free port, which is read back from LocalEndpoint.
        listener.Start()
        Dim finished As New Threading.ManualResetEvent(False)
        Dim hungUp = False
        Dim device As New Threading.Thread(
            Sub()
                Using client = listener.AcceptTcpClient()
                    Dim s = client.GetStream()
                    Dim buf(63) As Byte
                    ' Takes whatever the terminal sent, up to 64 bytes, without checking it.
                    s.Read(buf, 0, buf.Length)
                    ' This partial status has no delimiter, so the terminal's read can end only by
                    ' its timeout or by the hang-up.
                    Dim part = System.Text.Encoding.ASCII.GetBytes("+000000000,+0000")
                    s.Write(part, 0, part.Length)
                    ' hungUp becomes True only if finished is not set within 10 s.
                    hungUp = Not finished.WaitOne(10000)
                End Using
            End Sub) With {.IsBackground = True}
        device.Start()
        Dim f = Behind.Start()
        LANobj(1).PortNum = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        LANobj(1).TimeOut = 1
        Try
            AddController(f, IF_LAN, 1, True)
            WithTerminal(f, Sub(term)
                                Type(term, "Q:")
                                ' Type returns only after the read has ended. hungUp still False
                                ' means the read ended by the 1 s timeout, not by the socket
                                ' closing.
                                Assert.False(hungUp, "the terminal waited until the device hung up")
                                Assert.Equal(-4, LANobj(1).IO_Error)
                                ' The partial text received before the timeout is still shown,
                                ' followed by CR LF.
                                Assert.Equal("Q:" & vbCrLf & "+000000000,+0000" & vbCrLf, term.ReceiveText.Text)
                            End Sub)
        Finally
            ' Setting finished releases the device thread's wait. Join then waits for that thread
            ' before the listener stops.
            finished.Set()
            device.Join()
            listener.Stop()
            LANobj(1).SGIOClose()
        End Try
    End Sub

    ''' <summary>
    ''' A GPIB port used before any device is open fails with its error code; a read from an
    ''' instrument that keeps sending without the delimiter ends once the stop flag is set.
    ''' </summary>
    <Fact>
    Public Sub GpibPortWithoutADeviceFailsAndAReadStopsWhenAsked()
        Behind.Start()
        Dim gp = GPobj(7)
        ' Msg_Show is turned off so the failing calls below report through return values and
        ' IO_Error without message boxes.
        gp.Msg_Show = False
        Assert.False(gp.SGIOClose())
        Assert.Equal(-2, gp.IO_Error)
        Assert.False(gp.SGIOWrite("Q:"))
        Assert.Equal(-3, gp.IO_Error)

        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim instrument As New Threading.Thread(Sub()
                                                   ' It quits at once when the port closes the line.
                                                   Using client = listener.AcceptTcpClient()
                                                       Try
                                                           ' Sends 150 single bytes 20 ms apart, about 3 s in
                                                           ' all, and never a delimiter.
                                                           For i = 1 To 150
                                                               client.GetStream().Write({CByte(AscW("1"))}, 0, 1)
                                                               Threading.Thread.Sleep(20)
                                                           Next
                                                       Catch ex As IO.IOException
                                                       End Try
                                                   End Using
                                               End Sub) With {.IsBackground = True}
        instrument.Start()
        ' Set after the listener has started, so SGIOOpen at address 7 connects to it.
        Environment.SetEnvironmentVariable("GARVONO_GPIB_7", CStr(CType(listener.LocalEndpoint, Net.IPEndPoint).Port))
        Dim took As TimeSpan
        Try
            Ui.Run(Sub()
                       Assert.True(gp.SGIOOpen())
                       ' After 300 ms the tick sets IO_Read_Stop. The tick can run during SGIORead
                       ' only if the read lets messages be processed while it waits.
                       Dim t As New Timer With {.Interval = 300}
                       AddHandler t.Tick, Sub()
                                              t.Stop()
                                              gp.IO_Read_Stop = True
                                          End Sub
                       t.Start()
                       Dim reply As Object = ""
                       Dim watch = Stopwatch.StartNew()
                       Assert.False(gp.SGIORead(reply))
                       took = watch.Elapsed
                   End Sub)
            ' Under 2 s, well short of the 3 s the instrument keeps sending, shows that the stop
            ' flag ended the read.
            Assert.True(took < TimeSpan.FromSeconds(2), "the read ran " & took.ToString())
        Finally
            ' The flag is cleared so later reads on GPobj(7) are not stopped at once.
            gp.IO_Read_Stop = False
            gp.SGIOClose()
            Environment.SetEnvironmentVariable("GARVONO_GPIB_7", Nothing)
            listener.Stop()
        End Try
    End Sub

    '--- one terminal per port; refusals ---------------------------------------

    <Fact>
    Public Sub SecondTerminalOnAPortIsRefusedUntilTheFirstCloses()
        Using peer = Stage()
            Dim f = Behind.Start()
            LANobj(1).PortNum = peer.Port
            Try
                AddController(f, IF_LAN, 1, True)
                Dim open = 0
                Dim shown = WithTerminal(f, Sub(term)
                                                ' Clicking Terminal again while the terminal is open
                                                ' must bring up the str1043 message and leave only
                                                ' one visible LAN terminal.
                                                Click(f)
                                                open = Application.OpenForms.OfType(Of LAN_TerminalForm).Count(Function(x) x.Visible)
                                            End Sub)
                Assert.Equal({GARVONO.My.Resources.Resources.str1043}, shown)
                Assert.Equal(1, open)
                ' After the first window closes, a second opens with no message. The peer then
                ' holds only this one Q:, so the earlier window sent nothing.
                shown = WithTerminal(f, Sub(term) Type(term, "Q:"))
                Assert.Empty(shown)
                Assert.Equal({"Q:"}, peer.Lines())
            Finally
                LANobj(1).SGIOClose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TerminalIsRefusedForAnUnconnectedDeviceAnEcc100AndAnExternalDevice()
        Dim f = Behind.Start()
        ' With connect False, Dev_State is left unset, so the click is refused with str1039.
        Dim n = AddController(f, IF_LAN, 1, False)
        Ui.Run(Sub() Click(f))
        Assert.Equal({GARVONO.My.Resources.Resources.str1039}, Ui.Messages)

        ' Marking the device connected moves past the first refusal; the ECC100 mark then reaches
        ' the next one.
        DeviceList.Dev_State(n) = DEV_Comm_OK
        DeviceList.Dev_Mark(n) = DEV_ECC100
        Ui.Run(Sub() Click(f))
        ' Each assertion expects exactly one text, so Ui.Messages holds only what the latest
        ' Ui.Run showed.
        Assert.Equal({"This controller cannot use Terminal."}, Ui.Messages)

        Ui.Run(Sub() Ui.CallPrivate(f, "CommandAdd_Click", f.CommandAdd, EventArgs.Empty),
               Function(m)
                   Dim d = TryCast(m, DeviceAddDialog)
                   If d Is Nothing Then Return False
                   ' Option 4 adds the external device, which becomes row 2.
                   d._DeviceOption_4.PerformClick()
                   d.OKButton.PerformClick()
                   Return True
               End Function)
        Pick(f, 2)
        Ui.Run(Sub() Click(f))
        Assert.Equal({"The external device cannot use a terminal."}, Ui.Messages)
        ' None of the three refusals may leave a LAN terminal visible or the LAN terminal flag
        ' set.
        Ui.Run(Sub() Assert.DoesNotContain(Application.OpenForms.OfType(Of LAN_TerminalForm), Function(x) x.Visible))
        Assert.False(LANTerm(1))
    End Sub
End Class
