' Runs the device-list tab of the main form: opening a stage control window, deleting a device,
' editing its setup, opening a communication terminal, and the close, help, registration and
' version menus. The ListView selection handler maintains SelItem, a 1-based index shared by every
' command that indexes the DeviceList arrays (Dev_State, Dev_kind, Dev_IF, Dev_No, Dev_Env,
' Dev_Mark); a value of 0 means nothing is selected. Delete and Setup run the same scan of the
' ExeProc tables and the Plan MT, Axis and MarkDevice references: Delete refuses while the device
' is referenced, and Setup only passes the result to the dialog as SetEnable. Closing the form
' saves settings, finishes password protection and records the start mode in the registry.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Threading
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	

	''' <summary>
	''' Opens a control window only for a connected device of kind 1 with a nonzero Dev_Mark. All
	''' four forms are constructed up front, but only the one picked by Dev_Mark and AxisCtlType is
	''' shown.
	''' </summary>
	Private Sub CommandCtl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandCtl.Click
		Dim CtlForm As New AxisCtlForm
        Dim CtlGForm As New GraphicAxisCtlForm
        Dim CtlECCForm As New AxisCtlECCForm
        Dim CtlRMCForm As New AxisCtlRMCForm
        ' SelItem is 0 after a delete or a deselection, so every command returns early then.
        If ((SelItem = 0) Or (ListView1.Items.Count = 0)) Then Exit Sub
        ' States 0 and 2 both count as not connected here. The terminal command instead requires
        ' the state to be exactly 1.
        If ((DeviceList.Dev_State(SelItem) = 0) Or (DeviceList.Dev_State(SelItem) = 2)) Then
            If Language Then
                MsgBox("通信が接続状態ではありません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1039, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        'ステージ操作選択時
        If (DeviceList.Dev_kind(SelItem) = 1) Then
            ' SGForm works as a per-item open flag, so a second click on the same item does
            ' nothing while the flag is set. A device with Dev_Mark 0 is skipped without any
            ' message.
            If ((Not SGForm(SelItem)) And (Not (DeviceList.Dev_Mark(SelItem) = 0))) Then
                ' Set before the form is shown so the flag is already in place when the window
                ' appears.
                SGForm(SelItem) = True
                ' AxisCtlType, keyed by the device's environment number, picks the form. False
                ' gives a modeless form chosen by Dev_Mark (76 is ECC, 77 is RMC, anything else
                ' the standard form). True gives the graphic form, shown modally.
                If (GraphicAxisCtl.AxisCtlType(DeviceList.Dev_Env(SelItem)) = False) Then
                    If (DeviceList.Dev_Mark(SelItem) = 76) Then                        'ECCコントローラのとき
                        CtlECCForm.ListNum = SelItem
                        CtlECCForm.Show()
                    ElseIf DeviceList.Dev_Mark(SelItem) = 77 Then
                        CtlRMCForm.ListNum = SelItem
                        CtlRMCForm.Show()

                    Else
                        CtlForm.ListNum = SelItem
                        CtlForm.Show()
                    End If
                Else
                    CtlGForm.ListNum = SelItem
                    ' ShowDialog blocks until the graphic form closes, so disposing it on the next
                    ' line is done only after the user is finished with it.
                    CtlGForm.ShowDialog()
                    CtlGForm.Dispose()
                End If
            End If
        End If
	End Sub

    ''' <summary>
    ''' Deletes the selected device in a fixed order: confirm with the user, refuse if any window,
    ''' terminal, process table or plan still uses it, close its port, release its controller
    ''' objects, update the dependent tables, and finally remove and relist the ListView rows.
    ''' </summary>
    Private Sub CommandDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandDel.Click
        Dim i, k As Short
        Dim LAN_TimeOut, LAN_PortNum As Integer
        Dim retval As MsgBoxResult
        Dim LAN_Delimiter As String = ""
        Dim LAN_Host As String = ""

        If ((SelItem = 0) Or (ListView1.Items.Count = 0)) Then Exit Sub
        If Language Then
            retval = MsgBox("削除しますか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title)
        Else
            retval = MsgBox(My.Resources.str1001, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title)
        End If
        ' The dialog offers only OK and Cancel, so any answer other than Cancel continues.
        If (retval = MsgBoxResult.Cancel) Then Exit Sub
        ' Check_Form and Check_Term are checked before the process tables, so an open stage window
        ' or terminal blocks the delete first.
        If Check_Form() Or Check_Term() Then
            '使用中なら中止
            If Language Then
                MsgBox("ステージ操作画面またはターミナルが使用中のため削除できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1040, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        'プロセス情報があるか？
        For i = 1 To 3
            ' ExeProc has three tables (1 to 3), each holding Exe_Cnt 1-based device indices. A
            ' match in any of them aborts the delete.
            For k = 1 To ExeProc(i).Exe_Cnt
                If (SelItem = ExeProc(i).Exe_Tbl(k)) Then
                    If Language Then
                        MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1041, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    End If
                    Exit Sub
                End If
            Next k
        Next i
        'Plan情報があるか？
        For i = 0 To (Plan.MTsCount - 1)
            ' Plan MT and Axis entries are 0-based and store device indices in DevIx, in the same
            ' 1-based numbering as SelItem.
            If (SelItem = Plan.MT(i).DevIx) Then
                If Language Then
                    MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1041, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next i
        For i = 0 To (Plan.AxesCount - 1)
            If (SelItem = Plan.Axis(i).DevIx) Then
                If Language Then
                    MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1041, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
                Exit Sub
            End If
        Next i
        ' A plan's mark device is a single index rather than a list, so one comparison covers it.
        If (SelItem = Plan.MarkDevice) Then
            If Language Then
                MsgBox("機器が使用中のため削除できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1041, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        ' Only a connected device (state 1) has a port to close. Dev_IF selects the port array (1
        ' RS, 2 GP, 3 USB, 4 LAN), and Dev_No is the slot within that array.
        If (DeviceList.Dev_State(SelItem) = 1) Then
            If (DeviceList.Dev_IF(SelItem) = 1) Then
                RSobj(DeviceList.Dev_No(SelItem)).SGIOClose()
            ElseIf (DeviceList.Dev_IF(SelItem) = 2) Then
                GPobj(DeviceList.Dev_No(SelItem)).SGIOClose()
            ElseIf (DeviceList.Dev_IF(SelItem) = 3) Then
                USBobj(DeviceList.Dev_No(SelItem)).SGIOClose()
            ElseIf (DeviceList.Dev_IF(SelItem) = 4) Then
                ' For LAN, the four connection settings are saved before the close and copied onto
                ' a fresh SGLAN. The slot is replaced by a new object but keeps the same host,
                ' port, timeout and delimiter.
                LAN_Delimiter = LANobj(DeviceList.Dev_No(SelItem)).Delimiter
                LAN_TimeOut = LANobj(DeviceList.Dev_No(SelItem)).TimeOut
                LAN_PortNum = LANobj(DeviceList.Dev_No(SelItem)).PortNum
                LAN_Host = LANobj(DeviceList.Dev_No(SelItem)).Host
                LANobj(DeviceList.Dev_No(SelItem)).SGIOClose()
                LANobj(DeviceList.Dev_No(SelItem)) = New SGLAN
                LANobj(DeviceList.Dev_No(SelItem)).Delimiter = LAN_Delimiter
                LANobj(DeviceList.Dev_No(SelItem)).TimeOut = LAN_TimeOut
                LANobj(DeviceList.Dev_No(SelItem)).PortNum = LAN_PortNum
                LANobj(DeviceList.Dev_No(SelItem)).Host = LAN_Host
            End If
            ' Writing state 0 marks the port as not connected, the same value CommandCtl rejects.
            Call Set_Comm_State(DeviceList.Dev_IF(SelItem), DeviceList.Dev_No(SelItem), 0)
        End If
        ' A controller (kind 1) owns the SGobj entry and MarkCtl entries 0 to 8 for its
        ' environment number. All of them are released so nothing refers to the removed device.
        If (DeviceList.Dev_kind(SelItem) = 1) Then
            SGobj(DeviceList.Dev_Env(SelItem)) = Nothing
            For i = 0 To 8
                MarkCtl(DeviceList.Dev_Env(SelItem), i) = Nothing
            Next i
        End If
        ' The execution table, device list and plan references are updated before the ListView row
        ' goes away. The ListView is 0-based, so SelItem 3 removes row index 2.
        Call Update_ExeTbl(SelItem)
        Call DeviceList.Del_DevList(SelItem, ListView1.Items.Count)
        Call Update_Plan_MTAxis(SelItem)
        ListView1.Items.RemoveAt(SelItem - 1)

        ' Items after the deleted one move up by one index, so every remaining row is relisted
        ' from 1 to Count.
        For i = 1 To ListView1.Items.Count
            'リストアップ
            Call Set_MainStatus(i)
        Next i
        ' Clearing SelItem makes the other commands exit until the user selects a row again.
        SelItem = 0
        Call DspDevCnt()
    End Sub

    '-----------------------------------------------------------------------
	'--- Setup -------------------------------------------------------
	'-----------------------------------------------------------------------
	Private Sub CommandSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSet.Click
		' Opens the setup dialog for the selected device and backs up the data the dialog may
		' change, so that a cancel can put it back. SetEnable is true when the device is
		' referenced by a process table or by the plan.
		Dim i, k As Short
		Dim OrgEnvCont As New EnvControllerClass
		Dim SetForm As New DeviceSetDialog
        Dim OrgMark As Short
        If (SelItem = 0) Or (ListView1.Items.Count = 0) Then Exit Sub
        SetForm.Dev_Num = SelItem
        SetForm.SetEnable = False
        ' The ExeProc scan has no early exit, unlike the plan loops below, but the result is the
        ' same because the flag is only ever set to True.
        For i = 1 To 3
            For k = 1 To ExeProc(i).Exe_Cnt
                If (SelItem = ExeProc(i).Exe_Tbl(k)) Then
                    SetForm.SetEnable = True
                End If
            Next k
        Next i
        For i = 0 To (Plan.MTsCount - 1)
            If (SelItem = Plan.MT(i).DevIx) Then
                SetForm.SetEnable = True
                Exit For
            End If
        Next i
        For i = 0 To (Plan.AxesCount - 1)
            If (SelItem = Plan.Axis(i).DevIx) Then
                SetForm.SetEnable = True
                Exit For
            End If
        Next i
        If (SelItem = Plan.MarkDevice) Then
            SetForm.SetEnable = True
        End If
        'ステージ操作表示中の環境No保存
        If (DeviceList.Dev_kind(SelItem) = 1) Then
            ' Copies the controller entry for this device's environment number into slot 1 of the
            ' local backup. The cancel branch makes the same call with the arguments swapped to
            ' restore it.
            Call CopyEnvController(OrgEnvCont, 1, EnvController, DeviceList.Dev_Env(SelItem))
        End If

        '計測器表示中のMARK情報保存
        If (DeviceList.Dev_kind(SelItem) = 4) Then OrgMark = DeviceList.Dev_Mark(SelItem)

        SetForm.ShowDialog()
        ' Answer is true when the dialog was accepted. The port state is then re-applied with the
        ' device's current Dev_State, and every row is relisted because the dialog may have
        ' changed names or status.
        If SetForm.Answer Then
            Call Set_Comm_State(DeviceList.Dev_IF(SelItem), DeviceList.Dev_No(SelItem), DeviceList.Dev_State(SelItem))
            'リストアップ
            For i = 1 To ListView1.Items.Count
                Call Set_MainStatus(i)
            Next i
        Else

            'ステージ操作表示中の環境No戻す

            If (DeviceList.Dev_kind(SelItem) = 1) Then
                Call CopyEnvController(EnvController, DeviceList.Dev_Env(SelItem), OrgEnvCont, 1)
            End If
            '計測器表示中のMARK情報戻す

            If (DeviceList.Dev_kind(SelItem) = 4) Then DeviceList.Dev_Mark(SelItem) = OrgMark
        End If
        ' Runs after either branch, so the dialog is released whether it was accepted or
        ' cancelled.
        SetForm.Dispose()

        'マークセンサ情報クリア
        If (DeviceList.Dev_kind(SelItem) = 4) AndAlso (DeviceList.Dev_Mark(SelItem) = 1) Then
            EnvKeisoku.Read_End_Kaisu(DeviceList.Dev_Env(SelItem)) = 0
            EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(SelItem)) = ""
            EnvKeisoku.Repeat_Type(DeviceList.Dev_Env(SelItem)) = 0
        End If

        ' Returns keyboard focus to the list and refreshes the device count display.
        ListView1.Focus()
        Call DspDevCnt()

    End Sub
    ''' <summary>
    ''' Saves the settings file first, then finishes whichever password-protection object matches
    ''' APPStartMode, then writes the start mode to the registry. A failed registry write shows a
    ''' message but does not stop the form from closing.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim retval As Integer
        Dim RegistRetval As Boolean

        ' Any runtime error jumps to ErrorHandler, which writes back the Cancel value read on
        ' entry. The close then goes ahead unless it was already cancelled.
        On Error GoTo ErrorHandler
        'INIファイル作成
        Call WriteSettingTbl()


        If ProtectFlg Then
            If APPStartMode Then
                retval = PasswordProtectLCES.Finish()
            Else
                retval = PasswordProtect1.Finish()
            End If
        End If

        '起動モードレジストリ書き込み
        If TempAPPStartMode = False Then
            RegistRetval = SGLCESInfo.WriteNGRegister()
        Else
            RegistRetval = SGLCESInfo.WriteOKRegister()
        End If
        If RegistRetval = False Then
            If Language Then
                MsgBox("起動モードレジストリ登録エラー", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Else
                MsgBox("Start mode registry set error", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            End If
        End If
        Exit Sub

ErrorHandler:
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' The menu item goes through the same confirmation as the End button instead of closing
    ''' directly.
    ''' </summary>
    Public Sub Mnu_File_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_File_End.Click
        Call CommandEnd_Click(CommandEnd, New System.EventArgs())
    End Sub
    '------------------------------------------------------------------------------
    '終了キー
    '------------------------------------------------------------------------------
    Private Sub CommandEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandEnd.Click
        ' Me.Close raises FormClosing, so settings are saved only after the user confirms.
        If Language Then
            If (MsgBox("終了しますか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel) Then Exit Sub
        Else
            If (MsgBox(My.Resources.str1003, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel) Then Exit Sub
        End If

        Me.Close()
    End Sub
    '------------------------------------------------------------------------------
    'ターミナルキー
    '------------------------------------------------------------------------------
    Private Sub CommandTerm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandTerm.Click
        ' Opens one terminal window per port. The RSTerm, GPTerm, USBTerm and LANTerm flag arrays,
        ' indexed by Dev_No, record which ports already have an open terminal.
        Dim RS232C_TerminalForm As New RS232C_TerminalForm
        Dim GPIB_TerminalForm As New GPIB_TerminalForm
        Dim USB_TerminalForm As New USB_TerminalForm
        Dim LAN_TerminalForm As New LAN_TerminalForm

        If ((SelItem = 0) Or (ListView1.Items.Count = 0)) Then Exit Sub
        ' Start becomes True when the port already has a terminal, which leads to the "already
        ' running" message below.
        Dim Start As Boolean = False


        'ECCコントローラのとき
        If (DeviceList.Dev_Mark(SelItem) = 76) Then
            If Language Then
                MsgBox("このコントローラはターミナルを使用できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("This controller cannot use Terminal.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        ' The check requires exactly state 1, while CommandCtl only rejects states 0 and 2.
        If (DeviceList.Dev_State(SelItem) <> 1) Then

            If Language Then
                MsgBox("通信が接続されていません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1039, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        ' External program devices (kind 5) have no port terminal.
        If (DeviceList.Dev_kind(SelItem) = 5) Then                      '外部プログラムデバイスの時、抜ける
            If Language Then
                MsgBox("外部機器は、ターミナルを使用できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("The external device cannot use a terminal.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        If (DeviceList.Dev_IF(SelItem) = 1) Then
            If (RSTerm(DeviceList.Dev_No(SelItem)) = False) Then
                ' Only the RS-232C terminal also receives the port number. The RS, GPIB and LAN
                ' paths turn off Msg_Show on the port object before showing the terminal, but the
                ' USB path does not.
                RS232C_TerminalForm.Term_IOobj = RSobj(DeviceList.Dev_No(SelItem))
                RS232C_TerminalForm.DeviceList_Dev_No = DeviceList.Dev_No(SelItem)
                RSTerm(DeviceList.Dev_No(SelItem)) = True
                RS232C_TerminalForm.Term_IOobj.Msg_Show = False
                RS232C_TerminalForm.Show()
            Else
                Start = True
            End If
        ElseIf (DeviceList.Dev_IF(SelItem) = 2) Then
            If (GPTerm(DeviceList.Dev_No(SelItem)) = False) Then
                GPIB_TerminalForm.Term_IOobj = GPobj(DeviceList.Dev_No(SelItem))
                GPTerm(DeviceList.Dev_No(SelItem)) = True
                GPIB_TerminalForm.Term_IOobj.Msg_Show = False
                GPIB_TerminalForm.Show()
            Else
                Start = True
            End If
        ElseIf (DeviceList.Dev_IF(SelItem) = 3) Then
            If (USBTerm(DeviceList.Dev_No(SelItem)) = False) Then
                USB_TerminalForm.Term_IOobj = USBobj(DeviceList.Dev_No(SelItem))
                USBTerm(DeviceList.Dev_No(SelItem)) = True
                USB_TerminalForm.Show()
            Else
                Start = True
            End If
        ElseIf (DeviceList.Dev_IF(SelItem) = 4) Then
            If (LANTerm(DeviceList.Dev_No(SelItem)) = False) Then
                LAN_TerminalForm.Term_IOobj = LANobj(DeviceList.Dev_No(SelItem))
                LANTerm(DeviceList.Dev_No(SelItem)) = True
                LAN_TerminalForm.Term_IOobj.Msg_Show = False
                LAN_TerminalForm.Show()
            Else
                Start = True
            End If
        End If
        ' The message is reached only when the selected interface's flag was already set. An
        ' interface value outside 1 to 4 leaves Start False and opens nothing.
        If Start Then
            If Language Then
                MsgBox("起動済みです", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1043, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End If
    End Sub
    '-----------------------------------------------------------------------
    '--- ListView --------------------------------------------------------
    '-----------------------------------------------------------------------
    Private Sub ListView1_AfterLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles ListView1.AfterLabelEdit
        ' Controllers (kind 1) cannot be renamed, so the edit is cancelled with a message. Label
        ' is Nothing when the user leaves the edit without changing the text, and in that case
        ' Dev_Name keeps its current value.
        Dim Cancel As Boolean = eventArgs.CancelEdit
        Dim NewString As String = eventArgs.Label
        If (DeviceList.Dev_kind(SelItem) = 1) Then
            'ｺﾝﾄﾛｰﾗの場合、名称変更不可

            Cancel = True
            If Language Then
                MsgBox("ｺﾝﾄﾛｰﾗの名称は変更できません。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1044, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        End If
        If Not Cancel AndAlso NewString IsNot Nothing Then
            DeviceList.Dev_Name(SelItem) = NewString
        End If
        eventArgs.CancelEdit = Cancel
    End Sub
    ''' <summary>
    ''' Converts the 0-based row index to the 1-based SelItem. A deselect clears SelItem only if it
    ''' refers to the current item, so the result is right whichever event arrives first. For
    ''' example, with row 0 selected and row 2 clicked, the deselect of 0 clears SelItem from 1, and
    ''' the select of 2 sets it to 3. In the other order, the deselect of 0 no longer matches 3 and
    ''' is ignored.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        If e.IsSelected Then
            SelItem = e.ItemIndex + 1
        ElseIf SelItem = e.ItemIndex + 1 Then
            SelItem = 0
        End If
    End Sub
    ''' <summary>
    ''' A double-click on a row opens the same setup dialog as the Setup button.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.DoubleClick
        Call CommandSet_Click(CommandSet, New System.EventArgs())
    End Sub

    Public Sub Mnu_Info_Help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Info_Help.Click
        Dim hlpret As Integer
        Dim CHM_File As String
        Const HELP_INDEX As Short = &H3
        CHM_File = My.Application.Info.DirectoryPath & "\SGEMCS.HLP"
        ' Opens the help file from the application directory through WinHelp with command value 3
        ' (HELP_INDEX) and data 0.
        hlpret = WinHelp(Me.Handle.ToInt32, CHM_File, HELP_INDEX, 0)

    End Sub

    ''' <summary>
    ''' The dialog label, Label3 and the position of the application-type group are set before the
    ''' modal show. Afterwards, DispFrameProgInfoFlg ends up True exactly when LabelInfo has text,
    ''' because the last If replaces the value taken from ProtectDialogReturn.
    ''' </summary>
    Public Sub Mnu_Info_Regi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Info_Regi.Click

        If Language Then
            ProtectDialog.Label1.Text = "登録"
        Else
            ProtectDialog.Label1.Text = My.Resources.str585
        End If

        ProtectDialog.Label3.Text = ""
        ProtectDialog.Label3.Visible = False
        ProtectDialog.GroupAppType.Top = 75

        ProtectDialog.ShowDialog()
        DispFrameProgInfoFlg = Not ProtectDialogReturn
        If LabelInfo.Text = "" Then
            DispFrameProgInfoFlg = False
        Else
            DispFrameProgInfoFlg = True
        End If
    End Sub
    Public Sub Mnu_Info_Ver_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Info_Ver.Click
        ' The About form is shown modeless, so the main form stays usable while it is open.
        frmAbout.Show()
    End Sub
End Class
