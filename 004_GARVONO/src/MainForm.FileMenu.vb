' Handles loading and saving setting files through the CDlOpen and CDlSave dialogs. Both handlers
' take the dialog's start folder from EMSCurPath and preselect EMSFile, then write the chosen name
' back into those two fields, so each dialog reopens where the last one left off. Loading picks a
' reader from the file's three-letter extension, then checks the result with CheckControllerUsable
' before displaying it. Saving always offers the .sga format and writes it through WriteSetFile.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.IO
Imports System
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    Public Sub Mnu_File_Load_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_File_Load.Click
        Dim RtnCode As Short
        Dim FleNum As Short
        Dim Path As String

        ' Keeps EMSCurPath up to and including its last backslash: for C:\data\a.sga InStrRev
        ' returns 8 and Path becomes C:\data\; with no backslash FleNum is 0 and Path is empty.
        FleNum = InStrRev(EMSCurPath, "\")
        Path = Mid(EMSCurPath, 1, FleNum)
        With CDlOpen
            ' The legacy .sgl filter entry is offered only when SGLCESFlg is set; Language True
            ' selects the Japanese title and filter texts.
            If SGLCESFlg Then
                If Language = True Then
                    .Title = "設定ファイルの読込"
                    .Filter = "設定ファイル(*.sga)|*.sga|" _
                            & "旧SGEMCS設定ファイル(*.sgs)|*.sgs|" _
                            & "旧SGTERM設定ファイル(*.sge)|*.sge|" _
                            & "旧SGLCES設定ファイル(*.sgl)|*.sgl"
                Else
                    .Title = My.Resources.str103
                    .Filter = My.Resources.str572 & "(*.sga)|*.sga|" _
                            & "Old SGEMCS Setting File(*.sgs)|*.sgs|" _
                            & "Old SGTERM Setting File(*.sge)|*.sge|" _
                            & "Old SGLCES Setting File(*.sgl)|*.sgl"
                End If
            Else
                If Language = True Then
                    .Title = "設定ファイルの読込"
                    .Filter = "設定ファイル(*.sga)|*.sga|" _
                            & "旧SGEMCS設定ファイル(*.sgs)|*.sgs|" _
                            & "旧SGTERM設定ファイル(*.sge)|*.sge"
                Else
                    .Title = My.Resources.str103
                    .Filter = My.Resources.str572 & "(*.sga)|*.sga|" _
                            & "Old SGEMCS Setting File(*.sgs)|*.sgs|" _
                            & "Old SGTERM Setting File(*.sge)|*.sge"
                End If
            End If
            .InitialDirectory = Path
            .FileName = EMSFile
            .CheckFileExists = True
            .CheckPathExists = True

            ' Cancelling leaves the loaded data, EMSFile and EMSCurPath untouched.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
        End With

        ' The last three characters, upper-cased, choose the reader: SGA gives 0, SGS 1, SGE 2,
        ' SGL 3, and anything else -1. Path is reused here and no longer holds the folder.
        Path = VB.Right(CDlOpen.FileName, 3)
        Select Case UCase(Path)
            Case "SGA"
                RtnCode = 0
            Case "SGS"
                RtnCode = 1
            Case "SGE"
                RtnCode = 2
            Case "SGL"
                RtnCode = 3
            Case Else
                RtnCode = -1
        End Select
        Cursor = Cursors.WaitCursor
        SSTab1.Cursor = Cursors.WaitCursor
        'Tab1
        SSTab1.SelectedIndex = 0
        ' InitAllData runs before the extension is validated, so a rejected file still goes
        ' through it, and the first tab stays selected.
        InitAllData()
        Select Case RtnCode
            Case 0
                ReadSetFile(CDlOpen.FileName)
            Case 1
                ReadSetFile_SGEMCS(CDlOpen.FileName)
            Case 2
                ReadSetFile_SGTERM(CDlOpen.FileName)
                KeisokuType = 2
            Case 3
                ReadSetFile_SGLCES(CDlOpen.FileName)
            Case Else
                If Language = True Then
                    MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1060, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Cursor = Cursors.Default
                SSTab1.Cursor = Cursors.Default
                Exit Sub
        End Select
        ' When CheckControllerUsable returns False, InitAllData runs again and the loaded content
        ' is not displayed.
        Dim Usable As Boolean = CheckControllerUsable()
        If Usable Then
            AutoTest()
            DispAllData()
        Else
            InitAllData()
            If Language Then
                MsgBox("使用できない機器があるため読み込めません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1112, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
        End If

        ' The output format and external output tab setup run only for .sga and .sge files,
        ' whether or not the controllers were usable.
        If RtnCode = 0 Or RtnCode = 2 Then
            '．書式　非表示
            If InstBook <> "" Then
                SetOutputDefault()
            End If
            'コンボボックスの列幅を調整
            ReadyCmbDevice()

            '．外部出力
            Init_ExcelTab()
            DispExcelTab()
            DGVSheet.Item(1, 0).Selected = True
            GridSheetRwClChange()

        End If

        ' EMSFile is cleared after an unusable load, so the next save dialog offers no name.
        ' EMSCurPath still records the chosen file, so its folder is reused.
        If Usable Then
            EMSFile = CDlOpen.FileName
        Else
            EMSFile = ""
        End If
        EMSCurPath = CDlOpen.FileName

        Cursor = Cursors.Default
        SSTab1.Cursor = Cursors.Default

    End Sub

    Public Sub Mnu_File_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_File_Save.Click

        ' Runs TextCnt's validation with an uncancelled argument before saving, so that handler
        ' acts on the text box's current contents before WriteSetFile runs.
        TextCnt_Validating(TextCnt, New CancelEventArgs(False))
        Dim FleNum As Short
        Dim Path As String

        FleNum = InStrRev(EMSCurPath, "\")
        Path = Mid(EMSCurPath, 1, FleNum)
        With CDlSave
            If Language = True Then
                .Title = "設定ファイルの保存"
                .Filter = "設定ファイル(*.sga) | *.sga"
            Else
                .Title = My.Resources.str102
                .Filter = My.Resources.str572 & "(*.sga) | *.sga"
            End If
            .InitialDirectory = Path
            .FileName = EMSFile
            .OverwritePrompt = True
            .CheckFileExists = False
            .CheckPathExists = False
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
        End With
        ' EMSFile and EMSCurPath are updated only after WriteSetFile returns, so the next save or
        ' load dialog starts from this file.
        WriteSetFile(CDlSave.FileName)
        EMSFile = CDlSave.FileName
        EMSCurPath = CDlSave.FileName

    End Sub

End Class
