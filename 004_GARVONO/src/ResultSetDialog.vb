' Dialog that picks an output workbook and sheet name. Values placed in ResultBook and ResultSheet
' before the form loads are copied into the text boxes. The book path can change only through the
' Browse file picker, which also updates the shared CurBookPath, because typing into that box is
' suppressed. When the form closes, the sheet text is written back to ResultSheet. The workbook is
' stored in ResultBook only when Browse succeeds.
Option Strict Off
Option Explicit On
Friend Class ResultSetDialog
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reads the font's GDI character set into a local and discards it, so calling it leaves the
	''' form unchanged.
	''' </summary>
	Private Sub Set_Fontvalue()
		On Error Resume Next
		Dim CharSet As Byte = Me.Font.GdiCharSet
	End Sub

	Private d_SheetNo As Short

	Public Property SheetNo() As Short
		Get
			SheetNo = d_SheetNo
		End Get
		Set(ByVal Value As Short)
			d_SheetNo = Value
		End Set
	End Property

	''' <summary>
	''' Exposes the value stored through the write-only SelNo, which is kept in d_SelNo.
	''' </summary>
	Public ReadOnly Property SeltNo() As Short
		Get

			SeltNo = d_SelNo

		End Get
	End Property

	Private d_SelNo As Short

	Public WriteOnly Property SelNo() As Short
		Set(ByVal Value As Short)
			d_SelNo = Value
		End Set
	End Property

	Private d_ResultBook As String

	Public Property ResultBook() As String
		Get
			ResultBook = d_ResultBook
		End Get
		Set(ByVal Value As String)
			d_ResultBook = Value
		End Set
	End Property

	Private d_ResultSheet As String

	Public Property ResultSheet() As String
		Get
			ResultSheet = d_ResultSheet
		End Get
		Set(ByVal Value As String)
			d_ResultSheet = Value
		End Set
	End Property

	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click

		' An empty sheet name becomes "Result" before Close, so the FormClosing handler stores
		' "Result" into ResultSheet.
		If TxtOutSheet.Text = "" Then
			TxtOutSheet.Text = "Result"
		End If

		Me.Close()

	End Sub

	Private Sub ResultSetDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' When Language is False, the designer captions are overwritten with English text.
		If Language = False Then
			Me.Text = "Output Settings"
			Me.CmdRefOutBook.Text = "Browse"
			Me.LblSheetAllBook.Text = "Workbook:"
			Me.LblSheetAllSheet.Text = "Sheet:"
			Me.FramSheetAllOut.Text = "Output Result"
		End If

		TxtOutBook.Text = ResultBook
		TxtOutSheet.Text = ResultSheet

		If Language = True Then

			Set_Fontvalue()

		End If
	End Sub

	Private Sub CmdRefOutBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRefOutBook.Click
		Dim Dirc As String
		Dim File As String
		Dim DL As Short

		' With an empty box, the picker opens in the folder of CurBookPath with no file
		' preselected.
		If TxtOutBook.Text = "" Then

			DL = InStrRev(CurBookPath, "\")
			Dirc = Mid(CurBookPath, 1, DL)
			File = ""

		Else

			' Splits the path at its last backslash. For example, "C:\data\book.xlsx" gives DL =
			' 8, Dirc = "C:\data\" and File = "book.xlsx". A path with no backslash gives DL = 0,
			' an empty folder and the whole text as the file name.
			DL = InStrRev(TxtOutBook.Text, "\")
			Dirc = Mid(TxtOutBook.Text, 1, DL)
			File = Mid(TxtOutBook.Text, DL + 1, Len(TxtOutBook.Text) - DL)

		End If

		With CDlOpen

			If Language = True Then
				.Title = "Excelブック名指定"
				.Filter = "Excelファイル(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
			Else
				.Title = "Specify a Excel workbook"
				.Filter = "Excel file(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
			End If

			.InitialDirectory = Dirc
			.FileName = File
			.CheckFileExists = True
			.CheckPathExists = True
			If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				CurBookPath = .FileName
				TxtOutBook.Text = .FileName
				ResultBook = .FileName

			Else
				' On cancel, the box, ResultBook and CurBookPath all keep their previous values.
				Exit Sub

			End If

		End With


	End Sub

	Private Sub ResultSetDialog_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is written back unchanged, so closing is never blocked here. The only effect of
		' this handler is saving the sheet name.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

		ResultSheet = TxtOutSheet.Text

		eventArgs.Cancel = Cancel
	End Sub

	Private Sub TxtOutBook_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtOutBook.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Select Case KeyCode
			' Delete, Backspace and Insert are suppressed, so the key-based edits they perform
			' cannot alter the book path.
			Case System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Back
				KeyCode = 0

			Case System.Windows.Forms.Keys.Insert
				KeyCode = 0

		End Select

		If KeyCode = 0 Then
			eventArgs.SuppressKeyPress = True
		End If
	End Sub

	Private Sub TxtOutBook_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutBook.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Every typed character is replaced by code 0 and marked handled, so nothing can be typed
		' into the book box.
		KeyAscii = 0

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

End Class
