Imports System.IO

''' <summary>
''' Device list jobs of the main window's first tab (add, configure, communication test,
''' parameters, delete, clear, device file), with Set_SGObj and Dev_Exist and
''' RS232C_Settings on the same paths.
''' </summary>
Public Class DeviceListTests

    '--- helpers -------------------------------------------------------------

    ''' <summary>Runs action once the current modal hand-off has returned, so the dialogs it opens are handed over too.</summary>
    Private Shared Function Later(ByVal f As Form, ByVal action As Action) As Boolean
        ' The action is posted to the form's message queue with BeginInvoke, so it runs only after
        ' the onModal handler that called Later has returned and the form's modal loop is pumping.
        ' Dialogs that the action opens then reach onModal in their turn. The Try is needed
        ' because the action runs outside the Ui.Run body, where an exception would not fail the
        ' test.
        f.BeginInvoke(New MethodInvoker(Sub()
                                            Try
                                                action()
                                            Catch ex As Exception
                                                ' If more than one step fails in one Run, only the
                                                ' last failure is kept.
                                                laterFailure = ex
                                            End Try
                                        End Sub))
        ' Returning True marks the form as handled, as the Answer functions do for their own
        ' dialogs.
        Return True
    End Function

    ''' <summary>A failure inside a Later step (it runs outside the Ui.Run body); Run rethrows it.</summary>
    Private Shared laterFailure As Exception

    ''' <summary>Ui.Run, then any failure of a dialog step it ran.</summary>
    Private Shared Sub Run(ByVal body As Action, Optional ByVal onModal As Func(Of Form, Boolean) = Nothing)
        ' Clearing the field first keeps a failure from an earlier Run from being rethrown here.
        laterFailure = Nothing
        Ui.Run(body, onModal)
        ' The failure is wrapped with the dialog step's message, and the original exception is
        ' kept as the inner one.
        If laterFailure IsNot Nothing Then Throw New Exception("dialog step failed: " & laterFailure.Message, laterFailure)
    End Sub

    ''' <summary>Clicks the button with the given text anywhere on the form.</summary>
    Private Shared Sub Click(ByVal f As Control, ByVal text As String)
        ' A missing button throws at once instead of leaving the dialog open with nothing pressed.
        Dim b = FindButton(f, text)
        If b Is Nothing Then Throw New InvalidOperationException("no button " & text & " on " & f.GetType().Name)
        b.PerformClick()
    End Sub

    Private Shared Function FindButton(ByVal c As Control, ByVal text As String) As Button
        For Each child As Control In c.Controls
            ' Mnemonic ampersands are stripped, so a button whose text is "&Save" matches "Save".
            ' The search is depth-first in control order, and the first match wins.
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = text Then Return CType(child, Button)
            Dim found = FindButton(child, text)
            If found IsNot Nothing Then Return found
        Next
        ' Nothing is returned only after the whole subtree under c has been searched.
        Return Nothing
    End Function

    ''' <summary>CommandAdd, answering DeviceAddDialog with the option of the kind (1 controller, 2 instrument, 3 control device).</summary>
    Private Shared Function AnswerAdd(ByVal m As Form, ByVal kind As Integer) As Boolean
        Dim d = TryCast(m, DeviceAddDialog)
        ' Returning False for any other form lets callers chain answers with OrElse.
        If d Is Nothing Then Return False
        ' The radio buttons are numbered from 0, so kind 1 picks _DeviceOption_0. Find searches
        ' nested controls, and (0) throws if no such option exists.
        CType(d.Controls.Find("_DeviceOption_" & (kind - 1), True)(0), RadioButton).PerformClick()
        d.OKButton.PerformClick()
        Return True
    End Function

    Private Shared Sub AddDevice(ByVal f As MainForm, ByVal kind As Integer)
        ' The private click handler is invoked directly, and the add dialog it opens is answered
        ' by AnswerAdd.
        Run(Sub() Ui.CallPrivate(f, "CommandAdd_Click", f.CommandAdd, EventArgs.Empty),
            Function(m) AnswerAdd(m, kind))
    End Sub

    ''' <summary>Selects row n (1-based) as a click on the list does.</summary>
    Private Shared Sub Pick(ByVal f As MainForm, ByVal n As Integer)
        Run(Sub()
                ' The selection is cleared first so that only row n is selected. Rows are 1-based
                ' here, so Pick(f, Items.Count) selects the last row.
                f.ListView1.SelectedItems.Clear()
                f.ListView1.Items(n - 1).Selected = True
            End Sub)
    End Sub

    ''' <summary>CommandSet on the selected row; setUp fills DeviceSetDialog and ends with its OK or Cancel, other dialogs go to others.</summary>
    Private Shared Sub Configure(ByVal f As MainForm, ByVal setUp As Action(Of DeviceSetDialog), Optional ByVal others As Func(Of Form, Boolean) = Nothing)
        Run(Sub() Ui.CallPrivate(f, "CommandSet_Click", f.CommandSet, EventArgs.Empty),
            Function(m)
                ' The other answers are tried first, so dialogs opened from inside DeviceSetDialog
                ' (LAN, RS-232C, communication test) are answered there and never reach the
                ' DeviceSetDialog branch.
                If others IsNot Nothing AndAlso others(m) Then Return True
                Dim d = TryCast(m, DeviceSetDialog)
                If d Is Nothing Then Return False
                ' setUp runs through Later, so its clicks happen while DeviceSetDialog is shown
                ' modally and the dialogs they open are answered too.
                Return Later(d, Sub() setUp(d))
            End Function)
    End Sub

    ''' <summary>LAN_Settings: host and port typed, then OK.</summary>
    Private Shared Function AnswerLan(ByVal m As Form, ByVal port As Integer) As Boolean
        Dim l = TryCast(m, LAN_Settings)
        If l Is Nothing Then Return False
        l.HostText.Text = "127.0.0.1"
        l.PortNumText.Text = CStr(port)
        ' ValidateChildren runs the validation handlers before OK, so the typed host and port are
        ' taken up.
        l.ValidateChildren()
        l.LANOKButton.PerformClick()
        Return True
    End Function

    ''' <summary>CommTestDialog: test string typed, check mode "not empty", Test; keeps the reply shown and the result, then OK.</summary>
    Private Shared Function AnswerTest(ByVal m As Form, ByVal wrt As String, ByVal shown As List(Of String)) As Boolean
        Dim t = TryCast(m, CommTestDialog)
        If t Is Nothing Then Return False
        t.TextWrt.Text = wrt
        ' The check mode chosen here is the one stored as Check_Mode 2 in the Q: tests.
        t.OptionTest_2.PerformClick()
        t.ValidateChildren()
        t.TestButton.PerformClick()
        ' The reply box is read right after Test. The result then goes in as text: "1" when a
        ' reply came, and "2" in the test whose string gets no reply.
        shown.Add(t.TextRed.Text)
        shown.Add(CStr(t.TestResult))
        t.OKButton.PerformClick()
        Return True
    End Function

    ''' <summary>Adds a controller and configures it as SHOT-302GS on LAN at the port, testing the link with "Q:".</summary>
    Private Shared Function AddShot302GSOnLan(ByVal f As MainForm, ByVal port As Integer) As List(Of String)
        ' A new device is appended at the end of the list, so the row to configure is the last
        ' one.
        AddDevice(f, DEV_Controller)
        Pick(f, f.ListView1.Items.Count)
        Dim shown As New List(Of String)
        Configure(f, Sub(d)
                         ' The steps go in this order: SelectedIndex 4 gives the SHOT302GS driver
                         ' asserted later, _IFOption_3 selects LAN, CommandComm opens
                         ' LAN_Settings, CommandTest opens CommTestDialog, and OK then keeps the
                         ' result.
                         d.ComboDev.SelectedIndex = 4
                         d._IFOption_3.Checked = True
                         d.CommandComm.PerformClick()
                         d.CommandTest.PerformClick()
                         d.OKButton.PerformClick()
                     End Sub,
                  Function(m) AnswerLan(m, port) OrElse AnswerTest(m, "Q:", shown))
        ' shown holds two entries: the reply shown, then the test result.
        Return shown
    End Function

    '--- add -----------------------------------------------------------------

    <Fact>
    Public Sub AddFillsRowAndSlotsAndRefusesThe33rd()
        Dim f = Behind.Start()
        AddDevice(f, DEV_Controller)
        AddDevice(f, DEV_Keisoku)
        ' A freshly added controller row shows its kind name, "?", "Unknown", "Unknown" and
        ' "Disable" until it is configured.
        Assert.Equal({GARVONO.My.Resources.Resources.str123, "?", "Unknown", "Unknown", "Disable"},
                     f.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.Equal(GARVONO.My.Resources.Resources.str124, f.ListView1.Items(1).Text)
        Assert.True(DeviceList.Dev_Exist(1))
        Assert.True(DeviceList.Dev_Exist(2))
        Assert.Equal({1S, 2S}, {DeviceList.Dev_kind(1), DeviceList.Dev_kind(2)})
        ' The controller and the instrument each take slot 1 of their own kind's environment
        ' table.
        Assert.Equal(1S, DeviceList.Dev_Env(1))
        Assert.Equal(1S, DeviceList.Dev_Env(2))
        Assert.True(EnvController(1))
        Assert.True(EnvKeisoku(1))

        Run(Sub()
                ' i runs from 3 to 33, which is 31 more adds. Every add dialog is answered inside
                ' this single Run.
                For i = 3 To 33
                    Ui.CallPrivate(f, "CommandAdd_Click", f.CommandAdd, EventArgs.Empty)
                Next
            End Sub, Function(m) AnswerAdd(m, DEV_Seigyo))
        ' The 33rd add is refused, so the list stops at 32 rows and the refusal is the only
        ' message left.
        Assert.Equal(32, f.ListView1.Items.Count)
        Assert.Equal({GARVONO.My.Resources.Resources.str1038}, Ui.Messages.ToArray())
        Assert.True(DeviceList.Dev_Exist(32))
    End Sub

    '--- configure and communication test ------------------------------------

    <Fact>
    Public Sub ConfigureShot302GSOnLanPassesTheTestWithQ()
        Dim stage As New StageResponder
        ' The LAN settings are pointed at peer.Port, where stage.Answer replies to each command
        ' line.
        Using peer As New Responder(AddressOf stage.Answer)
            Dim f = Behind.Start()
            Dim shown = AddShot302GSOnLan(f, peer.Port)
            ' The stage's reply to Q: is shown, and the result "1" is kept.
            Assert.Equal({"+000000000,+000000000,K,K,R", "1"}, shown.ToArray())
            Assert.Contains("Q:", peer.Lines())
            ' After the test passes, Dev_IF 4 and Dev_No 1 record LAN1, and Dev_State becomes 1.
            Assert.Equal({60S, 4S, 1S, 1S}, {DeviceList.Dev_Mark(1), DeviceList.Dev_IF(1), DeviceList.Dev_No(1), DeviceList.Dev_State(1)})
            Assert.Equal(("127.0.0.1", peer.Port), (LANobj(1).Host, LANobj(1).PortNum))
            Assert.IsType(Of SHOT302GS)(SGobj(DeviceList.Dev_Env(1)))
            ' The driver's first axis group talks through the same LANobj(1) instance that was
            ' configured.
            Assert.Same(LANobj(1), MarkCtl(DeviceList.Dev_Env(1), 0).IOobj)
            Assert.Equal({"LAN", "LAN1", GARVONO.My.Resources.Resources.str142},
                         {f.ListView1.Items(0).SubItems(2).Text, f.ListView1.Items(0).SubItems(3).Text, f.ListView1.Items(0).SubItems(4).Text})
            ' The test string and its check mode are stored in the controller's environment, which
            ' the device file test relies on.
            Assert.Equal(("Q:", 2S), (EnvController.Test_Str(1), EnvController.Check_Mode(1)))
        End Using
    End Sub

    <Fact>
    Public Sub ConfigureShot302GSOnRs232cPassesTheTestWithQ()
        ' The test runs in a fresh empty current directory, which the Finally block restores and
        ' deletes even when an assertion fails.
        Dim dir = Path.Combine(Path.GetTempPath(), "devices-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim old = Environment.CurrentDirectory
        Environment.CurrentDirectory = dir
        Try
            Dim stage As New StageResponder
            Using peer As New Responder("COM1", AddressOf stage.Answer)
                Dim f = Behind.Start()
                AddDevice(f, DEV_Controller)
                Pick(f, 1)
                Dim shown As New List(Of String)
                Configure(f, Sub(d)
                                 ' No interface option is set here: CommandComm opens
                                 ' RS232C_Settings, and the asserts record Dev_IF 1.
                                 d.ComboDev.SelectedIndex = 4
                                 d.CommandComm.PerformClick()
                                 d.CommandTest.PerformClick()
                                 d.OKButton.PerformClick()
                             End Sub,
                          Function(m)
                              Dim r = TryCast(m, RS232C_Settings)
                              If r IsNot Nothing Then
                                  ' The baud rate chosen here is the one asserted on
                                  ' RSobj(1).Baudrate.
                                  r.RadioButton38400.Checked = True
                                  r.RSOKButton.PerformClick()
                                  Return True
                              End If
                              Return AnswerTest(m, "Q:", shown)
                          End Function)
                Assert.Equal({"+000000000,+000000000,K,K,R", "1"}, shown.ToArray())
                ' Exactly one line, the test string, reached the serial peer.
                Assert.Equal({"Q:"}, peer.Lines())
                Assert.Equal(("COM1", 38400), (RSobj(1).RSobj.PortName, RSobj(1).Baudrate))
                Assert.Equal({1S, 1S, 1S}, {DeviceList.Dev_IF(1), DeviceList.Dev_No(1), DeviceList.Dev_State(1)})
                Assert.Equal("COM1", f.ListView1.Items(0).SubItems(3).Text)
                ' The serial line is closed before the peer is disposed and the directory is
                ' deleted.
                RSobj(1).SGIOClose()
            End Using
        Finally
            Environment.CurrentDirectory = old
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub TestStringWithoutReplyGivesNG()
        ' The peer answers only Q:. Any other line gets Nothing, so the test string ?:X gets no
        ' reply.
        Using peer As New Responder(Function(l) If(l = "Q:", "+000000000,+000000000,K,K,R", Nothing))
            Dim f = Behind.Start()
            AddDevice(f, DEV_Controller)
            Pick(f, 1)
            Dim shown As New List(Of String)
            Configure(f, Sub(d)
                             d.ComboDev.SelectedIndex = 4
                             d._IFOption_3.Checked = True
                             d.CommandComm.PerformClick()
                             d.CommandTest.PerformClick()
                             d.OKButton.PerformClick()
                         End Sub,
                      Function(m) AnswerLan(m, peer.Port) OrElse AnswerTest(m, "?:X", shown))
            ' With no reply, the shown text is empty and the result is 2.
            Assert.Equal({"", "2"}, shown.ToArray())
            Assert.Equal(2S, LAN_Test_Result(1))
            ' A failed test leaves the device at state 0, and its row reads Disable.
            Assert.Equal(0S, DeviceList.Dev_State(1))
            Assert.Equal("Disable", f.ListView1.Items(0).SubItems(4).Text)
            ' The LAN settings are kept even though the test failed.
            Assert.Equal(("127.0.0.1", peer.Port), (LANobj(1).Host, LANobj(1).PortNum))
        End Using
    End Sub

    <Fact>
    Public Sub Rs232cSettingsHandsBackBaudAndPortToRSobj()
        Dim f = Behind.Start()
        AddDevice(f, DEV_Controller)
        Pick(f, 1)
        ' given records the dialog's initial port and 9600 check. ok picks which button ends each
        ' Configure: NG the first time, OK the second.
        Dim given As String = Nothing
        Dim ok As Boolean
        Dim settings = Function(m As Form)
                           Dim r = TryCast(m, RS232C_Settings)
                           If r Is Nothing Then Return False
                           given = r.PortText.Text & "/" & r.RadioButton9600.Checked
                           r.PortText.Text = "5"
                           r.RadioButton19200.Checked = True
                           If ok Then r.RSOKButton.PerformClick() Else r.RSNGButton.PerformClick()
                           Return True
                       End Function
        Configure(f, Sub(d)
                         d.ComboDev.SelectedIndex = 4
                         d.CommandComm.PerformClick()
                         d.OKButton.PerformClick()
                     End Sub, settings)
        ' "1/True" means the dialog opened at port 1 with 9600 selected.
        Assert.Equal("1/True", given)
        ' Because NG was pressed, the typed port 5 and 19200 were dropped.
        Assert.Equal((1, 9600), (RSobj(1).CommPort, RSobj(1).Baudrate))
        ok = True
        ' The model is not chosen again; the one kept by the first OK stays.
        Configure(f, Sub(d)
                         d.CommandComm.PerformClick()
                         d.OKButton.PerformClick()
                     End Sub, settings)
        Assert.Equal((5, 19200), (RSobj(1).CommPort, RSobj(1).Baudrate))
        ' The serial port name is built from CommPort, so port 5 becomes COM5.
        Assert.Equal("COM5", RSobj(1).RSobj.PortName)
    End Sub

    '--- parameters ----------------------------------------------------------

    ''' <summary>DeviceSetDialog > Set (Dsp_SetEnv) > DeviceControllerDialog; edit changes its grid, then its OK or Cancel; DeviceSetDialog OK.</summary>
    Private Shared Sub SetParameters(ByVal f As MainForm, ByVal edit As Action(Of DeviceControllerDialog))
        Configure(f, Sub(d)
                         d.CommandSet.PerformClick()
                         d.OKButton.PerformClick()
                     End Sub,
                  Function(m)
                      Dim c = TryCast(m, DeviceControllerDialog)
                      If c Is Nothing Then Return False
                      ' Editing runs through Later, so the grid is changed while
                      ' DeviceControllerDialog is shown, and the message boxes raised by its OK
                      ' are collected in Ui.Messages.
                      Return Later(c, Sub() edit(c))
                  End Function)
    End Sub

    <Fact>
    Public Sub ControllerParametersAreKeptOnOkAndDroppedOnCancel()
        Dim f = Behind.Start()
        AddDevice(f, DEV_Controller)
        Pick(f, 1)
        Configure(f, Sub(d)
                         d.ComboDev.SelectedIndex = 4
                         d.OKButton.PerformClick()
                     End Sub)
        SetParameters(f, Sub(c)
                             ' Cell (2, 2) holds axis 1's name and cell (2, 11) its maximum speed,
                             ' as the asserts on AxisName(1, 1) and MaxSpeed(1, 1) show.
                             c.FGridMS(2, 2).Value = "Xstage"
                             c.FGridMS(2, 11).Value = "20000"
                             c.OKButton.PerformClick()
                         End Sub)
        Assert.Equal(("Xstage", 20000), (EnvController.AxisName(1, 1), CInt(EnvController.MaxSpeed(1, 1))))

        Dim seen As String = Nothing
        SetParameters(f, Sub(c)
                             ' The reopened grid shows the value kept by the previous OK.
                             seen = CStr(c.FGridMS(2, 2).Value)
                             c.FGridMS(2, 2).Value = "Ystage"
                             c.CancelButton_Renamed.PerformClick()
                         End Sub)
        Assert.Equal("Xstage", seen)
        Assert.Equal("Xstage", EnvController.AxisName(1, 1))

        SetParameters(f, Sub(c)
                             ' 600000 is above the limit, so OK is refused with a message and the
                             ' dialog stays open. Pump lets that happen before Cancel closes the
                             ' dialog.
                             c.FGridMS(2, 11).Value = "600000"
                             c.OKButton.PerformClick()
                             Ui.Pump(300)
                             c.CancelButton_Renamed.PerformClick()
                         End Sub)
        ' The message names axis 1 and the limit 500000, and the speed stays at the last accepted
        ' 20000.
        Assert.Contains(GARVONO.My.Resources.Resources.str554 & " : 1 -> 500000", Ui.Messages)
        Assert.Equal(20000, CInt(EnvController.MaxSpeed(1, 1)))

        ' Axis 1 is the graphic window's X axis: switching it off is refused, and a graphic
        ' control type chosen with it is not kept once the dialog is cancelled.
        GraphicAxisCtl.Axis(1, 0) = 1
        SetParameters(f, Sub(c)
                             c.FGridMS(2, 1).Value = GARVONO.My.Resources.Resources.str565
                             c._OptAxisCtlType_1.Checked = True
                             c.OKButton.PerformClick()
                             ' OK is refused again here, so Pump and Cancel are needed to close
                             ' the dialog.
                             Ui.Pump(300)
                             c.CancelButton_Renamed.PerformClick()
                         End Sub)
        Assert.Contains("The axis specified 'not use' is specified as the operation axis by graphic axis control settings. Please check.", Ui.Messages)
        Assert.False(GraphicAxisCtl.AxisCtlType(1))
    End Sub

    '--- delete and clear ----------------------------------------------------

    <Fact>
    Public Sub DeleteRemovesTheDeviceAndRefusesOneInUse()
        Dim f = Behind.Start()
        AddDevice(f, DEV_Controller)
        AddDevice(f, DEV_Keisoku)
        ' Aliases are set so that the shift of device 2 into slot 1 can be seen.
        DeviceList.Dev_Alias(1) = "ST1"
        DeviceList.Dev_Alias(2) = "DM1"
        Pick(f, 1)
        ' Deleting row 1 moves device 2 down into slot 1, with its alias, kind and row text. Slot
        ' 2 is left free, and the controller's environment slot is released.
        Run(Sub() Ui.CallPrivate(f, "CommandDel_Click", f.CommandDel, EventArgs.Empty))
        Assert.Equal(1, f.ListView1.Items.Count)
        Assert.Equal("DM1", DeviceList.Dev_Alias(1))
        Assert.Equal(GARVONO.My.Resources.Resources.str124, f.ListView1.Items(0).Text)
        Assert.Equal(2S, DeviceList.Dev_kind(1))
        Assert.True(DeviceList.Dev_Exist(1))
        Assert.False(DeviceList.Dev_Exist(2))
        Assert.False(EnvController(1))

        Pick(f, 1)
        ' Setting MarkDevice to 1 makes device 1 count as in use. It is reset in Finally, because
        ' the tests run in order and share this module state.
        Plan.MarkDevice = 1
        Try
            Run(Sub() Ui.CallPrivate(f, "CommandDel_Click", f.CommandDel, EventArgs.Empty))
        Finally
            Plan.MarkDevice = -1
        End Try
        Assert.Equal(1, f.ListView1.Items.Count)
        ' The refusal is the last message, and the row stays in the list.
        Assert.Equal(GARVONO.My.Resources.Resources.str1041, Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheList()
        Dim stage As New StageResponder
        Using peer As New Responder(AddressOf stage.Answer)
            Dim f = Behind.Start()
            AddShot302GSOnLan(f, peer.Port)
            AddDevice(f, DEV_Keisoku)
            ' Clear empties the rows, both device slots, the controller's environment and its
            ' driver object.
            Run(Sub() Ui.CallPrivate(f, "CommandClear_Click", f.CommandClear, EventArgs.Empty))
            Assert.Equal(0, f.ListView1.Items.Count)
            Assert.False(DeviceList.Dev_Exist(1))
            Assert.False(DeviceList.Dev_Exist(2))
            Assert.False(EnvController(1))
            Assert.Null(SGobj(1))
        End Using
    End Sub

    '--- device file ---------------------------------------------------------

    <Fact>
    Public Sub DeviceFileSavedClearedAndLoadedComesBackTheSame()
        Dim stage As New StageResponder
        ' A unique file name keeps this run from meeting files left by other runs.
        Dim file = Path.Combine(Path.GetTempPath(), "dev-" & Guid.NewGuid().ToString("N") & ".sgv")
        Try
            Using peer As New Responder(AddressOf stage.Answer)
                Dim f = Behind.Start()
                AddShot302GSOnLan(f, peer.Port)
                EnvController.AxisName(1, 1) = "Xstage"
                Pick(f, 1)
                ' File dialogs are recognised by their type name. Later presses Save or Open,
                ' chosen by the title, while the dialog is up. If the button is missing, Click
                ' throws, Later keeps the failure and Run rethrows it.
                Dim fileDialog = Function(m As Form)
                                     If Not m.GetType().FullName.Contains("CommonDialog") Then Return False
                                     Return Later(m, Sub() Click(m, If(m.Text.StartsWith("Save"), "Save", "Open")))
                                 End Function
                ' The dialogs are only confirmed and never given a name, so the file written and
                ' read back is the one SGDFile names.
                SGDFile = file
                Run(Sub() f.Mnu_DeviceFile_Save_Click(f.Mnu_DeviceFile_Save, EventArgs.Empty), fileDialog)
                Assert.True(IO.File.Exists(file))
                ' Clearing between save and load ensures that everything asserted afterwards came
                ' from the file.
                Run(Sub() Ui.CallPrivate(f, "CommandClear_Click", f.CommandClear, EventArgs.Empty))
                Assert.Equal(0, f.ListView1.Items.Count)

                Run(Sub() f.Mnu_DeviceFile_Load_Click(f.Mnu_DeviceFile_Load, EventArgs.Empty), fileDialog)
                Assert.Equal({GARVONO.My.Resources.Resources.str123, "LAN", "LAN1"}, {f.ListView1.Items(0).Text, f.ListView1.Items(0).SubItems(2).Text, f.ListView1.Items(0).SubItems(3).Text})
                Assert.Equal("1", f.TextCntMark.Text)
                Assert.Equal({1S, 60S, 4S, 1S}, {DeviceList.Dev_kind(1), DeviceList.Dev_Mark(1), DeviceList.Dev_IF(1), DeviceList.Dev_No(1)})
                Assert.Equal(("127.0.0.1", peer.Port), (LANobj(1).Host, LANobj(1).PortNum))
                ' The environment slot is looked up through Dev_Env(1) rather than assumed, since
                ' it is the slot the load assigned.
                Assert.Equal("Xstage", EnvController.AxisName(DeviceList.Dev_Env(1), 1))
                Assert.Equal("Q:", EnvController.Test_Str(DeviceList.Dev_Env(1)))
                Assert.IsType(Of SHOT302GS)(SGobj(DeviceList.Dev_Env(1)))
            End Using
        Finally
            ' The file is deleted even when an assertion failed.
            IO.File.Delete(file)
        End Try
    End Sub

    '--- Set_SGObj ---------------------------------------------------------------

    <Fact>
    Public Sub SetSGObjMakesTheDriverThatTheModelChoiceNames()
        Dim f = Behind.Start()
        AddDevice(f, DEV_Controller)
        Pick(f, 1)
        Dim made As New List(Of String), rebuilt As New List(Of String)
        Run(Sub()
                ' Each of the 18 model indices goes through DeviceSetDialog for device 1. The
                ' dialog is shown non-modally, so OK runs inside this Run without a modal
                ' hand-off.
                For i = 0 To 17
                    Dim d As New DeviceSetDialog With {.Dev_Num = 1}
                    d.Show()
                    d.ComboDev.SelectedIndex = i
                    Dim model = d.ComboDev.Text
                    d.OKButton.PerformClick()
                    made.Add(model & "=" & SGobj(1).GetType().Name)
                    ' Clearing SGobj(1) forces Set_SGObj to build the driver again from the stored
                    ' device state, instead of leaving the one made by OK in place.
                    SGobj(1) = Nothing
                    Ui.CallPrivate(f, "Set_SGObj", CShort(1))
                    rebuilt.Add(model & "=" & SGobj(1).GetType().Name)
                Next
            End Sub)
        ' The driver rebuilt from the stored state must match, index by index, the one the dialog
        ' made.
        Assert.Equal(made, rebuilt)
        Assert.Equal(18, made.Distinct().Count())
    End Sub
End Class
