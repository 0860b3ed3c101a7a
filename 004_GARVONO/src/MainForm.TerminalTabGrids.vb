' Keeps the InstSheet array in step with the form's sheet grid (DGVSheet), its per-row range grid
' (DGVGrid) and the related detail controls, and drives the test, step and program runs.
' CurInstSheetNo, taken from the sheet grid's current row, chooses which InstSheet entry every
' other handler reads and writes. OldInstSheetNo lets the detail panel be redrawn only when that
' row changes. A sheet's Format_Renamed code (0 to 4) picks the caption shown in grid column 2 and
' which of DispAllTypeValue, DispSelectTbl or DispCellTypeValue fills the panel. Before any run,
' CheckBeforeRun validates the settings, and SetEnabledExecute locks the menus and buttons until
' the run call returns.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
	'
	'    *** メイン処理画面 ***
	'
	'    オブジェクト名:         MainForm
	'    機能:                   動作を設定したExcelブックを指定して、測定器の制御を行う。
	'    注意:                   変数 Language=True      測定日付フォーマットは「西暦表示」
	'                                 Language=False     測定日付フォーマットは「和暦表示」
	'
	'    測定項目設定シート制御 -------------------------------------------------------------
	
	Private Sub DGVSheet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVSheet.CellValidating
		Dim buf As String
		Dim i As Short
		
		' Only column 1, the sheet name, is validated here; other columns fall through unchecked.
		If e.ColumnIndex <> 1 Then Exit Sub
		
		' While ReadSetFileFlg is set, the handler does nothing, so filling the grid by code does
		' not reset or rewrite InstSheet entries.
		If ReadSetFileFlg Then Exit Sub
		
		' イベント動作時のインデックス番号を変数に設定
		i = e.RowIndex
		buf = e.FormattedValue.ToString()
		' Clearing a sheet name resets that sheet's settings and its range table, and falls back
		' to the whole-sheet panel with an empty format caption.
		If buf = "" Then
			Call InitInstSheet_Sub(i)
			Call InitSelectTbl(i)
			FramSheetAll.Visible = True
			FramRange.Visible = False
			FramCell.Visible = False
			DGVSheet.Item(2, i).Value = ""
		Else
			InstSheet(i).Name = buf
			' Format codes map to captions as 0 FORMAT_ALL, 4 FORMAT_FORM, 1 FORMAT_COL, 2
			' FORMAT_ROW, 3 FORMAT_RANGE; when Language is False, the FORMAT_US_ variant replaces
			' the first assignment.
			Select Case InstSheet(i).Format_Renamed
				Case 0
					DGVSheet.Item(2, i).Value = FORMAT_ALL
					If Language = False Then DGVSheet.Item(2, i).Value = FORMAT_US_ALL
				Case 4
					DGVSheet.Item(2, i).Value = FORMAT_FORM
					If Language = False Then DGVSheet.Item(2, i).Value = FORMAT_US_FORM
				Case 1
					DGVSheet.Item(2, i).Value = FORMAT_COL
					If Language = False Then DGVSheet.Item(2, i).Value = FORMAT_US_COL
				Case 2
					DGVSheet.Item(2, i).Value = FORMAT_ROW
					If Language = False Then DGVSheet.Item(2, i).Value = FORMAT_US_ROW
				Case 3
					DGVSheet.Item(2, i).Value = FORMAT_RANGE
					If Language = False Then DGVSheet.Item(2, i).Value = FORMAT_US_RANGE
			End Select
			' The panel is redrawn for CurInstSheetNo, not for the validated row i, so it reflects
			' whichever sheet is current when focus leaves the cell.
			Select Case InstSheet(CurInstSheetNo).Format_Renamed
				Case 0
					Call DispAllTypeValue(CurInstSheetNo)
				Case 4
					Call DispCellTypeValue()
				Case 1, 2, 3
					Call DispSelectTbl(CurInstSheetNo)
			End Select
            Call ReadyRangeDisp()
		End If
	End Sub
	
	Private Sub DGVSheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVSheet.Click
		
		' The current row becomes the working sheet index before any other handler uses it.
		CurInstSheetNo = DGVSheet.CurrentCell.RowIndex
		
		If DGVSheet.CurrentCell.ColumnIndex = 1 Then
			If InstSheet(CurInstSheetNo).Name = "" Then
				FramRange.Visible = False
				FramCell.Visible = False
			End If
		End If
		
		' On the format column, a named sheet re-enables all three detail frames; an unnamed one
		' only hides the range and cell frames.
		If DGVSheet.CurrentCell.ColumnIndex = 2 Then
			If InstSheet(CurInstSheetNo).Name = "" Then
				FramRange.Visible = False
				FramCell.Visible = False
			Else
				FramSheetAll.Enabled = True
				FramRange.Enabled = True
				FramCell.Enabled = True
			End If
		End If
		
		' GridSheetRwClChange redraws only if the row differs from OldInstSheetNo, so repeated
		' clicks on one row do not rebuild the panel.
		Call GridSheetRwClChange()
	End Sub
	
	''' <summary>
	''' Repeats the format-column frame handling of DGVSheet_Click for double clicks, without
	''' changing CurInstSheetNo.
	''' </summary>
	Private Sub DGVSheet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVSheet.DoubleClick
		If DGVSheet.CurrentCell.ColumnIndex = 2 Then
			If InstSheet(CurInstSheetNo).Name = "" Then
				FramRange.Visible = False
				FramCell.Visible = False
			Else
				FramSheetAll.Enabled = True
				FramRange.Enabled = True
				FramCell.Enabled = True
			End If
		End If
	End Sub
	
	Private Sub DGVSheet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DGVSheet.EditingControlShowing
		'編集のために表示されているコントロールが DataGridViewComboBoxEditingControl の場合
		If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
			Dim dgv As DataGridView = DirectCast(sender, DataGridView)
			'編集中のコントロールと現在のセルの列インデックスをチェック
			If dgv.CurrentCell.ColumnIndex = 2 Then
				CurInstSheetNo = dgv.CurrentCell.RowIndex
				DGVSheetComboBox = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
				'SelectedIndexChangedイベントハンドラの追加
				AddHandler DGVSheetComboBox.SelectedIndexChanged, _
					AddressOf DGVSheetComboBox_SelectedIndexChanged
			End If
		End If
	End Sub
	
	'ComboBoxのSelectedIndexChangedイベントハンドラ
	Private Sub DGVSheetComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
		Dim cb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)
		' The combo's SelectedIndex is stored directly as the format code, so the combo's item
		' order must match the codes 0 to 4 used in the Select Case blocks.
		InstSheet(CurInstSheetNo).Format_Renamed = cb.SelectedIndex
		Select Case InstSheet(CurInstSheetNo).Format_Renamed
			Case 0
				DispAllTypeValue(CurInstSheetNo)
			Case 4
				DispCellTypeValue()
			Case 1, 2, 3
				DispSelectTbl(CurInstSheetNo)
		End Select
        Call ReadyRangeDisp()
	End Sub
	
	' *** 書式設定ボタン　＜CELL設定画面を使用する場合＞
	' 　Frame2テキストボックス割付
	'
	Private Sub DispCellTypeValue()
		' Fills the cell-mode panel: each short label shows the first character of a format
		' prefix, and each example label shows the full prefix with a sample argument appended
		' ("5" for the wait format, "1" for wait-until).
		LblFramCellInfo.Text = "セル指定時に使用する書式です。" & vbCrLf & "（動作設定タブの書式設定ボタンをクリックして設定できます。）"
		If Language = False Then
			LblFramCellInfo.Text = "This form is used in CELL mode." & vbCrLf & "（It can be set up by click the Form Settings button in the Porperty tab.）"
			' The English text is laid out differently, so the three example labels are moved to a
			' left position of 75 only in that case.
			LblFormatCommEx.Left = 75
			LblFormatWaitEx.Left = 75
			LblFormatWaitUntilEx.Left = 75
		End If
		LblFormatComm.Text = VB.Left(CommFormat, 1)
		LblFormatCommEx.Text = CommFormat
		LblFormatWait.Text = VB.Left(WaitFormat, 1)
		LblFormatWaitEx.Text = WaitFormat & "5"
		LblFormatWaitUntil.Text = VB.Left(WaitUntilFormat, 1)
		LblFormatWaitUntilEx.Text = WaitUntilFormat & "1"
	End Sub
	
	Private Sub GridSheetRwClChange()
		CurInstSheetNo = DGVSheet.CurrentCell.RowIndex
		If InstSheet(CurInstSheetNo).Name = "" Then
			FramRange.Visible = False
			FramCell.Visible = False
		End If
		' Hiding the frames above runs on every call, but the costly redraw below is skipped when
		' the row has not changed.
		If CurInstSheetNo = OldInstSheetNo Then Exit Sub
		Select Case InstSheet(CurInstSheetNo).Format_Renamed
			Case 0
				Call DispAllTypeValue(CurInstSheetNo)
			Case 4
				Call DispCellTypeValue()
			Case 1, 2, 3
				Call DispSelectTbl(CurInstSheetNo)
		End Select
        Call ReadyRangeDisp()
		' Recording the row last lets the next call detect a real row change.
		OldInstSheetNo = CurInstSheetNo
	End Sub
	
	'
	'    測定項目設定コントロール -------------------------------------------------------------
	'
	Private Sub CmbDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDevice.SelectedIndexChanged
        ' DeviceList is 1-based while the combo is 0-based, so index 0 is device 1; devices whose
        ' Dev_Mark is "L" are rejected with a warning and the sheet keeps its previous DeviceNo.
        If DeviceList.Dev_Mark(CmbDevice.SelectedIndex + 1) = Asc("L") Then
            If Language Then
                MsgBox("ECC100はターミナル指示計測で使用できません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("You cannot use ECC100 in terminal instruction.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            Exit Sub
        End If

		' 選択項目番号をインデックス変数に保持
		InstSheet(CurInstSheetNo).DeviceNo = CmbDevice.SelectedIndex + 1
	End Sub

	Private Sub CmbIOType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbIOType.SelectedIndexChanged
		' 選択項目番号をインデックス変数に保持
		InstSheet(CurInstSheetNo).IOType = CmbIOType.SelectedIndex
		' Only I/O type 0 hides the output frame; any other type shows it.
		If CmbIOType.SelectedIndex = 0 Then
			FramSheetAllOut.Visible = False
		Else
			FramSheetAllOut.Visible = True
		End If
	End Sub
	
	Private Sub TxtOutBook_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtOutBook.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Select Case KeyCode
			' Delete, Backspace and Insert are swallowed so the book path cannot be edited by
			' keys; the browse button is the only way to set it.
			Case Keys.Delete, Keys.Back, Keys.Insert
				KeyCode = 0
				eventArgs.SuppressKeyPress = True
		End Select
		
	End Sub
	
	Private Sub TxtOutBook_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutBook.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Every typed character is replaced by Chr(0) and marked handled, so no printable key
		' reaches the text box either.
		KeyAscii = 0
		
		' KeyAscii 値を設定
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	Private Sub TxtOutSheet_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOutSheet.Leave
		' The result sheet name is saved only when focus leaves the box, so typing alone does not
		' change InstSheet.
		InstSheet(CurInstSheetNo).ResultSheet = TxtOutSheet.Text
	End Sub
	
	Private Sub CmdRefOutBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRefOutBook.Click
		Dim LenName As Short
		Dim FilePath As String
		Dim FileName As String
		Dim bufLoc As Short
		Dim tmpData As String
		' The dialog starts in the folder of the current book path or, if one is entered, of the
		' typed path, with its file name pre-filled. Example: "C:\a\b.xlsx" gives bufLoc 5, folder
		' "C:\a\" and name "b.xlsx" (11 - 5 = 6 characters). With no backslash, bufLoc is 0, the
		' folder is empty and the whole text is the name.
		If TxtOutBook.Text = "" Then
			bufLoc = InStrRev(CurBookPath, "\")
			tmpData = Mid(CurBookPath, 1, bufLoc)
			FileName = ""
		Else
			bufLoc = InStrRev(TxtOutBook.Text, "\")
			tmpData = Mid(TxtOutBook.Text, 1, bufLoc)
			FileName = Mid(TxtOutBook.Text, bufLoc + 1, Len(TxtOutBook.Text) - bufLoc)
		End If
		With CDlOpen
			If Language Then
				.Title = "Excelブック名指定"
				.Filter = "Excelファイル(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
			Else
				.Title = "Specify a Excel workbook"
				.Filter = "Excel file(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
			End If
			.InitialDirectory = tmpData
			.FileName = FileName
			.CheckFileExists = True
			.CheckPathExists = True
			If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
				' A chosen book also becomes CurBookPath, so the next browse from an empty box
				' opens in its folder; cancelling changes nothing.
				CurBookPath = CDlOpen.FileName
				TxtOutBook.Text = CDlOpen.FileName
				InstSheet(CurInstSheetNo).ResultBook = CDlOpen.FileName
			Else
				Exit Sub
			End If
		End With
	End Sub
	
	Private Sub CmdGridClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGridClear.Click
		Dim i, j As Short

		' The stored range table for the current sheet is reset first, and then every grid cell is
		' blanked to match.
		Call InitSelectTbl(CurInstSheetNo)

		For i = 0 To DGVGrid.RowCount - 1
			For j = 0 To DGVGrid.ColumnCount - 1
				DGVGrid.Item(j, i).Value = ""
			Next j
		Next i

        ' Selecting column 1 of row 0 and scrolling to the top assumes the grid has at least one
        ' row and two columns.
        DGVGrid.Item(1, 0).Selected = True
        DGVGrid.FirstDisplayedScrollingRowIndex = 0

	End Sub
	
	'
	'^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
	'    測定項目一覧コントロール
	'
	Private Sub DGVGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVGrid.CellContentClick
		Dim myForm As New ResultSetDialog
		Dim SelNo As Integer
		
		' Column 4 opens the result-destination dialog for that range row; any other clicked
		' content is ignored.
		If e.ColumnIndex <> 4 Then Exit Sub
		
		SelNo = e.RowIndex
		
		myForm.SheetNo = CurInstSheetNo
		myForm.SelNo = SelNo
		myForm.ResultBook = InstSheet(CurInstSheetNo).SelectTbl(SelNo).ResultBook
		myForm.ResultSheet = InstSheet(CurInstSheetNo).SelectTbl(SelNo).ResultSheet
		myForm.ShowDialog()
		' The book and sheet are copied back from the dialog whatever button closed it, so they
		' hold whatever values the dialog returns.
		InstSheet(CurInstSheetNo).SelectTbl(SelNo).ResultBook = myForm.ResultBook
		InstSheet(CurInstSheetNo).SelectTbl(SelNo).ResultSheet = myForm.ResultSheet
		myForm.Dispose()
	End Sub
	
	Private Sub DGVGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVGrid.CellEnter
		Dim dgv As DataGridView = DirectCast(sender, DataGridView)
		' Sending F4 on entering the device (3) or I/O type (5) column drops the combo list open
		' without a further click.
		If e.ColumnIndex = 3 Or e.ColumnIndex = 5 Then
			SendKeys.Send("{F4}")
		End If
	End Sub
	
	Private Sub DGVGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVGrid.CellValidating
		Dim buf As String
		Dim RowNo As Integer
		Dim i As Integer
		
		RowNo = e.RowIndex
		buf = e.FormattedValue.ToString()
		
		If e.ColumnIndex = 3 Then
			If buf <> "" Then
				' Looks the name up in the 32 device slots; when nothing matches, the loop leaves
				' i at 33, so the row's device becomes 0 (none).
				For i = 1 To 32
					If buf = DeviceList.Dev_Name(i) Then Exit For
				Next 
				If i > 32 Then
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).DeviceNo = 0
				Else
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).DeviceNo = CShort(i)
				End If
			End If
		ElseIf e.ColumnIndex = 5 Then 
			If buf <> "" Then
				' The displayed I/O text is mapped back to codes 0 send, 1 receive, 2 send and
				' receive, matching the Language setting; text that matches none leaves IOType
				' unchanged.
				If Language Then
					Select Case buf
						Case "送信"
							InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType = CShort(0)
						Case "受信"
							InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType = CShort(1)
						Case "送受信"
							InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType = CShort(2)
					End Select 
				Else
					Select Case buf
						Case "Send"
							InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType = CShort(0)
						Case "Receive"
							InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType = CShort(1)
						Case "Send&Receive"
							InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType = CShort(2)
					End Select 
				End If
			End If
		ElseIf e.ColumnIndex = 1 Then 
			' An invalid range cancels validation so focus stays in the cell; a valid one is
			' stored and shown in upper case.
			If CheckTxtGrid(buf) = False Then
				e.Cancel = True
			Else
				Me.DGVGrid.Item(e.ColumnIndex, e.RowIndex).Value = UCase(buf)
				InstSheet(CurInstSheetNo).SelectTbl(RowNo).Range = UCase(buf)
				' Clearing a range resets the row to its defaults: white colour, no device, I/O
				' type 2, the book from InstBook and a sheet named "Result", and blanks columns 1
				' to 6.
				If buf = "" Then
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).Color = System.Drawing.ColorTranslator.ToOle(Color.White)
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).DeviceNo = 0
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType = 2
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).Range = ""
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).ResultBook = InstBook
					InstSheet(CurInstSheetNo).SelectTbl(RowNo).ResultSheet = "Result"
					For i = 1 To 6
						Me.DGVGrid.Item(i, RowNo).Value = ""
					Next 
					Me.DGVGrid.Item(2, RowNo).Style.BackColor = Color.White
				Else
					' デバイス名
					If InstSheet(CurInstSheetNo).SelectTbl(RowNo).DeviceNo = 0 Then
						Me.DGVGrid.Item(3, RowNo).Value = ""
					Else
						Me.DGVGrid.Item(3, RowNo).Value = DeviceList.Dev_Name(InstSheet(CurInstSheetNo).SelectTbl(RowNo).DeviceNo)
					End If
					' 入出力タイプ
					Select Case InstSheet(CurInstSheetNo).SelectTbl(RowNo).IOType
						Case 0
							Me.DGVGrid.Item(5, RowNo).Value = "送信"
							If Language = False Then Me.DGVGrid.Item(5, RowNo).Value = "Send"
						Case 1
							Me.DGVGrid.Item(5, RowNo).Value = "受信"
							If Language = False Then Me.DGVGrid.Item(5, RowNo).Value = "Receive"
						Case 2
							Me.DGVGrid.Item(5, RowNo).Value = "送受信"
							If Language = False Then Me.DGVGrid.Item(5, RowNo).Value = "Send&Receive"
					End Select
				End If
			End If
		End If
	End Sub
	
	Private Sub DGVGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVGrid.DoubleClick
		' Column 2 is the colour cell; the picker opens with its current back colour and, on OK,
		' stores the choice as an OLE colour value.
		If DGVGrid.CurrentCell.ColumnIndex <> 2 Then Exit Sub
		
        CDlColor.Color = DGVGrid.CurrentCell.Style.BackColor
		If CDlColor.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            DGVGrid.CurrentCell.Style.BackColor = CDlColor.Color
			InstSheet(CurInstSheetNo).SelectTbl(DGVGrid.CurrentCell.RowIndex).Color = System.Drawing.ColorTranslator.ToOle(CDlColor.Color)
		Else
			Exit Sub
		End If
	End Sub
	
	Private Function CheckTxtGrid(ByVal Txt As String) As Boolean
		CheckTxtGrid = True
		' An empty range counts as valid, since it means the row is unused; otherwise the
		' upper-cased text is checked against the sheet's format code.
		If Txt = "" Then Exit Function
        If CheckRangeText(UCase(Txt), InstSheet(CurInstSheetNo).Format_Renamed) = False Then
            CheckTxtGrid = False
        End If
	End Function
	
	'    実行制御コントロール -------------------------------------------------------------
	'    ExecuteFlg ............. True      ： Execute 制御中
	'                            False      ： Execute 停止中
	
	Private Sub CmdRunTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRunTest.Click
		
		LabelSt.Visible = True : LabelSt.Text = "実行テスト中" : If Not Language Then LabelSt.Text = "Now Testing..."
		LabelSt.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC000)
		' Timer1 is enabled whether or not the pre-run check passes.
		Timer1.Enabled = True
		If CheckBeforeRun = False Then
			Call Exl_DispTestNG()
		Else
			ExecuteFlg = True
			Call SetEnabledExecute(ExecuteFlg) : CmdRunTestStop.Enabled = True
			' RunTestFlg is true only while Exl_TestStart runs, and the controls stay disabled for
			' the same span, apart from the stop button.
			RunTestFlg = True : Call Exl_TestStart() : RunTestFlg = False
			ExecuteFlg = False
			Call SetEnabledExecute(ExecuteFlg) : CmdRunTestStop.Enabled = False
			Me.Show()
		End If
	End Sub
	
	Private Sub CmdRunTestStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRunTestStop.Click
		' Clears both start flags and restores the controls; the form is shown again in case a run
		' hid it.
		StartFlg = False : AllStartFlg = False
		ExecuteFlg = False : Call SetEnabledExecute(ExecuteFlg)
		CmdRunTestStop.Enabled = False
		Me.Show()
	End Sub
	
	Private Function CheckDevIFID() As Boolean
		Dim i As Short
		Dim j As Short
		Dim mi As Short
		Dim flg As Boolean
		
		CheckDevIFID = True : flg = False
		' Checks all 128 sheets. Format 0 tests the sheet's own device, formats 1 to 3 test the
		' device of each used range row, and format 4 is not checked. A negative Dev_No marks the
		' interface or port error.
		For i = 0 To 127
			If InstSheet(i).Name = "" Then GoTo _
				Continue_Renamed
			Select Case InstSheet(i).Format_Renamed
				Case 0
					If DeviceList.Dev_No(InstSheet(i).DeviceNo) < 0 Then
						mi = InstSheet(i).DeviceNo : flg = True : Exit For
					End If
				Case 1, 2, 3
					For j = 0 To 255
						If InstSheet(i).SelectTbl(j).Range = "" Then Continue For
						If DeviceList.Dev_No(InstSheet(i).SelectTbl(j).DeviceNo) < 0 Then
							mi = InstSheet(i).SelectTbl(j).DeviceNo : flg = True : Exit For
						End If
					Next j
					' Exit For in the inner loop leaves only the row loop, so flg is tested again
					' to stop the sheet loop at the first error.
					If flg = True Then Exit For
			End Select
