' Handles the device-file menu items and the result-saving and start-position options of the main
' form. Load reads a .sgv file into the DeviceList slot given by Get_DevList and works out its
' connection state from the matching interface object array. For a controller it also builds the
' SGobj driver and the MarkCtl axis-control entries, then adds a list row and refreshes the status
' of every row. Save writes the selected device (SelItem) to a chosen file. Both paths share
' SGDFile and SGDCurPath, which seed the dialogs' folder and file name and change only after a
' file is accepted. After any of the save-option handlers runs, at most one of Plan's CsvFileName
' and ExcelFileName is non-empty.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
	'Excel関連設定のFrame
	'UPGRADE_NOTE: Open は Microsoft.VisualBasic.FileSystem.Open に最適化されました。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1A9BA462-7B7C-4EEA-97AD-E1B8B05604B8"' をクリックしてください。
	'UPGRADE_NOTE: Open は Microsoft.VisualBasic.FileSystem.Open に最適化されました。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1A9BA462-7B7C-4EEA-97AD-E1B8B05604B8"' をクリックしてください。
	
	Public Sub Mnu_DeviceFile_Load_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_DeviceFile_Load.Click
		' Result is used only as the 1-based row counter in the status refresh loop at the end.
		Dim Result As Short
        Dim DevNo As Short
        Dim AxisNo As Short

        ' The list holds at most 32 rows; once it is full the load is refused before any dialog
        ' opens, so nothing is read or changed.
        If ListView1.Items.Count >= 32 Then
            'これ以上機器を追加できません。
            If Language = True Then
                MsgBox("これ以上機器を追加できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Can not add the Device more.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

		Dim DirLen As Short
		Dim TmpDir As String
		
		'装置ファイル名に現在のファイル名を設定（ファイルを上書きしてしまわないように！）
		DirLen = InStrRev(SGDCurPath, "\")
		' DirLen is the position of the last backslash, so Mid keeps the folder with its trailing
		' backslash, e.g. "D:\Data\a.sgv" gives "D:\Data\"; with no backslash InStrRev returns 0
		' and the folder is empty.
		TmpDir = Mid(SGDCurPath, 1, DirLen)
		
        ' Titles and filter follow the Language flag; CheckFileExists and CheckPathExists make the
        ' dialog return OK only for an existing file.
        With CDlOpen
            If Language = True Then
                .Title = "装置ファイルの読込"
                .Filter = "装置ファイル(*.sgv) | *.sgv"
            Else
                .Title = "Load Device File"
                .Filter = "Device File(*.sgv) | *.sgv"
            End If
            .InitialDirectory = TmpDir
            .FileName = SGDFile
            .CheckFileExists = True

            .CheckPathExists = True
            ' Cancelling leaves SGDFile, SGDCurPath and the device list untouched.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End With

		' A typed name can bypass the filter, so the last four characters are compared after
		' UCase, accepting ".sgv" in any case; anything else is rejected before any state changes.
		If UCase(VB.Right(CDlOpen.FileName, 4)) <> ".SGV" Then
			'装置ファイルの形式が正しくありません
			If Language = True Then
                MsgBox("装置ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else 
                MsgBox("The form of a device file is not right.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Exit Sub
		End If 
		
		' Stored before the read so the next Load or Save dialog opens in this file's folder with
		' this name.
		SGDFile = CDlOpen.FileName
		SGDCurPath = CDlOpen.FileName
		
		' Every DeviceList access below uses DevNo, so the code relies on ReadDeviceFile having
		' filled that slot's interface, number, kind, mark and environment fields.
		DevNo = DeviceList.Get_DevList
        ReadDeviceFile(CDlOpen.FileName, DevNo)
        'UPGRADE_WARNING: オブジェクト DeviceList.Dev_State() の既定プロパティを解決できませんでした。
        'ラインをクリックしてください。
        With DeviceList
            ' Dev_IF 1 to 4 picks RSobj, GPobj, USBobj or LANobj, indexed by Dev_No; Dev_State
            ' becomes 1 when that object's IO_Open_State is True and 0 otherwise. Any other Dev_IF
            ' leaves Dev_State unchanged.
            Select Case .Dev_IF(DevNo)
                Case 1
                    If RSobj(.Dev_No(DevNo)).IO_Open_State = True Then
                        .Dev_State(DevNo) = 1
                    Else
                        .Dev_State(DevNo) = 0
                    End If
                Case 2
                    If GPobj(.Dev_No(DevNo)).IO_Open_State = True Then
                        .Dev_State(DevNo) = 1
                    Else
                        .Dev_State(DevNo) = 0
                    End If
                Case 3
                    If USBobj(.Dev_No(DevNo)).IO_Open_State = True Then
                        .Dev_State(DevNo) = 1
                    Else
                        .Dev_State(DevNo) = 0
                    End If
                Case 4
                    If LANobj(.Dev_No(DevNo)).IO_Open_State = True Then
                        .Dev_State(DevNo) = 1
                    Else
                        .Dev_State(DevNo) = 0
                    End If
            End Select
        End With
        ' Passes the freshly derived state on together with the interface and number that identify
        ' the connection.
        Call Set_Comm_State(DeviceList.Dev_IF(DevNo), DeviceList.Dev_No(DevNo), DeviceList.Dev_State(DevNo))

        With DeviceList
            ' Only kind 1 gets a driver object and axis-control entries. SGobj and MarkCtl are
            ' indexed by Dev_Env, not DevNo, so loading a device with the same Dev_Env replaces
            ' the objects already in those slots.
            If .Dev_kind(DevNo) = 1 Then
                ' Dev_Mark selects the SGobj class; marks 73 and 74 each choose between two
                ' classes by Mode_PGCHIT. A mark not listed creates nothing and leaves whatever
                ' object the slot already holds.
                Select Case .Dev_Mark(DevNo)
                    Case 15
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New PAT001
                    Case 5
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New Mark102
                    Case 3
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New CSG600R
                    Case 71
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New Mark202
                    Case 60
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New SHOT302GS
                    Case 61
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New SHOT304GS
                    Case 72
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New GIP101
                    Case 51
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New OMEC2
                    Case 53
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New OMEC4
                    Case 34
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New FINE501
                    Case 33
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New FINE503
                    Case 70
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New PKAID02
                    Case 73
                        ' Mode_PGCHIT is read only at load time, so changing it later does not
                        ' swap an object already created.
                        If Mode_PGCHIT = True Then
                            'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            SGobj(.Dev_Env(DevNo)) = New HIT_SHOT
                        Else
                            'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            SGobj(.Dev_Env(DevNo)) = New HIT8
                        End If
                    Case 74
                        If Mode_PGCHIT = True Then
                            'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            SGobj(.Dev_Env(DevNo)) = New PGC04_SHOT
                        Else
                            'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            SGobj(.Dev_Env(DevNo)) = New PGC04
                        End If
                    Case 75
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New HSC103
                    Case 76
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New ECC_Class
                    Case 77
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New RMC102
                    Case 78
                        'UPGRADE_NOTE: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                        'クリックして詳細を参照してください。
                        SGobj(.Dev_Env(DevNo)) = New FC911
                End Select
                'UPGRADE_WARNING: オブジェクト SGobj() の既定プロパティを解決できませんでした。
                'クリックして詳細を参照してください。
                SGobj(.Dev_Env(DevNo)).MarkType = .Dev_Mark(DevNo)
                ' MarkType normally equals the mark code, but mark 5 is rewritten from this
                ' environment's EnvController.AnsMode: False gives 40 and True keeps 5, so the
                ' same file can yield different MarkType values.
                If .Dev_Mark(DevNo) = 5 Then
                    'Mark102
                    If EnvController.AnsMode(.Dev_Env(DevNo)) = False Then
                        SGobj(.Dev_Env(DevNo)).MarkType = 40S
                    Else
                        SGobj(.Dev_Env(DevNo)).MarkType = 5S      'Mark102R->Mark102
                    End If
                End If
                '2014/11/09 Add Start
                If .Dev_Mark(DevNo) = 76 Then
                    'MarkCtlはECCの1軸分
                    For AxisNo = 0 To C_MAXAXIS - 1
                        ' For mark 76 each per-axis entry gets a 1-based AxisNo (index 0 gives
                        ' axis 1) and a DevListNo pointing back to this DeviceList slot.
                        MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlECCClass
                        MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = AxisNo + 1
                        MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                    Next
                    '残り一個はX,Y両軸の制御を行う
                    AxisNo = C_MAXAXIS
                    ' The entry at index C_MAXAXIS, one past the per-axis range, is the one the
                    ' comment calls the X and Y controller; AxisNo is set to 1 and then to 0, so
                    ' it ends as 0, as every such combined entry in this method does.
                    MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlECCClass
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 1
                    MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 0
                    '2015/02/24
                ElseIf .Dev_Mark(DevNo) = 77 Then
                    'MarkCtlはRMCの1軸分
                    For AxisNo = 0 To C_MAXAXIS - 1
                        ' Mark 77 builds the same per-axis set with the RMC class.
                        MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlRMCClass
                        MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = AxisNo + 1
                        MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                    Next
                    '残り一個はX,Y両軸の制御を行う
                    AxisNo = C_MAXAXIS / 2
                    MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlRMCClass
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 1
                    MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 0

                    ' As with mark 76, index C_MAXAXIS also holds a combined entry, so mark 77
                    ' ends up with two.
                    AxisNo = C_MAXAXIS
                    MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlRMCClass
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 1
                    MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 0

                Else
                    '2014/11/09 Add End
                    For AxisNo = 0 To C_MAXAXIS - 1
                        ' Other controller marks use AxisCtlClass. For marks 52 and 53 indices 0
                        ' and 1 become axes 1 and 2 of group 1, and from index 2 on AxisNo is
                        ' index minus 1, so indices 2 and 3 become axes 1 and 2 of group 2. Other
                        ' marks number axes as index plus 1 and set no GrpNo here.
                        MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlClass
                        If .Dev_Mark(DevNo) = 52 Or .Dev_Mark(DevNo) = 53 Then
                            If AxisNo < 2 Then
                                MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = AxisNo + 1
                                MarkCtl(.Dev_Env(DevNo), AxisNo).GrpNo = 1
                            Else
                                MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = AxisNo - 1
                                MarkCtl(.Dev_Env(DevNo), AxisNo).GrpNo = 2
                            End If
                        Else
                            MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = AxisNo + 1
                        End If
                        MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                    Next
                    ' Except for mark 73, indices 4 to C_MAXAXIS-3 are rebuilt as group entries,
                    ' replacing the per-axis objects just made; GrpNo is index minus 3, so with
                    ' C_MAXAXIS of 8 indices 4 and 5 become groups 1 and 2. If C_MAXAXIS-3 is
                    ' below 4 the loop does not run.
                    If .Dev_Mark(DevNo) <> 73 Then
                        For AxisNo = 4 To C_MAXAXIS - 3
                            MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlClass
                            MarkCtl(.Dev_Env(DevNo), AxisNo).GrpNo = AxisNo - 3
                            ' AxisNo is first set to 1 for index 4 and to 3 for later indices,
                            ' then overwritten with 0 below, so each group entry ends with AxisNo
                            ' 0.
                            If AxisNo = 4 Then
                                MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 1
                            Else
                                MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 3
                            End If
                            MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                            MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 0
                        Next
                    End If
                    ' Index C_MAXAXIS again holds the combined entry for this class.
                    AxisNo = C_MAXAXIS
                    MarkCtl(.Dev_Env(DevNo), AxisNo) = New AxisCtlClass
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 1
                    MarkCtl(.Dev_Env(DevNo), AxisNo).DevListNo = DevNo
                    MarkCtl(.Dev_Env(DevNo), AxisNo).AxisNo = 0
                End If
            End If
            ' Must run after the MarkCtl entries are created, because it assigns into them. Only
            ' indices 0 to C_MAXAXIS-1 get the interface object chosen by Dev_IF and Dev_No, and a
            ' Dev_IF outside 1 to 4 gives Nothing. Index C_MAXAXIS is not bound in this loop.
            If .Dev_kind(DevNo) = 1 Then
                For AxisNo = 0 To C_MAXAXIS - 1
                    Select Case .Dev_IF(DevNo)
                        Case 1
                            'UPGRADE_WARNING: オブジェクト RSobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            MarkCtl(.Dev_Env(DevNo), AxisNo).IOobj = RSobj(.Dev_No(DevNo))
                        Case 2
                            'UPGRADE_WARNING: オブジェクト GPobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            MarkCtl(.Dev_Env(DevNo), AxisNo).IOobj = GPobj(.Dev_No(DevNo))
                        Case 3
                            'UPGRADE_WARNING: オブジェクト USBobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            MarkCtl(.Dev_Env(DevNo), AxisNo).IOobj = USBobj(.Dev_No(DevNo))
                        Case 4
                            'UPGRADE_WARNING: オブジェクト LANobj() の既定プロパティを解決できませんでした。
                            'クリックして詳細を参照してください。
                            MarkCtl(.Dev_Env(DevNo), AxisNo).IOobj = LANobj(.Dev_No(DevNo))
                        Case Else
                            MarkCtl(.Dev_Env(DevNo), AxisNo).IOobj = Nothing
                    End Select
                Next
            End If
        End With

        '計測器のときは、側にも表示する。
        If DeviceList.Dev_kind(DevNo) = 2 Then
            ' Row text follows Language and the image index follows the kind: 1 uses image 0, 2
            ' image 1, 3 image 2, 4 image 4 and 5 image 5. Any other kind adds no row, so that
            ' device is not counted toward the 32-row limit.
            If Language = True Then
                ListView1.Items.Add("計測器", 1)
            Else
                ListView1.Items.Add("Measuring Instrument", 1)
            End If
        ElseIf DeviceList.Dev_kind(DevNo) = 1 Then
            If Language = True Then
                ListView1.Items.Add("ｺﾝﾄﾛｰﾗ", 0)
            Else
                ListView1.Items.Add("Controller", 0)
            End If
        ElseIf DeviceList.Dev_kind(DevNo) = 3 Then
            If Language = True Then
                ListView1.Items.Add("制御器", 2)
            Else
                ListView1.Items.Add("Control Device", 2)
            End If
        ElseIf DeviceList.Dev_kind(DevNo) = 4 Then
            If Language = True Then
                ListView1.Items.Add("輝度計", 4)
            Else
                ListView1.Items.Add("Luminance Meter", 4)
            End If
        ElseIf DeviceList.Dev_kind(DevNo) = 5 Then
            If Language = True Then
                ListView1.Items.Add("外部機器", 5)
            Else
                ListView1.Items.Add("External", 5)
            End If
        End If

		' Status is refreshed for every row, 1-based up to the new count, not only the added one;
		' DspDevCnt runs once after all rows are done.
		For Result = 1 To ListView1.Items.Count
			'UPGRADE_WARNING: オブジェクト Result の既定プロパティを解決できませんでした。
			Set_MainStatus(Result)
		Next Result
		DspDevCnt()
	End Sub
	
	''' <summary>
	''' Writes only the selected device. Unlike Load there is no extension check, so the dialog
	''' filter is the only thing steering the name toward .sgv.
	''' </summary>
	Public Sub Mnu_DeviceFile_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_DeviceFile_Save.Click
		Dim DirLen As Short
		Dim TmpDir As String
		
		'TextCntに移動させて、文字列をプロパティに格納
        Call TextCnt_Validating(TextCnt, New System.ComponentModel.CancelEventArgs(False))

        ' The TextCnt_Validating call above, made with a non-cancelling argument, stores the text
        ' box contents in its property first, so an edit not yet committed by leaving the box
        ' still goes into the file. SelItem below 1 means no device is selected, and nothing is
        ' written.
        If SelItem < 1 Then
            '保存する装置を選択してください。
            If Language = True Then
                MsgBox("保存する装置を選択してください。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("Choose the device to save.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        '装置ファイル名に現在のファイル名を設定（ファイルを上書きしてしまわないように！）
        DirLen = InStrRev(SGDCurPath, "\")
        ' Same folder derivation as in Load: everything up to and including the last backslash of
        ' SGDCurPath.
        TmpDir = Mid(SGDCurPath, 1, DirLen)

        With CDlSave
            If Language = True Then
                .Title = "装置ファイルの保存"
                .Filter = "装置ファイル(*.sgv) | *.sgv"
            Else
                .Title = "Save Device File As..."
                .Filter = "Device File(*.sgv) | *.sgv"
            End If
            .InitialDirectory = TmpDir
            .FileName = SGDFile
            ' OverwritePrompt asks before an existing file is replaced; CheckFileExists and
            ' CheckPathExists are False so the user can type a new name.
            .OverwritePrompt = True
            .CheckFileExists = False
            .CheckPathExists = False
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End With

        ' SGDFile and SGDCurPath change only after WriteDeviceFile returns, so a cancelled dialog
        ' keeps the previous names.
        WriteDeviceFile(CDlSave.FileName, SelItem)
        SGDFile = CDlSave.FileName
        SGDCurPath = CDlSave.FileName
    End Sub
	
	''' <summary>
	''' CheckedChanged also fires when a button is unchecked, so each handler of this pair acts only
	''' when its own button becomes checked, leaving ClearStartPosFlg matching the checked one.
	''' </summary>
	Private Sub _OptClearStartPos_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptClearStartPos_0.CheckedChanged
		If _OptClearStartPos_0.Checked Then
			Plan.ClearStartPosFlg = True
		End If
	End Sub
	
	Private Sub _OptClearStartPos_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptClearStartPos_1.CheckedChanged
		If _OptClearStartPos_1.Checked Then
			Plan.ClearStartPosFlg = False
		End If
	End Sub
	
	''' <summary>
	''' The no-save choice disables the browse button and empties both file names, so Plan has no
	''' output target.
	''' </summary>
	Private Sub _OptSave_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptSave_0.CheckedChanged
		If _OptSave_0.Checked Then
			CmdSaveFileRef.Enabled = False
			TxtSaveFile.Text = ""
			Plan.CsvFileName = ""
			Plan.ExcelFileName = ""
		End If
	End Sub
	
	''' <summary>
	''' Keeps an existing CsvFileName, otherwise defaults to SGdata.txt in the application folder;
	''' the trailing-backslash test avoids a doubled or missing separator, e.g. "C:\Tools" gives
	''' "C:\Tools\SGdata.txt" while "C:\" gives "C:\SGdata.txt".
	''' </summary>
	Private Sub _OptSave_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptSave_1.CheckedChanged
		If _OptSave_1.Checked Then
			CmdSaveFileRef.Enabled = True
			If Plan.CsvFileName = "" Then
				If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
					Plan.CsvFileName = My.Application.Info.DirectoryPath & "SGdata" & ".txt"
				Else
					Plan.CsvFileName = My.Application.Info.DirectoryPath & "\" & "SGdata" & ".txt"
				End If
			End If
			TxtSaveFile.Text = Plan.CsvFileName
			' Clearing the Excel name leaves the text file as the only target.
			Plan.ExcelFileName = ""
		End If
	End Sub
	
	''' <summary>
	''' Keeps an existing ExcelFileName, otherwise uses a book name in the current language rather
	''' than a path, and clears the CSV name so only the Excel target remains.
	''' </summary>
	Private Sub _OptSave_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptSave_2.CheckedChanged
		If _OptSave_2.Checked Then
			CmdSaveFileRef.Enabled = True
			If Plan.ExcelFileName = "" Then
				If Language = True Then
					Plan.ExcelFileName = "新規ﾌﾞｯｸ"
				Else
					Plan.ExcelFileName = "New book"
				End If
			End If
			TxtSaveFile.Text = Plan.ExcelFileName
			Plan.CsvFileName = ""
		End If
	End Sub
End Class
