'======================================================================================
'   クラス：メインフォームクラス
'
'   機能：メインフォームの処理を行う
'   補足：なし
'   履歴：2007.05.01 SerBuf323変更対応
'========================================================================================
Option Strict Off
Option Explicit On
Imports LANG
Imports NationalInstruments.NI4882

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	'----------------------------------------------------------------------------------------
	'機能：指示シートタブ１の表示内容を設定
	'返送：なし
	'引数：なし
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
	Private Sub DispDeviceTab()
		
		' Loop counter over the one-based device slots 1 to MAX_DEVICE.
		Dim ix As Short
        Dim DevList As DevListClass

        ' Every read below goes through DevList, which is released at the end. Each row is written
        ' into the ListX field, not into a local variable.
        DevList = DeviceList
		
		'リストをクリア
		ListView1.Items.Clear()
		
		'各機器の設定をリストに登録
		For ix = 1 To MAX_DEVICE
            With DevList
                If .Dev_Exist(ix) = True Then
                    ' A ListViewItem built from text alone holds just one subitem, which is the
                    ' item text at index 0. So on a fresh row each Count check below fails, and
                    ' the Insert branch adds columns 1 to 4 in order.
                    ListX = ListView1.Items.Add(.Dev_Name(ix), 0)
                    If ListX.SubItems.Count > 1 Then
                        ' Column 1 shows the alias. The Count test keeps the code working for an
                        ' item that already has this column, by overwriting it instead of
                        ' inserting a second one.
                        ListX.SubItems(1).Text = .Dev_Alias(ix)
                    Else
                        ListX.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, .Dev_Alias(ix)))
                    End If
                    ' A negative device number means the connection is not known. Columns 2 and 3
                    ' then both show "Unknown", and the interface type is not looked at.
                    If .Dev_No(ix) < 0 Then
                        If ListX.SubItems.Count > 2 Then
                            ListX.SubItems(2).Text = "Unknown"
                        Else
                            ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                        End If
                        If ListX.SubItems.Count > 3 Then
                            ListX.SubItems(3).Text = "Unknown"
                        Else
                            ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                        End If
                    Else
                        ' The interface type sets the column 2 label and the prefix for the number
                        ' in column 3. For example, a GPIB device with number 5 shows "GPIB" and
                        ' "Address5", and an RS232C device with number 3 shows "RS232C" and
                        ' "COM3".
                        Select Case .Dev_IF(ix)
                            Case PORT_RS232
                                If ListX.SubItems.Count > 2 Then
                                    ListX.SubItems(2).Text = "RS232C"
                                Else
                                    ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "RS232C"))
                                End If
                                If ListX.SubItems.Count > 3 Then
                                    ListX.SubItems(3).Text = "COM" & .Dev_No(ix)
                                Else
                                    ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "COM" & .Dev_No(ix)))
                                End If

                            Case PORT_GPIB
                                If ListX.SubItems.Count > 2 Then
                                    ListX.SubItems(2).Text = "GPIB"
                                Else
                                    ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "GPIB"))
                                End If
                                If ListX.SubItems.Count > 3 Then
                                    ListX.SubItems(3).Text = "Address" & .Dev_No(ix)
                                Else
                                    ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Address" & .Dev_No(ix)))
                                End If

                            Case PORT_USB
                                If ListX.SubItems.Count > 2 Then
                                    ListX.SubItems(2).Text = "USB"
                                Else
                                    ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "USB"))
                                End If
                                If ListX.SubItems.Count > 3 Then
                                    ListX.SubItems(3).Text = "ID" & .Dev_No(ix)
                                Else
                                    ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "ID" & .Dev_No(ix)))
                                End If

                            Case PORT_LAN
                                If ListX.SubItems.Count > 2 Then
                                    ListX.SubItems(2).Text = "LAN"
                                Else
                                    ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "LAN"))
                                End If
                                If ListX.SubItems.Count > 3 Then
                                    ListX.SubItems(3).Text = "LAN" & .Dev_No(ix)
                                Else
                                    ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "LAN" & .Dev_No(ix)))
                                End If

                            ' Any interface value other than the four known ports is shown the
                            ' same way as a negative device number.
                            Case Else
                                If ListX.SubItems.Count > 2 Then
                                    ListX.SubItems(2).Text = "Unknown"
                                Else
                                    ListX.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                                End If
                                If ListX.SubItems.Count > 3 Then
                                    ListX.SubItems(3).Text = "Unknown"
                                Else
                                    ListX.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Unknown"))
                                End If
                        End Select
                    End If
                    ' Column 4 is set to "Disable" for every listed device, whatever its
                    ' interface.
                    If ListX.SubItems.Count > 4 Then
                        ListX.SubItems(4).Text = "Disable"
                    Else
                        ListX.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Disable"))
                    End If

                End If
            End With
		Next ix
        ' Only this local reference is cleared. DeviceList itself is left as it was.
        DevList = Nothing
	End Sub
	'----------------------------------------------------------------------------------------
	'機能：指示シートタブ２の表示内容を設定
	'返送：なし
	'引数：なし
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
	Private Sub DispExcelTab()
		
		'指示ブックのパスをコンボボックスに設定
		TxtInstBook.Text = InstBook
		'指示シートの情報を設定
		DispInstSheet()
		
	End Sub
	'----------------------------------------------------------------------------------------
	'機能：範囲指示の情報を表示する
	'返送：なし
	'引数：なし
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
	Private Sub DispInstSheet()
		
		' Grid row index, zero-based, so sheet slot ix maps directly to DGVSheet row ix.
		Dim ix As Short
		
		'ワークシート数分ループ
		For ix = 0 To MAX_INSTSHEET - 1
			'シート名称があるとき
			If InstSheet(ix).Name <> "" Then
				'シート名を表示
				DGVSheet.Item(1, ix).Value = InstSheet(ix).Name
				'指示シート情報をもとにデータ形式名を取得
				Select Case InstSheet(ix).Format_Renamed
					' Select Case takes the first Case that matches, so FORMAT_CELL is tested
					' before 1, 2 and 3. Any other format value leaves column 2 as it was. Rows
					' whose sheet name is empty are skipped entirely, so their old cells stay.
					Case 0
						DGVSheet.Item(2, ix).Value = FORMAT_ALL
						' The Japanese label is written first. When Language is False it is
						' overwritten with the English label, and every format case follows this
						' same pattern.
						If Language = False Then
							DGVSheet.Item(2, ix).Value = FORMAT_US_ALL
						End If
					Case FORMAT_CELL
						DGVSheet.Item(2, ix).Value = FORMAT_FORM
						If Language = False Then
							DGVSheet.Item(2, ix).Value = FORMAT_US_FORM
						End If
					Case 1
						DGVSheet.Item(2, ix).Value = FORMAT_COL
						If Language = False Then
							DGVSheet.Item(2, ix).Value = FORMAT_US_COL
						End If
					Case 2
						DGVSheet.Item(2, ix).Value = FORMAT_ROW
						If Language = False Then
							DGVSheet.Item(2, ix).Value = FORMAT_US_ROW
						End If
					Case 3
						DGVSheet.Item(2, ix).Value = FORMAT_RANGE
						If Language = False Then
							DGVSheet.Item(2, ix).Value = FORMAT_US_RANGE
						End If
				End Select
			End If
		Next ix
		
	End Sub
	'----------------------------------------------------------------------------------------
	'機能：終了ボタン処理(ボタン4、名称変更時)
	'返送：なし
	'引数：eventSender As System.Object
	'   　eventArgs As System.EventArgs
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
	Private Sub CommandEnd4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandEnd4.Click
		'日本語の時
		If Language = True Then
			'プロジェクト名取得
			If (MsgBox("終了しますか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel) Then
				' Cancel leaves the form open. Only OK reaches Me.Close below.
				Exit Sub
			End If
			'英語の時
		Else
			'プロジェクト名取得
			If (MsgBox(My.Resources.str1003, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title) = MsgBoxResult.Cancel) Then
				Exit Sub
			End If
		End If
		
		' The form closes only after the user confirms in the dialog shown in the current
		' language.
		Me.Close()
		
	End Sub
	'----------------------------------------------------------------------------------------
	'機能：指示ブック再表示・選択処理(ボタン4、名称変更時)
	'返送：なし
	'引数：eventSender As System.Object
	'   　eventArgs As System.EventArgs
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
	Private Sub CmdRefInstBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRefInstBook.Click
		
		' Position of the last backslash in the path. InStrRev returns 0 when there is none, which
		' makes the directory empty and the whole text the file name.
		Dim stPos As Short
		Dim stDir As String
		Dim stFile As String
		
		'ブック名が設定されていないとき、アクティブパスを表示
		If TxtInstBook.Text = "" Then
			' With no book entered, the dialog starts in the folder of CurBookPath and with no
			' file name filled in.
			stPos = InStrRev(CurBookPath, "\")
			stDir = Mid(CurBookPath, 1, stPos)
			stFile = ""
		Else
			'ブック名からフォルダとファイルを取得
			stPos = InStrRev(TxtInstBook.Text, "\")
			stDir = Mid(TxtInstBook.Text, 1, stPos)
			' For example, "C:\data\book.xlsx" gives stPos 8, so stDir is "C:\data\". stFile is 9
			' characters taken from position 9, which is "book.xlsx".
			stFile = Mid(TxtInstBook.Text, stPos + 1, Len(TxtInstBook.Text) - stPos)
		End If
		With CDlOpen
			If Language = True Then
				.Title = "Excelブックを開く"
				.Filter = "Excelブック(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
			Else
                .Title = "Specify a Excel workbook"
                .Filter = "Excel file(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
			End If
			.InitialDirectory = stDir
			.FileName = stFile
            ' The dialog itself refuses names of files or folders that do not exist, so FileName
            ' is an existing path once OK is returned.
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' InstBook, the text box and CurBookPath are all set to the same chosen path, and
                ' the next browse starts from this folder.
                InstBook = .FileName
                TxtInstBook.Text = .FileName
                CurBookPath = .FileName
            Else
                ' Cancelling leaves the previous book in place and skips SetOutputDefault.
                Exit Sub
            End If
		End With
		
		'出力ブックをコンボボックスに設定
		Call SetOutputDefault()
		
	End Sub
	'----------------------------------------------------------------------------------------
	'機能：シート名取得処理(ボタン4、名称変更時)
	'返送：なし
	'引数：eventSender As System.Object
	'   　eventArgs As System.EventArgs
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
	Private Sub CmdGetSheet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGetSheet.Click

        ' Reloads the sheet names from the workbook and hides the range and cell frames, until a
        ' sheet row is selected again.
        Call DispAllSheetName()
        FramRange.Visible = False : FramCell.Visible = False

        ' OldInstSheetNo is set to -1 before CurrentCell moves to row 0, because that move can
        ' raise the grid's cell events. CurInstSheetNo is then set to 0 to match the selected row.
        OldInstSheetNo = -1
        DGVSheet.CurrentCell = DGVSheet.Item(1, 0)
        CurInstSheetNo = 0

	End Sub
	'----------------------------------------------------------------------------------------
	'機能：ブック内の全てのシート名取得処理
	'返送：なし
	'引数：なし 
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
    Private Sub DispAllSheetName()

        ' Position of the last backslash in InstBook. It is reused below to cut the file name out
        ' of the full path.
        Dim ibook As Short
        Dim alreadyopenflg As Boolean
        Dim i As Short
        Dim stBook As String

        ' Any runtime error from here on jumps to ErrorHandler, which shows the error number and
        ' description with the method name.
        On Error GoTo ErrorHandler

        '指示ブック名が設定されていない場合、処理を終了
        If InstBook = "" Then
            Exit Sub
        End If
        '指示ブック名が存在しない場合
        '指示ブック名をチェック
        ibook = InStrRev(InstBook, "\")
        ' A bare name with no folder is used as it stands, and the Dir existence check is skipped
        ' for it.
        If ibook = 0 Then
            stBook = InstBook
        Else '指示ブック名から絶対パスを除去
            If Dir(InstBook) = "" Then
                If Language = True Then
                    MsgBox("この指示ブックは存在しません", MsgBoxStyle.Exclamation)
                Else
                    MsgBox("This instruction workbook does not exist.", MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            Else
                ' Keeps only the file name, because the open workbooks are matched below by Name,
                ' which does not include the folder.
                stBook = Mid(InstBook, ibook + 1, Len(InstBook) - ibook)
            End If
        End If

        'Excelが起動していない場合
        If Exl_ObjectCheck() = False Then

            ' Leaves quietly when Exl_ObjectCheck returns False. xlApp is used from here on.
            Exit Sub
        End If

        'エラートラップ用きれいに修正
        On Error GoTo ErrorHandler

        alreadyopenflg = False

        ' The name comparison ignores case through UCase. If the book is already open in Excel, it
        ' is read where it is and not opened a second time.
        For i = 1 To xlApp.workbooks.Count
            If UCase(xlApp.workbooks(i).Name) = UCase(stBook) Then
                alreadyopenflg = True
                Exit For
            End If
        Next i
        If alreadyopenflg = False Then
            ' Opening a workbook makes it the active one, so its Name is read from ActiveWorkbook
            ' and used for all later lookups.
            xlApp.workbooks.Open(filename:=InstBook)
            stBook = xlApp.ActiveWorkbook.Name
        End If

        For i = 1 To xlApp.workbooks(stBook).Worksheets.Count
            ' Only the first MAX_INSTSHEET worksheets are taken. Only Name is written here, so a
            ' slot that is filled keeps its earlier Format_Renamed.
            If i > MAX_INSTSHEET Then Exit For
            With InstSheet(i - 1)
                .Name = xlApp.workbooks(stBook).Worksheets(i).Name
            End With
        Next i

        ' This loop starts from where the previous loop left i, and clears the grid rows and
        ' InstSheet slots that no worksheet filled. For example, with 3 worksheets i is 4 here, so
        ' slots 3 onward are cleared and their format is set to 0. If the loop above exited early,
        ' i is already MAX_INSTSHEET + 1 and nothing is cleared.
        For i = i To MAX_INSTSHEET
            DGVSheet.Item(1, i - 1).Value = ""
            DGVSheet.Item(2, i - 1).Value = ""
            InstSheet(i - 1).Name = ""
            InstSheet(i - 1).Format_Renamed = 0
        Next i

        If alreadyopenflg = False Then
            ' Only a workbook that this method opened is closed. A book the user already had open
            ' stays open.
            xlApp.workbooks(stBook).Close()
        End If


        ' Redraws the names and formats in DGVSheet from the updated InstSheet, then drops this
        ' form's reference to the Excel application.
        Call DispInstSheet()
        xlApp = Nothing

        'エラー時の処理
        Exit Sub
' Reached only through On Error. It reports the error and ends without showing the sheets.
ErrorHandler:
        'エラー番号表示
        MsgBox("[DispAllSheetName]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Exit Sub


    End Sub
    '----------------------------------------------------------------------------------------
    '機能：範囲表示の準備
    '戻値：なし
    '引数：なし
    '備考：なし
    '履歴：2007.05.01 SerBuf323対応
    '----------------------------------------------------------------------------------------
    Private Sub ReadyRangeDisp()

        'シート名が設定されていないとき
        If InstSheet(CurInstSheetNo).Name = "" Then
            '全般形式表示
            FramSheetAll.Visible = True
            ' With no sheet name, the general-format frame stays visible but every control in it,
            ' including the output-book controls, is disabled. The range and cell frames are
            ' hidden.
            FramSheetAll.Enabled = False
            LblFramSheetAll.Enabled = False
            Label1_Term.Enabled = False
            Label19_Term.Enabled = False
            CmbDevice.Enabled = False
            CmbIOType.Enabled = False
            'out
            FramSheetAllOut.Enabled = False
            LblSheetAllBook.Enabled = False
            LblSheetAllSheet.Enabled = False
            TxtOutBook.Enabled = False
            TxtOutSheet.Enabled = False
            CmdRefOutBook.Enabled = False

            FramRange.Visible = False
            FramCell.Visible = False
            Exit Sub
        End If


        ' The stored format of the current sheet picks which one of the three frames is shown. The
        ' general frame and the cell frame are moved onto the position of FramRange, so all three
        ' occupy the same place.
        Select Case InstSheet(CurInstSheetNo).Format_Renamed
            Case 0 '全般形式
                '全般形式表示
                FramRange.Visible = False
                FramCell.Visible = False
                FramSheetAll.Visible = True
                FramSheetAll.Enabled = True
                FramSheetAll.Top = FramRange.Top
                FramSheetAll.Left = FramRange.Left
                LblFramSheetAll.Enabled = True
                Label1_Term.Enabled = True
                Label19_Term.Enabled = True
                CmbDevice.Enabled = True
                CmbIOType.Enabled = True

                '出力ブック選択
                FramSheetAllOut.Enabled = True
                LblSheetAllBook.Enabled = True
                LblSheetAllSheet.Enabled = True
                TxtOutBook.Enabled = True
                TxtOutSheet.Enabled = True
                CmdRefOutBook.Enabled = True
            ' For the cell format, only the cell frame is shown. The general-frame controls keep
            ' whatever enabled state they already had.
            Case FORMAT_CELL
                FramSheetAll.Visible = False
                FramRange.Visible = False
                FramCell.Visible = True
                FramCell.Enabled = True
                FramCell.Top = FramRange.Top
                FramCell.Left = FramRange.Left

            ' Formats 1, 2 and 3 share the range frame, and only that frame is shown.
            Case 1, 2, 3
                '表範囲形式,列縦形式,行横形式,ブック単位形式
                '表，行，列，ブック表示
                FramSheetAll.Visible = False
                FramCell.Visible = False
                FramRange.Visible = True
                FramRange.Enabled = True
            ' An unknown format is shown the same way as a sheet with no name: the general frame
            ' visible but disabled.
            Case Else
                '全般形式表示
                FramSheetAll.Visible = True
                FramSheetAll.Enabled = False
                LblFramSheetAll.Enabled = False
                Label1_Term.Enabled = False
                Label19_Term.Enabled = False
                CmbDevice.Enabled = False
                CmbIOType.Enabled = False

                FramSheetAllOut.Enabled = False
                LblSheetAllBook.Enabled = False
                LblSheetAllSheet.Enabled = False
                TxtOutBook.Enabled = False
                TxtOutSheet.Enabled = False
                CmdRefOutBook.Enabled = False

                FramRange.Visible = False
                FramCell.Visible = False

        End Select
    End Sub
	'----------------------------------------------------------------------------------------
	'機能：指示方法設定ダイヤログ表示処理
	'返送：なし
	'引数：ByRef ix As Short
	'　　　インデックス
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
    Private Sub DispAllTypeValue(ByRef ix As Short)


        ' The label shows a sheet number starting from 1, while ix is the zero-based slot. When
        ' Language is False the English text replaces the Japanese one.
        LblFramSheetAll.Text = "シート№：" & (ix + 1)
        If Language = False Then
            LblFramSheetAll.Text = "Sheet No.:" & (ix + 1)
        End If

        'デバイス名称を設定
        If InstSheet(ix).DeviceNo > CmbDevice.Items.Count Then
            ' A device number beyond the combo's items is reset to 0 in InstSheet itself. Since ix
            ' is ByRef and the change is made to the stored sheet data, the reset lasts beyond
            ' this display.
            InstSheet(ix).DeviceNo = 0
        End If
        ' Device numbers start at 1 while combo indexes start at 0. So a stored 0 gives
        ' SelectedIndex -1, which leaves the combo with no selection.
        CmbDevice.SelectedIndex = InstSheet(ix).DeviceNo - 1

        ' The stored IOType is used directly as the combo index. This matches only if the items
        ' are listed in IOType order.
        CmbIOType.SelectedIndex = InstSheet(ix).IOType

        '出力ブックとシートを設定
        TxtOutBook.Text = InstSheet(ix).ResultBook
        TxtOutSheet.Text = InstSheet(ix).ResultSheet

    End Sub

	'----------------------------------------------------------------------------------------
	'機能：指示方法設定ダイヤログ表示処理
	'返送：なし
	'引数：ByRef ix As Short
	'　　　インデックス
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
    Private Sub DispSelectTbl(ByRef ix As Short)

		' Table row index, zero-based from 0 to MAX_INSTTABLE - 1, used both for SelectTbl and for
		' the DGVGrid row.
		Dim iy As Short
		
		'指示表の各設定をグリッドに表示
        Call ReadyDGVGrid()

        ' The sheet number is shown starting from 1. The English text replaces the Japanese one
        ' when Language is False.
        LblFramRange.Text = "シート№：" & ix + 1
        If Language = False Then
            LblFramRange.Text = "Sheet No.:" & ix + 1
        End If

        For iy = 0 To MAX_INSTTABLE - 1

            ' A table row with an empty Range is skipped, so whatever ReadyDGVGrid left in that
            ' grid row stays there.
            If InstSheet(ix).SelectTbl(iy).Range <> "" Then

                DGVGrid.Item(1, iy).Value = InstSheet(ix).SelectTbl(iy).Range
                ' The stored color is an OLE color value. FromOle converts it for the background
                ' of column 2.
                DGVGrid.Item(2, iy).Style.BackColor = System.Drawing.ColorTranslator.FromOle(InstSheet(ix).SelectTbl(iy).Color)

                ' A device number beyond the grid column's combo items is reset to 0 in the stored
                ' table. GetDeviceName then turns 0 into an empty name.
                If InstSheet(ix).SelectTbl(iy).DeviceNo > DGVGrid_CL4.Items.Count Then
                    InstSheet(ix).SelectTbl(iy).DeviceNo = 0
                End If
                DGVGrid.Item(3, iy).Value = GetDeviceName(InstSheet(ix).SelectTbl(iy).DeviceNo)

                If Language = True Then
                    ' Column 5 shows the direction in the current language. An IOType that matches
                    ' none of PHS_TX, PHS_RX or PHS_BOTH leaves the cell as it was.
                    Select Case InstSheet(ix).SelectTbl(iy).IOType
                        Case PHS_TX
                            DGVGrid.Item(5, iy).Value = "送信"
                        Case PHS_RX
                            DGVGrid.Item(5, iy).Value = "受信"
                        Case PHS_BOTH
                            DGVGrid.Item(5, iy).Value = "送受信"
                    End Select
                Else
                    Select Case InstSheet(ix).SelectTbl(iy).IOType
                        Case PHS_TX
                            DGVGrid.Item(5, iy).Value = "Send"
                        Case PHS_RX
                            DGVGrid.Item(5, iy).Value = "Receive"
                        Case PHS_BOTH
                            DGVGrid.Item(5, iy).Value = "Send&Receive"
                    End Select
                End If
            End If
		Next iy
	End Sub
	'----------------------------------------------------------------------------------------
	'機能：シートクリアボタン処理(ボタン4、名称変更時)
	'返送：なし
	'引数：eventSender As System.Object
	'   　eventArgs As System.EventArgs
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'       ：2011.01.06 GUIプラットフォーム更改対応
	'----------------------------------------------------------------------------------------
	Private Sub CmdGridSheetClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGridSheetClear.Click

        ' Column 0 is not cleared, because the inner loop starts at 1. Only the name and format
        ' columns of every row are blanked.
        Dim iy, ix As Short

        For iy = 0 To DGVSheet.RowCount - 1
            For ix = 1 To DGVSheet.ColumnCount - 1
                DGVSheet.Item(ix, iy).Value = ""
            Next ix
        Next iy
        ' InitInstSheet resets the sheet data. The display for sheet 0 is then rebuilt from that
        ' reset data.
        Call InitInstSheet()
        CurInstSheetNo = 0
        '表示設定
        Call ReadyRangeDisp()

        Select Case InstSheet(CurInstSheetNo).Format_Renamed
            Case 0 '全般形式
                '全般形式表示
                Call DispAllTypeValue(CurInstSheetNo)
        
            ' For the cell format nothing is loaded into the controls here.
            Case FORMAT_CELL
                '任意セル数指定時

            Case 1, 2, 3
                Call DispSelectTbl(CurInstSheetNo)

        End Select

        ' Whatever format was found, the general frame is left showing and the other two frames
        ' are hidden.
        FramSheetAll.Visible = True
        FramRange.Visible = False
        FramCell.Visible = False

        ' Both sheet indexes are set to -1 before CurrentCell moves to row 0, so the cell events
        ' raised by that move start with no sheet marked as current or previous.
        CurInstSheetNo = -1
        OldInstSheetNo = -1
        DGVSheet.CurrentCell = DGVSheet.Item(1, 0)
	End Sub
	'----------------------------------------------------------------------------------------
	'機能：デバイス名称取得処理
	'返送：String
	' 	  デバイス名称
	'引数：ByRef No As Short
	'　　　デバイスNo
	'備考：なし
	'更新履歴：2007.05.01 SerBuf323変更対応
	'----------------------------------------------------------------------------------------
    Private Function GetDeviceName(ByRef No As Short) As String

        ' Device number 0 means no device is assigned. It returns an empty name without looking in
        ' DeviceList.
        If No = 0 Then
            GetDeviceName = ""
            Exit Function
        End If

        ' A number whose device slot is not marked as existing also returns an empty name.
        If DeviceList.Dev_Exist(No) = False Then
            GetDeviceName = ""
        Else
            GetDeviceName = DeviceList.Dev_Name(No)

        End If

    End Function
    '----------------------------------------------------------------------------------------
    '機能：指示表に設定されているデバイスで設定可能なデバイスのデバイス表示を設定
    '戻値：なし
    '引数：なし
    '備考：なし
    '履歴：2010.12.02 GUIプラットフォーム更新
    '----------------------------------------------------------------------------------------
    Private Sub ReadyCmbDevice()

        ' One-based device slot, from 1 to MAX_DEVICE.
        Dim i As Short

        '使用可能なデバイスを設定
        CmbDevice.Items.Clear()
        For i = 1 To MAX_DEVICE
            If DeviceList.Dev_Exist(i) = False Then
                ' Filling stops at the first slot with no device. Combo index i - 1 therefore
                ' stays equal to device number i, which DispAllTypeValue depends on.
                Exit For
            End If
            CmbDevice.Items.Add(DeviceList.Dev_Name(i))
            ' An ECC100 device is still added to the combo. A warning is shown for each one found,
            ' each time the combo is rebuilt.
            If DeviceList.Dev_Mark(i) = STG_ECC100 Then
                If Language = True Then
                    MsgBox("ECC100はターミナル指示計測で使用できません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox("You cannot use ECC100 in terminal instruction.", MsgBoxStyle.Exclamation, My.Application.Info.Title)

                End If
            End If
        Next i

	End Sub

	''' <summary>
	''' Detaches the SelectedIndexChanged handler from the editing combo box once editing ends, and
	''' clears the field. This keeps a reused editing control from raising the handler for a later
	''' cell.
	''' </summary>
	Private Sub DGVSheet_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVSheet.CellEndEdit
		If Not DGVSheetComboBox Is Nothing Then
            
            ' RemoveHandler must name the same method that was attached, or the old subscription
            ' would stay in place.
            RemoveHandler DGVSheetComboBox.SelectedIndexChanged, AddressOf DGVSheetComboBox_SelectedIndexChanged
			DGVSheetComboBox = Nothing

		End If
	End Sub

	''' <summary>
	''' Column 2 is the format column.
	''' </summary>
	Private Sub DGVSheet_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVSheet.CellEnter
		Dim DGVSheet As DataGridView = CType(sender, DataGridView)
		' Sending F4 when column 2 is entered opens its combo box drop-down at once, so the format
		' list appears without an extra click.
		If e.ColumnIndex = 2 Then
			SendKeys.Send("{F4}")
		End If
	End Sub
End Class
