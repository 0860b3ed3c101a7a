' Shows and edits a 128-entry list of setting file paths kept in the 1-based SettingTbl array,
' where grid row r maps to SettingTbl(r + 1). On load the grid gets a number column, a read-only
' path column and a button column, and is then filled from SettingTbl. The Ref button opens a file
' dialog and writes the chosen path to both the grid cell and SettingTbl. Clear empties the
' selected path. OK only closes the form, because every edit has already been written to
' SettingTbl.
Imports System.Math
Imports System.IO
Friend Class ListDialog
	Inherits System.Windows.Forms.Form
	
	'Input Tuning Value and Set Tuning Value
	Private InputRow As Short
	Private InputCol As Short
	
	Private Sub Set_Fontvalue()
		Dim iCharSet As Byte
		On Error Resume Next
		iCharSet = Me.Font.GdiCharSet
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		Me.Close()
	End Sub
	
	Private Sub CmdOutputClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOutputClear.Click
		With DGVSetTbl
			' Only the path column is cleared. Row 0 maps to SettingTbl(1), which is why the row
			' index is shifted by one.
			If .CurrentCell.ColumnIndex = 1 Then
				.CurrentCell.Value = ""
				SettingTbl(.CurrentCell.RowIndex + 1) = ""
			End If
		End With
	End Sub
	
	Private Sub ListDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
           '********（共通）英語対応***************
           '   メニューバーの項目更新
           '**************************************
           If Language = False Then
               '   タイトルバーの更新
               Me.Text = "List Settings"
               Me.Frame13.Text = "Setting File List"
               Me.CmdOutputClear.Text = "Clear"
           End If
           '設定テーブル初期化
           Call ReadyDGVSetTbl()
           '   Fontセット（漢字使用の場合)
           If Language = True Then Call Set_Fontvalue()
	End Sub
	
	Private Sub ReadyDGVSetTbl()
           Dim _RefCmd As New DataGridViewButtonColumn ' With句使用不可の為明示的に宣言
           On Error GoTo errHandle
           ' 設定セルリセット
           Me.DGVSetTbl.Rows.Clear()
           Me.DGVSetTbl.Columns.Clear()
           Me.DGVSetTbl.RowHeadersVisible = False
           Me.DGVSetTbl.ColumnHeadersVisible = True
           Me.DGVSetTbl.AllowUserToAddRows = False
           Me.DGVSetTbl.AllowUserToDeleteRows = False
           Me.DGVSetTbl.AllowUserToOrderColumns = False
           Me.DGVSetTbl.AllowUserToResizeRows = False
           Me.DGVSetTbl.MultiSelect = False
           Me.DGVSetTbl.ColumnCount = 2
           ' The 128 rows match SettingTbl entries 1 through 128.
           Me.DGVSetTbl.RowCount = 128
           With _RefCmd
               .Name = "CmdSetRef"
               .UseColumnTextForButtonValue = True
               If Language = True Then .Text = "参照" Else .Text = "Ref"
           End With
           ' The button column goes in at index 2, after the two text columns, which is the index
           ' that CellContentClick checks.
           Me.DGVSetTbl.Columns.Insert(2, _RefCmd)
           Dim lIndex As Short
           For lIndex = 0 To 2
               Me.DGVSetTbl.Columns.Item(lIndex).SortMode = DataGridViewColumnSortMode.NotSortable
           Next
           ' With every column read-only, paths change only through the Ref button or Clear.
           Me.DGVSetTbl.Columns.Item(0).ReadOnly = True
           Me.DGVSetTbl.Columns.Item(1).ReadOnly = True
           Me.DGVSetTbl.Columns.Item(2).ReadOnly = True
           Me.DGVSetTbl.Columns.Item(0).Width = 30
           Me.DGVSetTbl.Columns.Item(1).Width = 290
           Me.DGVSetTbl.Columns.Item(2).Width = 40
           If Language = True Then
               Me.DGVSetTbl.Columns.Item(0).HeaderText = "№"
               Me.DGVSetTbl.Columns.Item(1).HeaderText = "設定ファイル名"
               Me.DGVSetTbl.Columns.Item(2).HeaderText = ""
           Else
               Me.DGVSetTbl.Columns.Item(0).HeaderText = "No."
               Me.DGVSetTbl.Columns.Item(1).HeaderText = "Setting File Name"
               Me.DGVSetTbl.Columns.Item(2).HeaderText = ""
           End If
           For lIndex = 0 To 127
               ' The shown numbers run from 1 to 128 and equal the SettingTbl index for each row.
               Me.DGVSetTbl.Item(0, lIndex).Value = CStr(lIndex + 1)
           Next
           Call DispDGVSettingTbl()
           ' Selecting the first row's path cell gives Clear a column-1 current cell from the
           ' start.
           Me.DGVSetTbl.CurrentCell = Me.DGVSetTbl.Item(1, 0)
           Me.DGVSetTbl.FirstDisplayedScrollingRowIndex = 0
           Exit Sub