Continue_Renamed: 
		Next i
		If flg Then
			If Language Then
				MsgBox("通信インターフェイス、接続先エラー" & vbCrLf & "(機器：" & DeviceList.Dev_Name(mi) & ")", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox("Interface, Port error" & vbCrLf & "(Device:" & DeviceList.Dev_Name(mi) & ")", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			CheckDevIFID = False
		End If
	End Function
	
	'    測定開始実行
	
	Private Function CheckDeviceNo() As Boolean
		Dim i As Short
		Dim j As Short
		Dim flg As Boolean
		
		CheckDeviceNo = True : flg = False
		For i = 0 To 127
			If InstSheet(i).Name = "" Then GoTo _
				Continue_Renamed
			Select Case InstSheet(i).Format_Renamed
				Case 0
					' The device number must lie from 1 to the number of entries in ListView1;
					' this test comes first, so an out-of-range number never reaches DeviceList.
					If InstSheet(i).DeviceNo < 1 Or InstSheet(i).DeviceNo > _
						ListView1.Items.Count Then
						flg = True : Exit For
					End If
					' A device marked "L" gets its own warning and then also the general
					' device-check message below, so the user sees two messages.
					If DeviceList.Dev_Mark(InstSheet(i).DeviceNo) = Asc("L") Then
						If Language Then
							MsgBox("ECC100はターミナル指示計測で使用できません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
						Else
							MsgBox("You cannot use ECC100 in terminal instruction.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
						End If
						flg = True
						Exit For
					End If
				Case 1, 2, 3
					For j = 0 To 255
						If InstSheet(i).SelectTbl(j).Range = "" Then Continue For
						If InstSheet(i).SelectTbl(j).DeviceNo < 1 Or InstSheet(i) _
							.SelectTbl(j).DeviceNo > ListView1.Items.Count Then
							flg = True : Exit For
						End If
						If DeviceList.Dev_Mark(InstSheet(i).SelectTbl(j).DeviceNo) = Asc("L") Then
							If Language Then
								MsgBox("ECC100はターミナル指示計測で使用できません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								MsgBox("You cannot use ECC100 in terminal instruction.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							flg = True
							Exit For
						End If
					Next j
					If flg Then Exit For
			End Select
Continue_Renamed: 
		Next i
		If flg Then
			If Language Then
				MsgBox("使用する機器を確認してください。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox("Check the device used.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			CheckDeviceNo = False
		End If
	End Function
	
	Private Function CheckBeforeRun() As Boolean
		CheckBeforeRun = True
		' 結果書込みブックとシートを現在選択シート以外で値が設定されていればそれを採用する。
		SetResultInBlank()
		If (TxtOutSheet.Visible) Then
			TxtOutSheet.Text = InstSheet(CurInstSheetNo).ResultSheet
		End If
		' The checks run in order (device numbers, interfaces, ranges), and ElseIf stops at the
		' first failure, so only one check's messages appear.
		If CheckDeviceNo() = False Then
			CheckBeforeRun = False
		ElseIf CheckDevIFID() = False Then 
			CheckBeforeRun = False
		ElseIf AllSheetCheckRange() = False Then 
			CheckBeforeRun = False
		End If
	End Function
	
	''' <summary>
	''' True disables the menus, the run and add buttons and the tab control for the length of a
	''' run; False restores them all.
	''' </summary>
	Private Sub SetEnabledExecute(ByRef Flg As Boolean)
		If Flg Then
			Mnu_File.Enabled = False
			Mnu_Env.Enabled = False
			Mnu_Info.Enabled = False
			CommandEnd4.Enabled = False
			CmdRunTest.Enabled = False
			CmdProgramRun.Enabled = False
			CmdStepRun.Enabled = False
			CmdListRun.Enabled = False
			CmdAdd.Enabled = False
			SSTab1.Enabled = False
		Else
			Mnu_File.Enabled = True
			Mnu_Env.Enabled = True
			Mnu_Info.Enabled = True
			CommandEnd4.Enabled = True
			CmdRunTest.Enabled = True
			CmdProgramRun.Enabled = True
			CmdStepRun.Enabled = True
			CmdListRun.Enabled = True
			CmdAdd.Enabled = True
			SSTab1.Enabled = True
		End If
	End Sub
	
	Private Sub CmdStepRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStepRun.Click
		Dim i As Short
		Dim j As Short
		
		Call LabelStClear()
		
		If CheckBeforeRun = False Then Exit Sub
		
		' 入力・受信中断フラグを開放する。
		For i = 1 To 8
			RSobj(i).IO_Read_Stop = False
		Next i
		For i = 0 To 30
			GPobj(i).IO_Read_Stop = False
		Next i
		
		StepRun = True
		ExecuteFlg = True
		' Step mode shows the first tab and keeps the tab control enabled, unlike a program run;
		' the form is minimized until Exl_Start returns.
		SSTab1.SelectedIndex = 0
		Call SetEnabledExecute(ExecuteFlg) : SSTab1.Enabled = True
		Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
		Call Exl_Start()

		' After the run returns, the controls are unlocked and the form is restored and brought to
		' the front.
		ExecuteFlg = False : Call SetEnabledExecute(ExecuteFlg)
		Me.Show()
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Activate()
	End Sub
	
	Private Sub CmdProgramRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdProgramRun.Click
		
		Call LabelStClear()
		
		If CheckBeforeRun = False Then Exit Sub
		
		' A program run clears StepRun and keeps the whole UI, tabs included, disabled while
		' Exl_Start runs.
		StepRun = False
		ExecuteFlg = True
		Call SetEnabledExecute(ExecuteFlg)
		Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
		Call Exl_Start()
		ExecuteFlg = False : Call SetEnabledExecute(ExecuteFlg)
		Me.Show()
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Activate()
		
	End Sub
End Class
