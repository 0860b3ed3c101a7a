' Modal form that edits one entry of the shared DeviceList, picked by the caller through Dev_Num
' and SetEnable before the form loads, and reports through Answer whether OK committed it. Load
' reads the entry's kind, interface, port number and controller code into the fields Comm_IF_Flg,
' Comm_Num_Flg and Cont_Flg, fills the lists and enables the controls that fit that kind. The
' interface radio buttons, the port list and the controller list keep those three fields current.
' Dsp_Comm rebuilds the port list and Dsp_IF enables the interfaces a controller code allows. The
' Comm and Test buttons edit the shared per-port settings and stored test strings directly. OK
' writes the fields back, builds the controller object in SGobj and its axis objects in MarkCtl,
' wires the axes to the chosen port object, records the connection state and closes.
Option Strict Off
Option Explicit On
Friend Class DeviceSetDialog
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Index into every DeviceList per-device array used by this form. It must be set through
	''' Dev_Num before the form is shown, because Load reads it at once.
	''' </summary>
	Dim d_Dev_Num As Short
	''' <summary>
	''' Chosen interface code: 1 for the first radio button, which pairs with the serial settings
	''' dialog, 2 for GPIB, 3 for USB and 4 for LAN. Kind-5 external devices use 5, which has no
	''' radio button. OK stores the value in Dev_IF.
	''' </summary>
	Dim Comm_IF_Flg As Short
	''' <summary>
	''' Port number on the chosen interface, used to index RSobj, GPobj, USBobj or LANobj. It is
	''' 0-based for GPIB, so list index 3 gives 3, and 1-based elsewhere, so list index 0 gives COM1
	''' and 1.
	''' </summary>
	Dim Comm_Num_Flg As Short
	''' <summary>
	''' Controller code for a kind-1 device, taken from ComboDev's fixed index table. It drives
	''' interface enabling, serial option limits, test setup and which controller class OK creates,
	''' and is saved as Dev_Mark.
	''' </summary>
	Dim Cont_Flg As Short
	''' <summary>
	''' True only after OK runs. Load and Cancel clear it, and Answer exposes it to the caller after
	''' the form closes.
	''' </summary>
	Dim Set_Dev_Flg As Boolean
    ''' <summary>
    ''' Read only in Load. When True, it disables the name, alias, type and port inputs, so the
    ''' entry is shown without being editable.
    ''' </summary>
    Private d_SetEnable As Boolean
	
    Private Sub Set_Fontvalue()
        On Error Resume Next
        Dim LangType As Byte
        LangType = Me.Font.GdiCharSet

    End Sub


	
    ''' <summary>
    ''' The caller reads this after the dialog closes. True means OK wrote the entry back. False
    ''' covers Cancel, closing the window and the unknown-kind path in Load.
    ''' </summary>
    Public ReadOnly Property Answer() As Boolean
        Get
            Answer = Set_Dev_Flg
        End Get
    End Property
    ''' <summary>
    ''' Load, every handler and OK index DeviceList with this value, so it must be set before
    ''' ShowDialog. It is not range-checked here.
    ''' </summary>
    Public Property Dev_Num() As Short
        Get
            Dev_Num = d_Dev_Num
        End Get
        Set(ByVal Value As Short)
            d_Dev_Num = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing this after the form has loaded has no effect, because only Load consults it.
    ''' </summary>
    Public Property SetEnable() As Boolean
        Get
            Return d_SetEnable
        End Get
        Set(ByVal value As Boolean)
            d_SetEnable = value
        End Set
    End Property
    ''' <summary>
    ''' Closes without touching DeviceList. Port settings saved through Comm, test strings saved
    ''' through Test, and a type chosen in ComboKido stay changed, because those paths write
    ''' straight into shared data.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Set_Dev_Flg = False
        Me.Close()
    End Sub
	
    ''' <summary>
    ''' The four radio-button handlers follow one pattern. Only the button that becomes checked
    ''' acts: it sets its interface code, refills the port list for that code and selects the first
    ''' entry.
    ''' </summary>
    Private Sub _IFOption_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _IFOption_0.CheckedChanged
        If Me._IFOption_0.Checked = True Then
            Comm_IF_Flg = 1
            Dsp_Comm((1))
            ' Selecting index 0 raises ComboComm's SelectedIndexChanged, which computes the port
            ' number and refreshes the state pictures for that first port. The lines below then
            ' set the same first-port value again.
            ComboComm.SelectedIndex = 0
            ' Index 0 means address 0 on GPIB but COM1, ID1 or LAN1 on the other interfaces. That
            ' is why code 2 gives 0 and every other code gives 1.
            If Comm_IF_Flg = 2 Then
                Comm_Num_Flg = 0
            Else
                Comm_Num_Flg = 1
            End If
            ' Only LAN, whose list has the single entry LAN1, leaves the port list disabled.
            If Comm_IF_Flg = 4 Then
                ComboComm.Enabled = False
            Else
                ComboComm.Enabled = True
            End If
        End If
    End Sub
	
    ''' <summary>
    ''' Code 2 pairs with the GPIB settings dialog in CommandComm and with Dsp_Comm's 0-based
    ''' address list, so its first port number is 0.
    ''' </summary>
    Private Sub _IFOption_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _IFOption_1.CheckedChanged
        If Me._IFOption_1.Checked = True Then
            Comm_IF_Flg = 2
            Dsp_Comm((2))
            ComboComm.SelectedIndex = 0
            If Comm_IF_Flg = 2 Then
                Comm_Num_Flg = 0
            Else
                Comm_Num_Flg = 1
            End If
            If Comm_IF_Flg = 4 Then
                ComboComm.Enabled = False
            Else
                ComboComm.Enabled = True
            End If
        End If
    End Sub
	
    ''' <summary>
    ''' Code 3 pairs with the USB dialog and the ID1 to ID8 list. Test and OK also use this code to
    ''' pick a USB type from Cont_Flg.
    ''' </summary>
    Private Sub _IFOption_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _IFOption_2.CheckedChanged
        If Me._IFOption_2.Checked = True Then
            Comm_IF_Flg = 3
            Dsp_Comm((3))
            ComboComm.SelectedIndex = 0
            If Comm_IF_Flg = 2 Then
                Comm_Num_Flg = 0
            Else
                Comm_Num_Flg = 1
            End If
            If Comm_IF_Flg = 4 Then
                ComboComm.Enabled = False
            Else
                ComboComm.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Code 4 pairs with the LAN dialog. Because Dsp_Comm offers only LAN1, this handler sets port
    ''' number 1 and disables the list.
    ''' </summary>
    Private Sub _IFOption_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _IFOption_3.CheckedChanged
        If Me._IFOption_3.Checked = True Then
            Comm_IF_Flg = 4
            Dsp_Comm((4))
            ComboComm.SelectedIndex = 0
            If Comm_IF_Flg = 2 Then
                Comm_Num_Flg = 0
            Else
                Comm_Num_Flg = 1
            End If
            If Comm_IF_Flg = 4 Then
                ComboComm.Enabled = False
            Else
                ComboComm.Enabled = True
            End If
        End If
    End Sub
	
    ''' <summary>
    ''' Turns the list position into a port number, then shows picture 1 if that port's object
    ''' reports open and picture 0 otherwise. Picture 2 appears only from a test result or from a
    ''' saved state of 2.
    ''' </summary>
    Private Sub ComboComm_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboComm.SelectedIndexChanged
        Dim InitNum As Short
        InitNum = Comm_Num_Flg
        If Comm_IF_Flg = 2 Then
            ' Example: on GPIB, index 5 is the entry Address5 and gives 5. On serial, index 2 is
            ' COM3 and gives 3.
            Comm_Num_Flg = ComboComm.SelectedIndex
        Else
            Comm_Num_Flg = ComboComm.SelectedIndex + 1
        End If
        ' All three pictures are hidden first, so exactly one is visible afterwards.
        _PictureState_0.Visible = False
        _PictureState_1.Visible = False
        _PictureState_2.Visible = False
        If Check_Connect_State(Comm_IF_Flg, Comm_Num_Flg) = True Then
            _PictureState_1.Visible = True
        Else
            _PictureState_0.Visible = True
        End If
    End Sub
	
    ''' <summary>
    ''' Maps the controller list position to its controller code. This table, the item order Load
    ''' adds and Load's reverse Select must stay aligned, or a saved code reopens as a different
    ''' entry. A position outside 0 to 17, including -1, leaves Cont_Flg unchanged.
    ''' </summary>
    Private Sub ComboDev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDev.SelectedIndexChanged
        Select Case ComboDev.SelectedIndex
            Case 0
                Cont_Flg = 15
            Case 1
                Cont_Flg = 5
            Case 2
                Cont_Flg = 3
            Case 3
                Cont_Flg = 71
            Case 4
                Cont_Flg = 60
            Case 5
                Cont_Flg = 61
            Case 6
                Cont_Flg = 72
            Case 7
                Cont_Flg = 51
            Case 8
                Cont_Flg = 53
            Case 9
                Cont_Flg = 34
            Case 10
                Cont_Flg = 33
            Case 11
                Cont_Flg = 70
            Case 12
                Cont_Flg = 73
            Case 13
                Cont_Flg = 74
            Case 14
                Cont_Flg = 75
            Case 15
                Cont_Flg = 76
            Case 16
                Cont_Flg = 77
            Case 17
                Cont_Flg = 78
        End Select
        ' Re-applies the interface enabling for the new code. Disabling a button does not change
        ' which one is checked.
        Dsp_IF(DeviceList.Dev_kind(Dev_Num), Cont_Flg)
        ' The environment entry is reset only on a real change of code. Load primes OldCont_Flg
        ' with the saved code, so reopening an existing device does not rewrite its settings.
        ' Example: a saved code of 0 opens at index 4, giving code 60, which differs from 0 and
        ' does trigger Set_Data.
        If Cont_Flg <> OldCont_Flg Then
            EnvController.Set_Data(DeviceList.Dev_Env(Dev_Num), Cont_Flg)
            ' After Set_Data, the controller environment's default indexed property for this entry
            ' is set to True.
            EnvController(DeviceList.Dev_Env(Dev_Num)) = True
        End If
        OldCont_Flg = Cont_Flg
    End Sub
    ''' <summary>
    ''' Code from the previous selection. ComboDev_SelectedIndexChanged compares against it so that
    ''' Set_Data runs only when the code actually changes.
    ''' </summary>
    Dim OldCont_Flg As Short
	
    ''' <summary>
    ''' Opens the settings dialog for the checked interface on the current port. Values are copied
    ''' in from the port object and copied back only when the dialog's State is True. All four
    ''' dialogs are created up front and all four are disposed at the end, whichever one was shown.
    ''' </summary>
    Private Sub CommandComm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandComm.Click
        Dim Rsdlg As New RS232C_Settings
        Dim Gpdlg As New GPIB_Settings
        Dim Usbdlg As New USB_Settings
        Dim Landlg As New LAN_Settings
        If Me._IFOption_0.Checked = True Then
            With Rsdlg
                ' RSobj is indexed by the 1-based port number, so COM3 reads RSobj(3).
                .CommPort = RSobj(Comm_Num_Flg).CommPort
                .BaudRate = RSobj(Comm_Num_Flg).Baudrate
                .DataBits = RSobj(Comm_Num_Flg).DataBit
                .StopBits = RSobj(Comm_Num_Flg).StopBit
                .Parity = RSobj(Comm_Num_Flg).Parity
                .Handshaking = RSobj(Comm_Num_Flg).Handshaking
                .Delimiter = RSobj(Comm_Num_Flg).Delimiter
                .TimeOut = RSobj(Comm_Num_Flg).TimeOut
                .BinDlm = RSobj(Comm_Num_Flg).BinDlm
                .InputMode = RSobj(Comm_Num_Flg).IO_InputMode

                ' For kind 1, every baud and flow option starts disabled, and only those listed
                ' for the current controller code are re-enabled. Codes without a case, such as
                ' 76, leave all of them disabled. Every other device kind gets all options.
                If DeviceList.Dev_kind(Dev_Num) = 1 Then
                    .RadioButton1200.Enabled = False
                    .RadioButton2400.Enabled = False
                    .RadioButton4800.Enabled = False
                    .RadioButton9600.Enabled = False
                    .RadioButton14400.Enabled = False
                    .RadioButton19200.Enabled = False
                    .RadioButton28800.Enabled = False
                    .RadioButton38400.Enabled = False
                    .RadioButton56000.Enabled = False
                    .RadioButton128000.Enabled = False
                    .RadioButton256000.Enabled = False
                    .FlwN.Enabled = False
                    .FlwX.Enabled = False
                    .FlwR.Enabled = False
                    .FlwRX.Enabled = False
                    Select Case Cont_Flg
                        Case 15
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .FlwN.Enabled = True
                            .FlwR.Enabled = True
                        Case 5
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .FlwR.Enabled = True
                        Case 3
                            .RadioButton2400.Enabled = True
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .FlwR.Enabled = True
                        Case 71
                            .RadioButton38400.Enabled = True
                            .FlwN.Enabled = True
                            .FlwR.Enabled = True
                        Case 60, 61
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .FlwR.Enabled = True
                        Case 72
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .FlwN.Enabled = True
                        Case 51, 53
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .FlwN.Enabled = True
                        Case 33, 34
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .FlwR.Enabled = True
                        Case 70
                            .RadioButton38400.Enabled = True
                            .FlwR.Enabled = True
                        Case 73, 75
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .FlwR.Enabled = True
                        Case 74
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .RadioButton128000.Enabled = True
                            .FlwR.Enabled = True
                        Case 77
                            .RadioButton9600.Enabled = True
                            .FlwN.Enabled = True
                        Case 78
                            .RadioButton4800.Enabled = True
                            .RadioButton9600.Enabled = True
                            .RadioButton19200.Enabled = True
                            .RadioButton38400.Enabled = True
                            .RadioButton128000.Enabled = True
                            .FlwR.Enabled = True
                    End Select
                Else
                    .RadioButton1200.Enabled = True
                    .RadioButton2400.Enabled = True
                    .RadioButton4800.Enabled = True
                    .RadioButton9600.Enabled = True
                    .RadioButton14400.Enabled = True
                    .RadioButton19200.Enabled = True
                    .RadioButton28800.Enabled = True
                    .RadioButton38400.Enabled = True
                    .RadioButton56000.Enabled = True
                    .RadioButton128000.Enabled = True
                    .RadioButton256000.Enabled = True
                    .FlwN.Enabled = True
                    .FlwX.Enabled = True
                    .FlwR.Enabled = True
                    .FlwRX.Enabled = True
                End If

                ' ShowDialog blocks until the settings dialog closes, so the copy-back below sees
                ' the user's final values.
                .ShowDialog()
                If .State = True Then
                    RSobj(Comm_Num_Flg).CommPort = .CommPort
                    RSobj(Comm_Num_Flg).Baudrate = .BaudRate
                    RSobj(Comm_Num_Flg).DataBit = .DataBits
                    RSobj(Comm_Num_Flg).StopBit = .StopBits
                    RSobj(Comm_Num_Flg).Parity = .Parity
                    RSobj(Comm_Num_Flg).Handshaking = .Handshaking
                    RSobj(Comm_Num_Flg).Delimiter = .Delimiter
                    RSobj(Comm_Num_Flg).TimeOut = .TimeOut
                    RSobj(Comm_Num_Flg).BinDlm = .BinDlm
                    ' BinDlm is kept as hex text and BinDlmVal as its number. For example, "0D"
                    ' becomes Val("&H0D") = 13, while an empty string gives 0.
                    If RSobj(Comm_Num_Flg).BinDlm = "" Then
                        RSobj(Comm_Num_Flg).BinDlmVal = 0
                    Else
                        RSobj(Comm_Num_Flg).BinDlmVal = Val("&H" & RSobj(Comm_Num_Flg).BinDlm)
                    End If
                    RSobj(Comm_Num_Flg).IO_InputMode = .InputMode
                End If
            End With
        ElseIf Me._IFOption_1.Checked = True Then
            With Gpdlg
                ' GPIB settings travel as one GPIB_Data value instead of field by field, and are
                ' written back as a whole when State is True.
                .GPIB_Data = (GPobj(Comm_Num_Flg))
                .ShowDialog()
                If .State = True Then
                    GPobj(Comm_Num_Flg) = .GPIB_Data
                End If
            End With
        ElseIf Me._IFOption_2.Checked = True Then
            With Usbdlg
                ' USB settings are limited to ID, timeout and delimiter, copied both ways around
                ' the dialog.
                .ID = USBobj(Comm_Num_Flg).ID
                .TimeOut = USBobj(Comm_Num_Flg).TimeOut
                .Delimiter = USBobj(Comm_Num_Flg).Delimiter
                .ShowDialog()
                If .State = True Then
                    USBobj(Comm_Num_Flg).ID = .ID
                    USBobj(Comm_Num_Flg).TimeOut = .TimeOut
                    USBobj(Comm_Num_Flg).Delimiter = .Delimiter
                End If
            End With
        ElseIf Me._IFOption_3.Checked = True Then
            With Landlg
                ' The LAN dialog edits host, port number, delimiter and timeout of the LAN port
                ' object at Comm_Num_Flg.
                .Host = LANobj(Comm_Num_Flg).Host
                .PortNumber = LANobj(Comm_Num_Flg).PortNum
                .Delimiter = LANobj(Comm_Num_Flg).Delimiter
                .TimeOut = LANobj(Comm_Num_Flg).TimeOut
                .ShowDialog()
                If .State Then
                    LANobj(Comm_Num_Flg).Host = .Host
                    LANobj(Comm_Num_Flg).PortNum = .PortNumber
                    LANobj(Comm_Num_Flg).Delimiter = .Delimiter
                    LANobj(Comm_Num_Flg).TimeOut = .TimeOut
                End If
            End With
        End If
        ' Disposed after the If chain, so the three dialogs that were never shown are released
        ' too.
        Rsdlg.Dispose() : Gpdlg.Dispose() : Usbdlg.Dispose() : Landlg.Dispose()


    End Sub

    ''' <summary>
    ''' Hands only the device index to Dsp_SetEnv, with fixed arguments False, 0 and 0.
    ''' </summary>
    Private Sub CommandSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSet.Click
        Dsp_SetEnv((Dev_Num), False, 0, 0)
 
    End Sub

    ''' <summary>
    ''' Sets up CommTestDialog with the current interface, port and the stored test strings for the
    ''' device kind, then runs it. It saves edited strings back and shows the result picture. For
    ''' some controller codes, a result of 1 also decides which controller object SGobj holds.
    ''' </summary>
    Private Sub CommandTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandTest.Click

        Dim HITState As Boolean

        Dim TestDlg As New CommTestDialog
        TestDlg.Interface_Renamed = Comm_IF_Flg : TestDlg.CommNo = Comm_Num_Flg
        ' The read wait defaults to 0 and is overwritten only for kinds 2 and 4, from EnvKeisoku.
        TestDlg.Read_Wait = 0
        ' The USB type is chosen from the controller code by the same rule OK uses for
        ' Dev_USBType, so the test and the saved entry agree. It is set only when the USB
        ' interface is chosen.
        If Comm_IF_Flg = 3 Then
            If Cont_Flg = 73 Or Cont_Flg = 34 Or Cont_Flg = 31 Or Cont_Flg = 32 Or Cont_Flg = 33 Then
                TestDlg.USBType = 1 : ' EEPROMのTypeがRS232CとなっているUSBデバイス
            ElseIf Cont_Flg = 76 Then
                TestDlg.USBType = 2 : ' ECC専用(FT232H)
            Else
                TestDlg.USBType = 0 : ' VCP
            End If
        End If
        ' Each kind reads its test settings from its own environment store, indexed by Dev_Env;
        ' kinds 2 and 4 both use EnvKeisoku. The four indexed flags set on TestDlg differ per kind
        ' and, for kind 1, also depend on AnsMode.
        If DeviceList.Dev_kind(Dev_Num) = 1 Then
            TestDlg.Wrt_Str = EnvController.Test_Str(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Mode = EnvController.Check_Mode(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Str = EnvController.Check_Str(DeviceList.Dev_Env(Dev_Num))
            If EnvController.AnsMode(DeviceList.Dev_Env(Dev_Num)) = False Then
                TestDlg(0) = True
                TestDlg(1) = False
                TestDlg(2) = True
                TestDlg(3) = True
            Else
                TestDlg(0) = False
                TestDlg(1) = False
                TestDlg(2) = True
                TestDlg(3) = True
                ' A check mode of 0 is promoted to 2 in this branch and for kinds 2 and 4. Kind 3,
                ' and kind 1 with AnsMode False, keep 0.
                If TestDlg.Check_Mode = 0 Then TestDlg.Check_Mode = 2
            End If
        ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Then
            TestDlg.Wrt_Str = EnvKeisoku.Test_Str(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Mode = EnvKeisoku.Check_Mode(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Str = EnvKeisoku.Check_Str(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Read_Wait = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(Dev_Num))
            TestDlg(0) = False
            TestDlg(1) = True
            TestDlg(2) = True
            TestDlg(3) = True
            If TestDlg.Check_Mode = 0 Then TestDlg.Check_Mode = 2
        ElseIf DeviceList.Dev_kind(Dev_Num) = 3 Then
            TestDlg.Wrt_Str = EnvSeigyo.Test_Str(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Mode = EnvSeigyo.Check_Mode(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Str = EnvSeigyo.Check_Str(DeviceList.Dev_Env(Dev_Num))
            TestDlg(0) = True
            TestDlg(1) = True
            TestDlg(2) = True
            TestDlg(3) = True
        ElseIf DeviceList.Dev_kind(Dev_Num) = 4 Then
            TestDlg.Wrt_Str = EnvKeisoku.Test_Str(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Mode = EnvKeisoku.Check_Mode(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Check_Str = EnvKeisoku.Check_Str(DeviceList.Dev_Env(Dev_Num))
            TestDlg.Read_Wait = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(Dev_Num))
            TestDlg(0) = False
            TestDlg(1) = True
            TestDlg(2) = True
            TestDlg(3) = True
            If TestDlg.Check_Mode = 0 Then TestDlg.Check_Mode = 2
        Else
            ' Any other kind, including the external kind 5, leaves here without showing a test.
            Exit Sub
        End If

        TestDlg.ShowDialog()
        ' When Answer is False, nothing is saved and the pictures are untouched; control falls
        ' through to Cancel_Row.
        If TestDlg.Answer = True Then
            If DeviceList.Dev_kind(Dev_Num) = 1 Then
                EnvController.Test_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Wrt_Str
                EnvController.Check_Mode(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Mode
                EnvController.Check_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Str
            ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Then
                EnvKeisoku.Test_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Wrt_Str
                EnvKeisoku.Check_Mode(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Mode
                EnvKeisoku.Check_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Str
            ElseIf DeviceList.Dev_kind(Dev_Num) = 3 Then
                EnvSeigyo.Test_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Wrt_Str
                EnvSeigyo.Check_Mode(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Mode
                EnvSeigyo.Check_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Str
            ElseIf DeviceList.Dev_kind(Dev_Num) = 4 Then
                EnvKeisoku.Test_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Wrt_Str
                EnvKeisoku.Check_Mode(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Mode
                EnvKeisoku.Check_Str(DeviceList.Dev_Env(Dev_Num)) = TestDlg.Check_Str
            End If
            ' A result of -1 keeps the saved strings but skips the picture update.
            If TestDlg.TestResult = -1 Then GoTo Cancel_Row
            ' A nonzero result of 1 or 2 shows the picture with that number. A result of 0 takes
            ' the Else branch and shows picture 0.
            If TestDlg.TestResult Then
                _PictureState_0.Visible = False
                _PictureState_1.Visible = False
                _PictureState_2.Visible = False
                If TestDlg.TestResult = 0 Then
                    _PictureState_0.Visible = True
                ElseIf TestDlg.TestResult = 1 Then
                    _PictureState_1.Visible = True
                ElseIf TestDlg.TestResult = 2 Then
                    _PictureState_2.Visible = True
                End If
            Else
                _PictureState_0.Visible = True
                _PictureState_1.Visible = False
                _PictureState_2.Visible = False
            End If
        End If
' Reached after every test that was shown, whether or not it was answered. The object swaps below
' act only when TestResult is 1.
Cancel_Row:
        If DeviceList.Dev_kind(Dev_Num) = 1 Then
            ' For code 74, a result of 1 asks PGCCom.GetModePGCHIT about the current interface and
            ' port, and installs one of two controller classes in SGobj depending on the answer.
            If Cont_Flg = 74 Then
                If TestDlg.TestResult = 1 Then
                    HITState = PGCCom.GetModePGCHIT(Comm_IF_Flg, Comm_Num_Flg)
                    If HITState Then
                        SGobj(DeviceList.Dev_Env(Dev_Num)) = New PGC04_SHOT
                    Else
                        SGobj(DeviceList.Dev_Env(Dev_Num)) = New PGC04
                    End If
                End If
            ElseIf Cont_Flg = 73 Then
                If TestDlg.TestResult = 1 Then
                    HITState = PGCCom.GetModePGCHIT(Comm_IF_Flg, Comm_Num_Flg)
                    If HITState Then
                        SGobj(DeviceList.Dev_Env(Dev_Num)) = New HIT_SHOT
                        EnvController.Set_Data(DeviceList.Dev_Env(Dev_Num), 61)
                        EnvController(DeviceList.Dev_Env(Dev_Num)) = True
                        EnvController.AxisNum(DeviceList.Dev_Env(Dev_Num)) = 4
                    Else
                        SGobj(DeviceList.Dev_Env(Dev_Num)) = New HIT8
                        EnvController.AxisNum(DeviceList.Dev_Env(Dev_Num)) = 8
                    End If
                End If
            ElseIf Cont_Flg = 75 Then
                ' Code 75 clears PGCCom.Mode_PGCHIT whatever the test result was. OK reads that
                ' flag when it picks the class for codes 73 and 74.
                PGCCom.Mode_PGCHIT = False
            End If
        End If
        TestDlg.Dispose()


    End Sub

    ''' <summary>
    ''' Fills the form from the DeviceList entry at Dev_Num, with layout chosen by Dev_kind. Kind 5
    ''' is an external device with no port choice, kind 1 a controller chosen from ComboDev, kinds 2
    ''' and 3 a free-text name, and kind 4 a type chosen from ComboKido. Any other kind reports an
    ''' error and closes.
    ''' </summary>
    Private Sub DeviceSetDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Set_Dev_Flg = False
        ' When Language is False, captions are taken from resources; otherwise the designer
        ' captions stay.
        If Not Language Then
            Me.Text = My.Resources.str201
            If DeviceList.Dev_kind(Dev_Num) = 1 Then
                Frame2.Text = My.Resources.str276
            Else
                Frame2.Text = My.Resources.str202
            End If
            Frame3.Text = My.Resources.str203
            Frame4.Text = My.Resources.str204
            Frame5.Text = My.Resources.str205
            Frame6.Text = My.Resources.str202
            GroupBoxAlias.Text = "Alias"
            CommandComm.Text = My.Resources.str206
            CommandSet.Text = My.Resources.str207
            CommandTest.Text = My.Resources.str208
            CancelButton_Renamed.Text = My.Resources.str144
        End If

        _PictureState_0.Visible = False
        _PictureState_1.Visible = False
        _PictureState_2.Visible = False
        ' A saved Dev_State of 1 or 2 shows the matching picture; any other value shows picture 0.
        If DeviceList.Dev_State(Dev_Num) = 1 Then
            _PictureState_1.Visible = True
        ElseIf DeviceList.Dev_State(Dev_Num) = 2 Then
            _PictureState_2.Visible = True
        Else
            _PictureState_0.Visible = True
        End If

        ' Kind 5 hides every interface and port control and disables Comm, Test and Set.
        ' Comm_IF_Flg 5 makes Check_Connect_State return ExtDevState, and OK saves interface 5
        ' with port 0.
        If DeviceList.Dev_kind(Dev_Num) = 5 Then
            Me._IFOption_0.Visible = False
            Me._IFOption_1.Visible = False
            Me._IFOption_2.Visible = False
            Me._IFOption_3.Visible = False
            Me.ComboComm.Visible = False

            Me.LblExtDev.Visible = True
            Me.LblExtDevPort.Visible = True
            Me.LblExtDev.Left = 24
            Me.LblExtDev.Top = 40
            Me.LblExtDevPort.Left = 24
            Me.LblExtDevPort.Top = 20
            Me.LblExtDevPort.Text = "External"

            Me.CommandComm.Enabled = False
            Me.CommandTest.Enabled = False
            Me.CommandSet.Enabled = False

            Me.ComboDev.Visible = False
            Me.ComboKido.Visible = False
            Me.TextDev.Text = DeviceList.Dev_Name(Dev_Num)
            Me.TextDevAlias.Text = DeviceList.Dev_Alias(Dev_Num)
            ' SetEnable locks the name frame and text box for external devices.
            If SetEnable Then
                Me.Frame2.Enabled = False
                Me.TextDev.Enabled = False
            Else
                Me.Frame2.Enabled = True
                Me.TextDev.Enabled = True
            End If
            Comm_IF_Flg = 5
            Comm_Num_Flg = 0
        Else
            Me._IFOption_0.Visible = True
            Me._IFOption_1.Visible = True
            Me._IFOption_2.Visible = True
            Me._IFOption_3.Visible = True
            Me.ComboComm.Visible = True

            Me.LblExtDev.Visible = False
            Me.LblExtDevPort.Visible = False

            Me.CommandComm.Enabled = True
            Me.CommandTest.Enabled = True
            Me.CommandSet.Enabled = True

            ' Interface 0 means none has been chosen yet and falls back to serial code 1. Codes 1
            ' to 4 check the matching radio button, whose handler also refills the port list and
            ' resets it to the first port.
            If (DeviceList.Dev_IF(Dev_Num) = 0) Then
                Me._IFOption_0.Checked = True
                Comm_IF_Flg = 1
            Else
                If DeviceList.Dev_IF(Dev_Num) = 1 Then

                    Me._IFOption_0.Checked = True
                ElseIf DeviceList.Dev_IF(Dev_Num) = 2 Then

                    Me._IFOption_1.Checked = True
                ElseIf DeviceList.Dev_IF(Dev_Num) = 3 Then
                    Me._IFOption_2.Checked = True
                ElseIf DeviceList.Dev_IF(Dev_Num) = 4 Then
                    Me._IFOption_3.Checked = True
                End If

                ' A Dev_IF outside 0 to 4 checks no button but is still copied into Comm_IF_Flg.
                Comm_IF_Flg = DeviceList.Dev_IF(Dev_Num)
            End If
            ' Dsp_IF first runs with the saved code. For kind 1, the ComboDev selection further
            ' down runs it again with the mapped code.
            Dsp_IF(DeviceList.Dev_kind(Dev_Num), DeviceList.Dev_Mark(Dev_Num))

            If SetEnable Then
                Me.Frame3.Enabled = False
            Else
                Me.Frame3.Enabled = True
            End If

            ' Dev_IF 0 is passed unchanged, and Dsp_Comm treats it like serial. This refill also
            ' undoes the list the radio-button handler just built.
            Dsp_Comm(DeviceList.Dev_IF(Dev_Num))

            ' A negative Dev_No means no port was saved, so the first entry is used. Otherwise
            ' GPIB uses the number as the index and the other interfaces subtract 1: saved COM3
            ' (3) gives index 2, and saved GPIB address 3 gives index 3.
            If DeviceList.Dev_No(Dev_Num) < 0 Then
                Me.ComboComm.SelectedIndex = CShort(0)
                If Comm_IF_Flg = 2 Then Comm_Num_Flg = 0 Else Comm_Num_Flg = 1
            Else
                If DeviceList.Dev_IF(Dev_Num) = 2 Then
                    Me.ComboComm.SelectedIndex = CShort(DeviceList.Dev_No(Dev_Num))
                Else
                    Me.ComboComm.SelectedIndex = CShort(DeviceList.Dev_No(Dev_Num)) - 1
                End If

                ' Set after SelectedIndex because the ComboComm handler recomputes the value from
                ' the index; the saved number wins.
                Comm_Num_Flg = CShort(DeviceList.Dev_No(Dev_Num))
            End If
            If SetEnable Then
                Me.ComboComm.Enabled = False
            Else
                Me.ComboComm.Enabled = True
            End If

            ' Kind 1 shows the controller list beside Frame6 and keeps its name in TextController
            ' instead of TextDev.
            If DeviceList.Dev_kind(Dev_Num) = 1 Then
                Me.ComboDev.Visible = True
                Me.ComboKido.Visible = False
                Me.TextDev.Visible = False
                Me.ComboDev.Width = 133
                Me.ComboDev.Left = 4
                Me.Frame2.Width = 141
                Me.Frame6.Visible = True
                Me.Frame6.Top = Me.Frame2.Top
                Me.Frame6.Left = 147
                Me.TextController.Text = DeviceList.Dev_Name(Dev_Num)
                Me.TextDevAlias.Text = DeviceList.Dev_Alias(Dev_Num)
                ' Item order must match the index-to-code table in ComboDev_SelectedIndexChanged
                ' and the Select Case below.
                ComboDev.Items.Add("GSC-01")
                ComboDev.Items.Add("SHOT-102")
                ComboDev.Items.Add("GSC-02")
                ComboDev.Items.Add("SHOT-702")
                ComboDev.Items.Add("SHOT-302GS")
                ComboDev.Items.Add("SHOT-304GS")
                ComboDev.Items.Add("GIP-101/GIP-101B")
                ComboDev.Items.Add("OMEC-2BG")
                ComboDev.Items.Add("OMEC-4BG")
                ComboDev.Items.Add("FINE-01Gamma")
                ComboDev.Items.Add("FINE-503")
                ComboDev.Items.Add("PKA-ID-02")
                ComboDev.Items.Add("HIT-M")
                ComboDev.Items.Add("PGC-04/PGC-04-U")
                ComboDev.Items.Add("HSC-103")
                ComboDev.Items.Add("ECC100")
                ComboDev.Items.Add("RMC-102")
                ComboDev.Items.Add("FC-Series")

                ' OldCont_Flg is primed with the saved code before SelectedIndex changes. The
                ' handler call this triggers then resets the environment only if the mapped code
                ' differs.
                Cont_Flg = DeviceList.Dev_Mark(Dev_Num)
                OldCont_Flg = Cont_Flg

                ' A saved code of 0, or any code without a case, opens at index 4 with code 60.
                ' The explicit assignments run after the handler and leave the GPIB and USB
                ' buttons enabled.
                If DeviceList.Dev_Mark(Dev_Num) = 0 Then
                    Me.ComboDev.SelectedIndex = CShort(4)
                    _IFOption_1.Enabled = True
                    _IFOption_2.Enabled = True
                    Cont_Flg = 60
                Else
                    Select Case DeviceList.Dev_Mark(Dev_Num)
                        Case 15
                            Me.ComboDev.SelectedIndex = CShort(0)
                        Case 5
                            Me.ComboDev.SelectedIndex = CShort(1)
                        Case 3
                            Me.ComboDev.SelectedIndex = CShort(2)
                        Case 71
                            Me.ComboDev.SelectedIndex = CShort(3)
                        Case 60
                            Me.ComboDev.SelectedIndex = CShort(4)
                        Case 61
                            Me.ComboDev.SelectedIndex = CShort(5)
                        Case 72
                            Me.ComboDev.SelectedIndex = CShort(6)
                        Case 51
                            Me.ComboDev.SelectedIndex = CShort(7)
                        Case 53
                            Me.ComboDev.SelectedIndex = CShort(8)
                        Case 34
                            Me.ComboDev.SelectedIndex = CShort(9)
                        Case 33
                            Me.ComboDev.SelectedIndex = CShort(10)
                        Case 70
                            Me.ComboDev.SelectedIndex = CShort(11)
                        Case 73
                            Me.ComboDev.SelectedIndex = CShort(12)
                        Case 74
                            Me.ComboDev.SelectedIndex = CShort(13)
                        Case 75
                            Me.ComboDev.SelectedIndex = CShort(14)
                        Case 76
                            Me.ComboDev.SelectedIndex = CShort(15)
                        Case 77
                            Me.ComboDev.SelectedIndex = CShort(16)
                        Case 78
                            Me.ComboDev.SelectedIndex = CShort(17)
                            _IFOption_1.Enabled = True
                            _IFOption_3.Enabled = True

                        Case Else
                            Me.ComboDev.SelectedIndex = CShort(4)
                            _IFOption_1.Enabled = True
                            _IFOption_2.Enabled = True
                            Cont_Flg = 60
                    End Select
                End If

                ' SetEnable also locks the controller type, name and alias, so a locked entry
                ' cannot change code.
                If SetEnable Then
                    Me.ComboDev.Enabled = False
                    Me.TextController.Enabled = False
                    Me.TextDevAlias.Enabled = False
                Else
                    Me.ComboDev.Enabled = True
                    Me.TextController.Enabled = True
                    Me.TextDevAlias.Enabled = True
                End If
            ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Or DeviceList.Dev_kind(Dev_Num) = 3 Then
                Me.ComboDev.Visible = False
                Me.ComboSeigyo.Visible = False
                Me.ComboKido.Visible = False
                Me.TextDev.Visible = True
                Me.TextDev.Text = DeviceList.Dev_Name(Dev_Num)
                Me.TextDevAlias.Text = DeviceList.Dev_Alias(Dev_Num)
                If SetEnable Then
                    Me.TextDev.Enabled = False
                    Me.TextDevAlias.Enabled = False
                Else
                    Me.TextDev.Enabled = True
                    Me.TextDevAlias.Enabled = True
                End If
            ElseIf DeviceList.Dev_kind(Dev_Num) = 4 Then
                If Language Then
                    Me.Frame2.Text = "ﾀｲﾌﾟ"
                Else
                    Me.Frame2.Text = "Type"
                End If
                Me.ComboKido.Visible = True
                Me.ComboDev.Visible = False
                Me.TextDev.Visible = True
                ComboKido.Items.Add("Normal Type")
                ComboKido.Items.Add("Multi Type")
                If DeviceList.Dev_Mark(Dev_Num) = 0 Then
                    Me.ComboKido.SelectedIndex = 0
                Else
                    ' Dev_Mark holds the 1-based type. A value of 1 selects index 0 and 2 selects
                    ' index 1, while 0 also selects index 0. Setting the index fires ComboKido's
                    ' handler, which writes Dev_Mark back.
                    Me.ComboKido.SelectedIndex = DeviceList.Dev_Mark(Dev_Num) - 1
                End If
                Me.Frame6.Visible = True
                Me.TextController.Text = DeviceList.Dev_Name(Dev_Num)
                Me.TextDevAlias.Text = DeviceList.Dev_Alias(Dev_Num)
                Me.Frame6.Left = 3
                Me.Frame6.Top = 50
                Me.Frame6.Width = Me.Frame2.Width
                Me.TextController.Width = Me.TextDev.Width
                ' Each expression works out to the old value plus 48. For example, a top of 200
                ' becomes (3000 + 720) / 15 = 248, so the form grows and everything below Frame6
                ' moves down by the same amount.
                Me.Height = CInt((Me.Height * 15 + 720) / 15)
                Me.Frame1.Top = CInt((Me.Frame1.Top * 15 + 720) / 15)
                Me.Frame3.Top = CInt((Me.Frame3.Top * 15 + 720) / 15)
                Me.Frame4.Top = CInt((Me.Frame4.Top * 15 + 720) / 15)
                Me.Frame5.Top = CInt((Me.Frame5.Top * 15 + 720) / 15)
                Me.OKButton.Top = CInt((Me.OKButton.Top * 15 + 720) / 15)
                Me.CancelButton_Renamed.Top = CInt((Me.CancelButton_Renamed.Top * 15 + 720) / 15)
                If SetEnable Then
                    Me.ComboKido.Enabled = False
                    Me.Frame2.Enabled = False
                    Me.Frame6.Enabled = False
                    Me.TextController.Enabled = False
                Else
                    Me.ComboKido.Enabled = True
                    Me.Frame2.Enabled = True
                    Me.Frame6.Enabled = True
                    Me.TextController.Enabled = True
                End If
            Else
                ' Unknown kinds show an error and close, so Answer stays False.
                Set_Dev_Flg = False
                If Language Then
                    MsgBox("機器が不明です。", 16, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1025, 16, My.Application.Info.Title)
                End If

                Me.Close()
            End If
            If Language Then Set_Fontvalue() '多言語対応
        End If
    End Sub

    ''' <summary>
    ''' Commits the form's fields into the DeviceList entry. For kind 1, it also rebuilds the
    ''' controller object and the nine MarkCtl axis slots, then wires them to the port. Order
    ''' matters: the IOobj loop reads back the Dev_IF and Dev_No written at the top, and it needs
    ''' slots 0 to 8 to exist, which each branch below creates.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Dim i As Short
        Dim d As DevListClass
        d = DeviceList
        Set_Dev_Flg = True

        d.Dev_IF(Dev_Num) = Comm_IF_Flg
        d.Dev_No(Dev_Num) = Comm_Num_Flg
        If d.Dev_kind(Dev_Num) = 1 Then
            d.Dev_Name(Dev_Num) = Me.TextController.Text
            d.Dev_Alias(Dev_Num) = Me.TextDevAlias.Text
            d.Dev_Mark(Dev_Num) = Cont_Flg
            ' The USB type is stored only when USB is chosen, using the same code rule as the Test
            ' button.
            If Comm_IF_Flg = 3 Then
                If Cont_Flg = 73 Or Cont_Flg = 34 Or Cont_Flg = 31 Or Cont_Flg = 32 Or Cont_Flg = 33 Then
                    d.Dev_USBType(Dev_Num) = 1 : ' EEPROMのTypeがRS232CとなっているUSBデバイス
                ElseIf Cont_Flg = 76 Then
                    d.Dev_USBType(Dev_Num) = 2 : ' ECC専用(FT232H)
                Else
                    d.Dev_USBType(Dev_Num) = 0 : ' VCP
                End If
            End If

            ' Creates a new controller object for the environment slot Dev_Env on every OK,
            ' replacing the previous one. For codes 73 and 74, PGCCom.Mode_PGCHIT picks between
            ' two classes. A code with no case leaves the existing SGobj entry in place.
            Select Case Cont_Flg
                Case 15 'GSC01
                    SGobj(d.Dev_Env(Dev_Num)) = New PAT001
                Case 5 'Mark102
                    SGobj(d.Dev_Env(Dev_Num)) = New Mark102
                Case 3 'csg600R
                    SGobj(d.Dev_Env(Dev_Num)) = New CSG600R
                Case 71 'Mark202
                    SGobj(d.Dev_Env(Dev_Num)) = New Mark202
                Case 60 'SHOT302GS
                    SGobj(d.Dev_Env(Dev_Num)) = New SHOT302GS
                Case 61 'SHOT304GS
                    SGobj(d.Dev_Env(Dev_Num)) = New SHOT304GS

                Case 72 'GIP101
                    SGobj(d.Dev_Env(Dev_Num)) = New GIP101
                Case 51 'Omec-2
                    SGobj(d.Dev_Env(Dev_Num)) = New OMEC2
                Case 53 'Omec-4
                    SGobj(d.Dev_Env(Dev_Num)) = New OMEC4
                Case 34 'FINE-501
                    SGobj(d.Dev_Env(Dev_Num)) = New FINE501
                Case 33 'FINE-503
                    SGobj(d.Dev_Env(Dev_Num)) = New FINE503
                Case 70 'PKA-ID-02
                    SGobj(d.Dev_Env(Dev_Num)) = New PKAID02
                Case 73 'HIT-M
                    If PGCCom.Mode_PGCHIT Then
                        SGobj(d.Dev_Env(Dev_Num)) = New HIT_SHOT
                    Else
                        SGobj(d.Dev_Env(Dev_Num)) = New HIT8
                    End If

                Case 74 'PGC-04
                    If PGCCom.Mode_PGCHIT Then
                        SGobj(d.Dev_Env(Dev_Num)) = New PGC04_SHOT
                    Else
                        SGobj(d.Dev_Env(Dev_Num)) = New PGC04
                    End If
                Case 75 'HSC-103
                    SGobj(d.Dev_Env(Dev_Num)) = New HSC103
                Case 76 'ECC100
                    SGobj(d.Dev_Env(Dev_Num)) = New ECC_Class
                Case 77 'RMC-102
                    SGobj(d.Dev_Env(Dev_Num)) = New RMC102
                Case 78 'FC-Series
                    SGobj(d.Dev_Env(Dev_Num)) = New FC911
            End Select
            ' MarkType mirrors the controller code, except that code 5 becomes 40 when AnsMode is
            ' False.
            SGobj(d.Dev_Env(Dev_Num)).MarkType = Cont_Flg
            If Cont_Flg = 5 Then
                If EnvController.AnsMode(d.Dev_Env(Dev_Num)) = False Then
                    SGobj(d.Dev_Env(Dev_Num)).MarkType = CShort(40)
                Else
                    SGobj(d.Dev_Env(Dev_Num)).MarkType = CShort(5)
                End If
            End If

            ' Code 76 also passes its environment number, position and stop settings, and
            ' SGForm(Dev_Num), to the controller object, and uses its own axis class.
            If Cont_Flg = 76 Then
                SGobj(d.Dev_Env(Dev_Num)).EnvNo = d.Dev_Env(Dev_Num)
                SGobj(d.Dev_Env(Dev_Num)).ECC_Inposition = EnvController.ECC_InPosition(d.Dev_Env(Dev_Num))
                SGobj(d.Dev_Env(Dev_Num)).ECC_WaitStopType = EnvController.ECC_WaitStopType(d.Dev_Env(Dev_Num))
                SGobj(d.Dev_Env(Dev_Num)).Dsp_Flg = SGForm(Dev_Num)
                ' For this code, slots 0 to 7 carry axis numbers starting at 0; the other codes
                ' start at 1.
                For i = 0 To 7
                    MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlECCClass
                    MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = i
                    MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                Next
                ' Slot 8 is created for every code. Its AxisNo is left at 0, because the later
                ' assignment replaces the 1.
                i = 8
                MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlECCClass
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 1
                MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 0
            ElseIf Cont_Flg = 77 Then
                ' Code 77 numbers slots 0 to 7 as axes 1 to 8. It then replaces slot 4 with a new
                ' object whose AxisNo ends at 0, and fills slot 8 the same way.
                For i = 0 To 7
                    MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlRMCClass
                    MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = i + 1
                    MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                Next
                i = 4
                MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlRMCClass
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 1
                MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 0
                i = 8
                MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlRMCClass
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 1
                MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 0
            Else
                For i = 0 To 7
                    MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlClass
                    ' For codes 52 and 53, slots 0 and 1 become axes 1 and 2 of group 1, and slots
                    ' 2 to 7 become axes 1 to 6 of group 2. For example, slot 3 gives 3 - 1 = 2 in
                    ' group 2.
                    If Cont_Flg = 52 Or Cont_Flg = 53 Then 'omec-2/4 710-4 専用処理
                        If i < 2 Then
                            MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = i + 1 : MarkCtl(d.Dev_Env(Dev_Num), i).GrpNo = 1
                        Else
                            MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = i - 1 : MarkCtl(d.Dev_Env(Dev_Num), i).GrpNo = 2
                        End If

                    Else
                        MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = i + 1
                    End If
                    MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                Next
                ' For every code except 73, slots 4 and 5 are replaced with objects in groups 1
                ' and 2 (i - 3), both ending with AxisNo 0.
                If Cont_Flg <> 73 Then
                    For i = 4 To 5
                        MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlClass
                        MarkCtl(d.Dev_Env(Dev_Num), i).GrpNo = i - 3 'グループNo
                        If i = 4 Then MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 1 Else MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 3
                        MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                        MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 0
                    Next i
                End If
                i = 8
                MarkCtl(d.Dev_Env(Dev_Num), i) = New AxisCtlClass
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 1
                MarkCtl(d.Dev_Env(Dev_Num), i).DevListNo = Dev_Num
                MarkCtl(d.Dev_Env(Dev_Num), i).AxisNo = 0
            End If
        ElseIf d.Dev_kind(Dev_Num) = 4 Then
            ' Kind 4 stores the 1-based type index, the inverse of Load's SelectedIndex = Dev_Mark
            ' - 1.
            d.Dev_Name(Dev_Num) = Me.TextController.Text
            d.Dev_Alias(Dev_Num) = Me.TextDevAlias.Text
            d.Dev_Mark(Dev_Num) = Me.ComboKido.SelectedIndex + 1
        Else
            ' Kinds 2, 3 and 5 take their name from TextDev.
            d.Dev_Name(Dev_Num) = Me.TextDev.Text
            d.Dev_Alias(Dev_Num) = Me.TextDevAlias.Text
        End If
        If d.Dev_kind(Dev_Num) = 1 Then
            ' Each of slots 0 to 8 gets the port object for the saved interface and port number,
            ' so all axes of a controller share one port. An interface outside 1 to 4 leaves them
            ' with Nothing.
            For i = 0 To 8
                If DeviceList.Dev_IF(Dev_Num) = 1 Then
                    MarkCtl(d.Dev_Env(Dev_Num), i).IOobj = RSobj(DeviceList.Dev_No(Dev_Num))
                ElseIf DeviceList.Dev_IF(Dev_Num) = 2 Then
                    MarkCtl(d.Dev_Env(Dev_Num), i).IOobj = GPobj(DeviceList.Dev_No(Dev_Num))
                ElseIf DeviceList.Dev_IF(Dev_Num) = 3 Then
                    MarkCtl(d.Dev_Env(Dev_Num), i).IOobj = USBobj(DeviceList.Dev_No(Dev_Num))
                ElseIf DeviceList.Dev_IF(Dev_Num) = 4 Then
                    MarkCtl(d.Dev_Env(Dev_Num), i).IOobj = LANobj(DeviceList.Dev_No(Dev_Num))
                Else
                    MarkCtl(d.Dev_Env(Dev_Num), i).IOobj = Nothing
                End If
            Next
        End If
        ' The state is 1 when the chosen port object reports open and 0 otherwise. State 2 is
        ' never written here.
        If Check_Connect_State(Comm_IF_Flg, Comm_Num_Flg) = True Then
            d.Dev_State(Dev_Num) = 1
        Else
            d.Dev_State(Dev_Num) = 0
        End If

        ' The handle is copied from the USB port object only when the port is open.
        If d.Dev_Mark(Dev_Num) = 76 Then
            If d.Dev_State(Dev_Num) = 1 Then
                SGobj(d.Dev_Env(Dev_Num)).ECC_Handle = USBobj(DeviceList.Dev_No(Dev_Num)).ECC_Handle

            End If
        End If
        ' Marks 50 and 52 on GPIB produce a warning when the port's timeout exceeds 0.03. The save
        ' still goes ahead either way.
        If (d.Dev_kind(Dev_Num) = 1) AndAlso (d.Dev_Mark(Dev_Num) = 50 Or d.Dev_Mark(Dev_Num) = 52) AndAlso (d.Dev_IF(Dev_Num) = 2) Then
            If GPobj(DeviceList.Dev_No(Dev_Num)).TimeOut > 0.03 Then
                If Language Then
                    MsgBox("OMEC-2BF、OMEC-4BFをGPIBで使用する場合は、通信設定のTimeOutを0.03以下に設定してください。", 48 + 0, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1113, 48 + 0, My.Application.Info.Title)
                End If
            End If
        End If

        ' For code 76, each of the 8 axes gets a unit text chosen by its actor type, in one of two
        ' language forms. Types 2 and 3 share one text, and any other type leaves the unit
        ' unchanged.
        If (d.Dev_kind(Dev_Num) = 1) AndAlso (d.Dev_Mark(Dev_Num) = 76) Then
            For i = 0 To 7
                If (Language) Then
                    Select Case EnvController.ECC_ActorType(d.Dev_Env(Dev_Num), i)
                        Case 0
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = ""
                        Case 1
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = "μm"
                        Case 2  ',ANGLE_DEGREE
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = "m°"
                        Case 3  ',ANGLE_MINUTE
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = "m°"
                    End Select
                Else
                    Select Case EnvController.ECC_ActorType(d.Dev_Env(Dev_Num), i)
                        Case 0
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = ""
                        Case 1
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = "um"
                        Case 2  ',ANGLE_DEGREE
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = "milli degree"
                        Case 3  ',ANGLE_MINUTE
                            EnvController.unit(d.Dev_Env(Dev_Num), i) = "milli degree"
                    End Select
                End If
            Next i
        End If

        'ReceiveTraial設定
        If d.Dev_kind(Dev_Num) = 2 Then
            ' Kind 2 devices copy the retry count, interval and dummy count from EnvKeisoku into
            ' the retry object for their interface and port. Retry is disabled only when both
            ' counts are 0; for example, a count of 0 with a dummy count of 2 stays enabled.
            Select Case d.Dev_IF(Dev_Num)
                Case 1
                    RSRetry(d.Dev_No(Dev_Num)).Count = EnvKeisoku.Retry_Num(d.Dev_Env(Dev_Num))
                    RSRetry(d.Dev_No(Dev_Num)).Interval = EnvKeisoku.Retry_Interval(d.Dev_Env(Dev_Num))
                    RSRetry(d.Dev_No(Dev_Num)).DummyCount = EnvKeisoku.Dummy_Num(d.Dev_Env(Dev_Num))
                    If RSRetry(d.Dev_No(Dev_Num)).Count = 0 And RSRetry(d.Dev_No(Dev_Num)).DummyCount = 0 Then
                        RSRetry(d.Dev_No(Dev_Num)).Enabled = False
                    Else
                        RSRetry(d.Dev_No(Dev_Num)).Enabled = True
                    End If
                Case 2
                    GPRetry(d.Dev_No(Dev_Num)).Count = EnvKeisoku.Retry_Num(d.Dev_Env(Dev_Num))
                    GPRetry(d.Dev_No(Dev_Num)).Interval = EnvKeisoku.Retry_Interval(d.Dev_Env(Dev_Num))
                    GPRetry(d.Dev_No(Dev_Num)).DummyCount = EnvKeisoku.Dummy_Num(d.Dev_Env(Dev_Num))
                    If GPRetry(d.Dev_No(Dev_Num)).Count = 0 And GPRetry(d.Dev_No(Dev_Num)).DummyCount = 0 Then
                        GPRetry(d.Dev_No(Dev_Num)).Enabled = False
                    Else
                        GPRetry(d.Dev_No(Dev_Num)).Enabled = True
                    End If
                Case 3
                    USBRetry(d.Dev_No(Dev_Num)).Count = EnvKeisoku.Retry_Num(d.Dev_Env(Dev_Num))
                    USBRetry(d.Dev_No(Dev_Num)).Interval = EnvKeisoku.Retry_Interval(d.Dev_Env(Dev_Num))
                    USBRetry(d.Dev_No(Dev_Num)).DummyCount = EnvKeisoku.Dummy_Num(d.Dev_Env(Dev_Num))
                    If USBRetry(d.Dev_No(Dev_Num)).Count = 0 And USBRetry(d.Dev_No(Dev_Num)).DummyCount = 0 Then
                        USBRetry(d.Dev_No(Dev_Num)).Enabled = False
                    Else
                        USBRetry(d.Dev_No(Dev_Num)).Enabled = True
                    End If
                Case 4
                    LANRetry(d.Dev_No(Dev_Num)).Count = EnvKeisoku.Retry_Num(d.Dev_Env(Dev_Num))
                    LANRetry(d.Dev_No(Dev_Num)).Interval = EnvKeisoku.Retry_Interval(d.Dev_Env(Dev_Num))
                    LANRetry(d.Dev_No(Dev_Num)).DummyCount = EnvKeisoku.Dummy_Num(d.Dev_Env(Dev_Num))
                    If LANRetry(d.Dev_No(Dev_Num)).Count = 0 And LANRetry(d.Dev_No(Dev_Num)).DummyCount = 0 Then
                        LANRetry(d.Dev_No(Dev_Num)).Enabled = False
                    Else
                        LANRetry(d.Dev_No(Dev_Num)).Enabled = True
                    End If
            End Select
        End If

        d = Nothing
        Me.Close()
    End Sub
    ''' <summary>
    ''' Refills the port list for an interface code. GPIB gets 31 entries, Address0 to Address30;
    ''' USB gets ID1 to ID8; LAN gets the single entry LAN1 and disables the list. Any other code,
    ''' including 0 and 1, gets COM1 to COM8. Clearing drops the selection, so every caller sets
    ''' SelectedIndex afterwards.
    ''' </summary>
    Private Sub Dsp_Comm(ByRef Dev_IF As Short)
        Dim i As Short
        ComboComm.Items.Clear()
        If Dev_IF = 2 Then
            For i = 1 To 31
                ' The arithmetic binds before the string join, and i starts at 1, so the first
                ' entry reads Address0 and the list index equals the address.
                ComboComm.Items.Add("Address" & i - 1)
            Next
        ElseIf Dev_IF = 3 Then
            For i = 1 To 8
                ComboComm.Items.Add("ID" & i)
            Next
        ElseIf Dev_IF = 4 Then
            ComboComm.Items.Add("LAN1")
            ComboComm.Enabled = False
        Else
            For i = 1 To 8
                ComboComm.Items.Add("COM" & i)
            Next
        End If

    End Sub
	
    ''' <summary>
    ''' Enables the interface buttons a controller code allows. The serial button and the Comm
    ''' button start enabled, and only code 76 turns them off. The Object parameters are compared
    ''' late-bound under Option Strict Off. Examples: code 34 leaves only serial and USB enabled,
    ''' and any kind other than 1 enables serial, GPIB and LAN.
    ''' </summary>
    Private Sub Dsp_IF(ByRef Dev_kind As Object, ByRef Dev_Cont As Object)
        Me._IFOption_0.Enabled = True : Me.CommandComm.Enabled = True
        If Dev_kind = 1 Then
            If Dev_Cont = 3 Or Dev_Cont = 1 Or Dev_Cont = 2 Or _
                Dev_Cont = 15 Or Dev_Cont = 70 Or Dev_Cont = 71 Or _
                Dev_Cont = 72 Or Dev_Cont = 77 Then
                Me._IFOption_1.Enabled = False : Me._IFOption_2.Enabled = False : Me._IFOption_3.Enabled = False
            ElseIf Dev_Cont = 5 Or Dev_Cont = 4 _
                Or Dev_Cont = 50 Or Dev_Cont = 52 _
                Then
                Me._IFOption_1.Enabled = True : Me._IFOption_2.Enabled = False : Me._IFOption_3.Enabled = False
            ElseIf Dev_Cont = 6 Or Dev_Cont = 7 Or Dev_Cont = 24 Or Dev_Cont = 9 Or Dev_Cont = 10 Or Dev_Cont = 11 Or Dev_Cont = 12 Or Dev_Cont = 13 Or Dev_Cont = 14 _
                Or Dev_Cont = 51 Or Dev_Cont = 53 _
               Or Dev_Cont = 31 Or Dev_Cont = 32 Or Dev_Cont = 33 Or Dev_Cont = 60 Or Dev_Cont = 61 _
               Or Dev_Cont = 62 Or Dev_Cont = 63 Or Dev_Cont = 64 Or Dev_Cont = 65 Or Dev_Cont = 66 Or Dev_Cont = 67 _
               Or Dev_Cont = 68 Or Dev_Cont = 69 _
                Then
                Me._IFOption_1.Enabled = True : Me._IFOption_2.Enabled = True : Me._IFOption_3.Enabled = False
            ElseIf Dev_Cont = 34 Then
                Me._IFOption_1.Enabled = False : Me._IFOption_2.Enabled = True : Me._IFOption_3.Enabled = False
            ElseIf Dev_Cont = 74 Then
                Me._IFOption_1.Enabled = False : Me._IFOption_2.Enabled = False : Me._IFOption_3.Enabled = True
            ElseIf Dev_Cont = 73 Then
                Me._IFOption_1.Enabled = False : Me._IFOption_2.Enabled = True : Me._IFOption_3.Enabled = True
            ElseIf Dev_Cont = 75 Then
                Me._IFOption_1.Enabled = False : Me._IFOption_2.Enabled = False : Me._IFOption_3.Enabled = False
            ElseIf Dev_Cont = 76 Then
                ' Code 76 allows only USB and disables the Comm button, so its port settings
                ' cannot be edited from this form.
                Me._IFOption_0.Enabled = False : Me._IFOption_1.Enabled = False
                Me._IFOption_2.Enabled = True : Me._IFOption_3.Enabled = False : Me.CommandComm.Enabled = False
                Me._IFOption_2.Enabled = True
            ElseIf Dev_Cont = 78 Then
                Me._IFOption_1.Enabled = True : Me._IFOption_2.Enabled = False : Me._IFOption_3.Enabled = True
            Else
                ' Codes not listed here allow serial only.
                Me._IFOption_1.Enabled = False : Me._IFOption_2.Enabled = False : Me._IFOption_3.Enabled = False
            End If
        Else
            Me._IFOption_1.Enabled = True : Me._IFOption_2.Enabled = False : Me._IFOption_3.Enabled = True
        End If
    End Sub
	
    ''' <summary>
    ''' Looks up the port object for an interface code and port number, then returns its
    ''' IO_Open_State through late binding. Code 5 returns ExtDevState instead. Any other code, or
    ''' an empty slot, gives False.
    ''' </summary>
    Private Function Check_Connect_State(ByRef cIF As Short, ByRef CNo As Short) As Boolean
        Dim temp As Object
        temp = Nothing
        If cIF = 1 Then
            temp = RSobj(CNo)
        ElseIf cIF = 2 Then
            temp = GPobj(CNo)
        ElseIf cIF = 3 Then
            temp = USBobj(CNo)
        ElseIf cIF = 4 Then
            temp = LANobj(CNo)
        ElseIf cIF = 5 Then
            Return ExtDevState
        End If
        If Not temp Is Nothing Then
            Return temp.IO_Open_State
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the chosen type straight into DeviceList, so it persists even if the form is then
    ''' cancelled. Load's own SelectedIndex assignment also fires this handler.
    ''' </summary>
    Private Sub ComboKido_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboKido.SelectedIndexChanged
        DeviceList.Dev_Mark(Dev_Num) = Me.ComboKido.SelectedIndex + 1
    End Sub
End Class