errHandle:
           ' Any failure during setup shows the error number and description, and the grid may be
           ' left partly built.
           Call MsgBox("[ReadyDGVSetTbl]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
       End Sub
	
	Private Sub DispDGVSettingTbl()
		Dim lIndex As Short
		
		'設定テーブル初期化
		For lIndex = 1 To 128
			' Grid row lIndex - 1 receives SettingTbl(lIndex).
			Me.DGVSetTbl.Item(1, lIndex - 1).Value = SettingTbl(lIndex)
		Next 
	End Sub
	
	Private Sub DispDlgGridSetTbl(ByRef RefIndex As Short)
           Dim PathPtr As Short
		Dim strPath As String
		Dim strFileName As String
		Dim Idx As Short
		Idx = RefIndex + 1
		
		' An empty entry opens the browser in the folder of SettingFileName with no file name.
		' Otherwise the stored path is split at its last backslash. For example, "C:\a\b.sga"
		' gives PathPtr 5, strPath "C:\a\" and strFileName "b.sga". With no backslash, PathPtr is
		' 0, strPath is empty and the whole entry becomes the file name.
		If SettingTbl(Idx) = "" Then
			PathPtr = InStrRev(SettingFileName, "\")
			strPath = Mid(SettingFileName, 1, PathPtr)
			strFileName = ""
		Else
			PathPtr = InStrRev(SettingTbl(Idx), "\")
			strPath = Mid(SettingTbl(Idx), 1, PathPtr)
			strFileName = Mid(SettingTbl(Idx), PathPtr + 1, Len(SettingTbl(Idx)) - PathPtr)
		End If
		
		With CDlOpen
               '   ダイアログボックスのキャプション設定
               If Language = True Then
                   .Title = "設定ファイル名指定"
                   .Filter = "設定ファイル(*.sga)|*.sga"
               Else
                   .Title = "Setting File Name"
                   .Filter = "Setting File(*.sga)|*.sga"
               End If
               .InitialDirectory = strPath
               .FileName = strFileName
               ' The user can only choose an existing .sga file in an existing folder.
               .CheckFileExists = True
               .CheckPathExists = True

               ' A confirmed choice updates the grid and the table together. Cancel leaves the
               ' entry unchanged.
               If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                   DGVSetTbl.Item(1, RefIndex).Value = .FileName
                   SettingTbl(Idx) = .FileName
               Else
                   Exit Sub
               End If
           End With
	End Sub
	
	Private Sub DGVSetTbl_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVSetTbl.CellContentClick
		' Clicks outside the button column are ignored, so only the Ref button opens the file
		' dialog.
		If e.ColumnIndex <> 2 Then Exit Sub
		Call DispDlgGridSetTbl(CShort(e.RowIndex))
	End Sub
End Class
