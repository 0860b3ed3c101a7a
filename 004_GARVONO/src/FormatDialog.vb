' Lets the user pick the marker characters for communication, time-wait and receive-wait entries,
' and edit a ten-row receive-wait table, writing each accepted change straight into the shared
' CommFormat, WaitFormat, WaitUntilFormat and WaitUntilTbl. On load the grid is built and filled
' from WaitUntilTbl, then the three text boxes take the first character of each format string and
' the example labels are drawn from those boxes. Each box's Validating handler rejects blank or
' duplicate markers, otherwise updating its format string and redrawing its labels. The grid's
' CellValidating handler range-checks an edited cell and stores it in the matching table record.
' The Language flag selects Japanese (True) or English (False) text throughout.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FormatDialog
	Inherits System.Windows.Forms.Form
	
	Dim InputRow As Short
	Dim InputCol As Short
	
	Private Sub Set_Fontvalue()
		On Error GoTo Set_Fontvalue_Err
		Dim MFChaset As Byte
		MFChaset = Me.Font.GdiCharSet
		Exit Sub

Set_Fontvalue_Err: 
		
	End Sub
	
	''' <summary>
	''' Accepted values are already written to the shared globals by the Validating handlers, so
	''' closing does no saving of its own.
	''' </summary>
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		Me.Close()
	End Sub
	
	
	Private Sub FormatDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The grid is built before the labels and boxes so that it is filled from WaitUntilTbl
        ' even if later steps change.
        Call ReadyDGVWaitUntil()

        ' Japanese text is set unconditionally and then overwritten below when Language is False.
        LblCommInfo.Text = "機器略称　　　　 ：｢機器の設定｣で指定した略称" & vbCrLf & "送受信ﾀｲﾌﾟ　　　 ：W…送信　R…受信　A…送受信" & vbCrLf & "結果出力先ﾃｰﾌﾞﾙ№：1～128"
		If Language = False Then
			LblCommInfo.Text = "Device   :Alias Symbol" & vbCrLf & "Type     :W->Send R->Receive A->Send && Receive" & vbCrLf & "TableNo. :1-128"
			Me.Text = "Form Settings"
			Frame8.Text = "Time Waiting"
			Frame3.Text = "Communication"
			Frame18.Text = "Receive Waiting"
			
			Label10.Text = "Symbol:"
			Label1.Text = "Symbol:"
			Label16.Text = "Symbol:"
			Label11.Text = "Form:"
			Label9.Text = "Form:"
			Label17.Text = "Form:"
			Label2.Text = "Example:"
			Label4.Text = "Example:"
			Label5.Text = "Example:"
		End If
		
		' Only the first character of each format string is shown; the text boxes must be filled
		' before the Disp calls below, because those read the boxes' text.
		TxtComm.Text = VB.Left(CommFormat, 1)
		TxtWait.Text = VB.Left(WaitFormat, 1)
		TxtWaitUntil.Text = VB.Left(WaitUntilFormat, 1)
		
		Call DispLblComm()
		Call DispLblWait()
		Call DispLblWaitUntil()
		
		If Language = True Then Call Set_Fontvalue()
	End Sub
	
	
	Private Sub TxtComm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtComm.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' A single space counts as blank, so the marker can never be a space.
		If TxtComm.Text = "" Or TxtComm.Text = " " Then
			If Language = True Then
				MsgBox("文字を入力してください。", MsgBoxStyle.Critical)
			Else
				MsgBox("Input a character.", MsgBoxStyle.Critical)
			End If
			Cancel = True 'フォーカスを移動しない
		ElseIf TxtComm.Text = TxtWait.Text Or TxtComm.Text = TxtWaitUntil.Text Then 
			If Language = True Then
				MsgBox("ウェイト用記号、通信用記号、受信待ち用記号は異なる文字を入力してください。", MsgBoxStyle.Critical)
			Else
				MsgBox("Input a different character into Time Waiting Symbol, Communication Symbol, and Receive Waiting Symbol.", MsgBoxStyle.Critical)
			End If
			Cancel = True 'フォーカスを移動しない
		Else
			' Only the first character of CommFormat is replaced and its tail is kept; e.g. "@ABC"
			' with "#" typed becomes "#ABC". The whole box text is prepended, so a longer entry
			' lengthens the head.
			CommFormat = TxtComm.Text & Mid(CommFormat, 2, Len(CommFormat) - 1)
			Call DispLblComm()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub TxtWait_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtWait.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If TxtWait.Text = "" Or TxtWait.Text = " " Then
			If Language = True Then
				MsgBox("文字を入力してください。", MsgBoxStyle.Critical)
			Else
				MsgBox("Input a character.", MsgBoxStyle.Critical)
			End If
			Cancel = True 'フォーカスを移動しない
        ElseIf TxtWait.Text = TxtComm.Text Or TxtWait.Text = TxtWaitUntil.Text Then
			If Language = True Then
				MsgBox("ウェイト用記号、通信用記号、受信待ち用記号は異なる文字を入力してください。", MsgBoxStyle.Critical)
			Else
				MsgBox("Input a different character into Time Waiting Symbol, Communication Symbol, and Receive Waiting Symbol.", MsgBoxStyle.Critical)
			End If
			Cancel = True 'フォーカスを移動しない
		Else
			' Unlike CommFormat, the wait format is rebuilt entirely as the marker plus a colon,
			' e.g. "W" gives "W:".
			WaitFormat = TxtWait.Text & ":"
			Call DispLblWait()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub TxtWaitUntil_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtWaitUntil.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If TxtWaitUntil.Text = "" Or TxtWaitUntil.Text = " " Then
			If Language = True Then
				MsgBox("文字を入力してください。", MsgBoxStyle.Critical)
			Else
				MsgBox("Input a character.", MsgBoxStyle.Critical)
			End If
			Cancel = True 'フォーカスを移動しない
		ElseIf TxtWaitUntil.Text = TxtComm.Text Or TxtWaitUntil.Text = TxtWait.Text Then 
			If Language = True Then
				MsgBox("ウェイト用記号、通信用記号、受信待ち用記号は異なる文字を入力してください。", MsgBoxStyle.Critical)
			Else
				MsgBox("Input a different character into Time Waiting Symbol, Communication Symbol, and Receive Waiting Symbol.", MsgBoxStyle.Critical)
			End If
			Cancel = True 'フォーカスを移動しない
		Else
			' Rebuilt the same way as WaitFormat: marker plus colon.
			WaitUntilFormat = TxtWaitUntil.Text & ":"
			Call DispLblWaitUntil()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	
	Private Sub DispLblComm()
		LblComm.Text = " " & TxtComm.Text & " 機器略称 送受信ﾀｲﾌﾟ 結果出力先ﾃｰﾌﾞﾙ№:送信文字列"
		' The example line reuses CommFormat's tail after its first character, so it follows any
		' change made in TxtComm_Validating.
		LblCommEx.Text = " " & TxtComm.Text & Mid(CommFormat, 2, Len(CommFormat) - 1) & "送信文字列"
		If Language = False Then
			LblComm.Text = " " & TxtComm.Text & ":Device Type TableNo. :Send String"
			LblCommEx.Text = " " & TxtComm.Text & Mid(CommFormat, 2, Len(CommFormat) - 1) & "Send String"
		End If
	End Sub
	
	Private Sub DispLblWait()
		LblWait.Text = " " & TxtWait.Text & ":ｳｪｲﾄ時間(秒)"
		If Language = False Then
			LblWait.Text = " " & TxtWait.Text & ":Wait time(S)"
		End If
		' The example always shows a ten-second wait with the current marker.
		LblWaitEx.Text = " " & TxtWait.Text & ":10"
	End Sub
	
	Private Sub DispLblWaitUntil()
		LblWaitUntil.Text = " " & TxtWaitUntil.Text & ":ﾃｰﾌﾞﾙ№"
		' The example always refers to table number 1 with the current marker.
		LblWaitUntilEx.Text = " " & TxtWaitUntil.Text & ":1"
		If Language = False Then
			LblWaitUntil.Text = " " & TxtWaitUntil.Text & ":Table No."
		End If
	End Sub
	
	
	Private Sub ReadyDGVWaitUntil()
		On Error GoTo ReadyDGVWaitUntil_Err
		
		Dim ColIndex, RowIndex As Integer
		' On a grid that has no columns or rows yet this loop does nothing; the real sizing
		' happens below.
		For ColIndex = 0 To DGVWaitUntil.ColumnCount - 1 'セルの初期化
			For RowIndex = 0 To DGVWaitUntil.RowCount - 1
				DGVWaitUntil.Item(ColIndex, RowIndex).Value = ""
			Next RowIndex
		Next ColIndex
		
		DGVWaitUntil.RowHeadersVisible = False
		DGVWaitUntil.ColumnHeadersVisible = True
		DGVWaitUntil.AllowUserToAddRows = False
		DGVWaitUntil.AllowUserToDeleteRows = False
		DGVWaitUntil.AllowUserToOrderColumns = False '移動不可
		DGVWaitUntil.AllowUserToResizeRows = False 'サイズ変更不可
		DGVWaitUntil.MultiSelect = False '単一選択

        ' Six columns: a read-only number, then send string, receive string, start position,
        ' character count and timeout, matching the fields of a WaitUntilTbl record.
        DGVWaitUntil.ColumnCount = 6
        ' Ten rows match WaitUntilTbl indexes 0 to 9 used by DispDGVWaitUntilTbl and
        ' CellValidating.
        DGVWaitUntil.RowCount = 10

        ' RowIndex is reused here as a column index for columns 0 to 5.
        For RowIndex = 0 To 5
            DGVWaitUntil.Columns(RowIndex).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DGVWaitUntil.Columns(0).ReadOnly = True

        If Language = True Then
            DGVWaitUntil.Columns(0).Width = 20
            DGVWaitUntil.Columns(1).Width = 73
            DGVWaitUntil.Columns(2).Width = 83
            DGVWaitUntil.Columns(3).Width = 83
            DGVWaitUntil.Columns(4).Width = 48
            DGVWaitUntil.Columns(5).Width = 50
        Else
            DGVWaitUntil.Columns(0).Width = 25
            DGVWaitUntil.Columns(1).Width = 75
            DGVWaitUntil.Columns(2).Width = 85
            DGVWaitUntil.Columns(3).Width = 80
            DGVWaitUntil.Columns(4).Width = 40
            DGVWaitUntil.Columns(5).Width = 50
        End If

        If Language = True Then
            DGVWaitUntil.Columns(0).HeaderText = "№"
            DGVWaitUntil.Columns(1).HeaderText = "送信文字列"
            DGVWaitUntil.Columns(2).HeaderText = "受信待文字列"
            DGVWaitUntil.Columns(3).HeaderText = "文字開始位置"
            DGVWaitUntil.Columns(4).HeaderText = "文字数"
            DGVWaitUntil.Columns(5).HeaderText = "ﾀｲﾑｱｳﾄ"
        Else
            DGVWaitUntil.Columns(0).HeaderText = "No."
            DGVWaitUntil.Columns(1).HeaderText = "Send String"
            DGVWaitUntil.Columns(2).HeaderText = "Receive String"
            DGVWaitUntil.Columns(3).HeaderText = "Start Position"
            DGVWaitUntil.Columns(4).HeaderText = "Num..."
            DGVWaitUntil.Columns(5).HeaderText = "Timeout"
        End If

        '2009/02/17　設定番号の行追加
        For RowIndex = 1 To 10
            ' Row numbers shown are 1-based while the grid rows and table indexes are 0-based.
            DGVWaitUntil.Item(0, RowIndex - 1).Value = CStr(RowIndex)
        Next

        Call DispDGVWaitUntilTbl()

		' select first cell
		DGVWaitUntil(1, 0).Selected = True
		DGVWaitUntil.FirstDisplayedScrollingRowIndex = 0
		Exit Sub
		
ReadyDGVWaitUntil_Err: 
		' Any error in building the grid is reported with this procedure's name, and the remaining
		' setup steps are skipped.
		MsgBox("[ReadyDGVWaitUntil]" & vbCrLf & VB.Err.Number & " " & VB.Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
	End Sub
	
	'受信待ち文字列テーブルの表示
	Private Sub DispDGVWaitUntilTbl()
		
		Dim RowIndex As Short
		For RowIndex = 0 To 9
			
			DGVWaitUntil(1, RowIndex).Value = WaitUntilTbl(RowIndex).SendStr
			' Rows without a send string leave columns 2 to 5 blank, so unused records show
			' nothing instead of their zero values.
			If WaitUntilTbl(RowIndex).SendStr <> "" Then
				DGVWaitUntil(2, RowIndex).Value = WaitUntilTbl(RowIndex).RecvStr
				DGVWaitUntil(3, RowIndex).Value = WaitUntilTbl(RowIndex).StartPosition
				DGVWaitUntil(4, RowIndex).Value = WaitUntilTbl(RowIndex).GetLength
				DGVWaitUntil(5, RowIndex).Value = WaitUntilTbl(RowIndex).TimeOut
			End If
		Next RowIndex
	End Sub
	
	Private Sub DGVWaitUntil_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVWaitUntil.CellValidating
		On Error GoTo DGVP_CellValidating_Err
		
		Dim FormattedValue As String
		Dim ColIndex, RowIndex As Integer
		Dim DGVP As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)
		
		' The number column is read-only and has no table field, so it is accepted without storing
		' anything.
		If e.ColumnIndex = 0 Then Exit Sub '確定
		FormattedValue = e.FormattedValue.ToString
		' An empty cell skips every range check and is stored directly; for columns 3 to 5 Val("")
		' gives 0, so clearing a cell stores 0.
		If FormattedValue = "" Then GoTo ENDSUB
		'有効性チェック
		If e.ColumnIndex = 3 Then '文字開始位置
            ' IsNumeric rejects text such as "12abc" before Val could read just its leading
            ' digits.
            If Not IsNumeric(FormattedValue) Then
                If Language = True Then
                    MsgBox("文字開始位置エラー(1～100)", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                Else
                    MsgBox("Character start position = 1 - 100", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                End If
                e.Cancel = True
                Exit Sub
            End If
            ' Values from 1 to 100 inclusive pass this check.
            If (Val(FormattedValue) < 1) Or (Val(FormattedValue) > 100) Then
                If Language = True Then
                    MsgBox("文字開始位置エラー(1～100)", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                Else
                    MsgBox("Character start position = 1 - 100", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                End If
                e.Cancel = True
                Exit Sub
            End If
        End If

        If e.ColumnIndex = 4 Then '文字数
            If Not IsNumeric(FormattedValue) Then
                If Language = True Then
                    MsgBox("文字数エラー(1～100)", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                Else
                    MsgBox("Number of characters = 1 - 100", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                End If
                e.Cancel = True
                Exit Sub
            End If
            ' Same 1 to 100 bounds as the start position; a decimal such as "2.5" passes and is
            ' later rounded by CShort to 2.
            If (Val(FormattedValue) < 1) Or (Val(FormattedValue) > 100) Then
                If Language = True Then
                    MsgBox("文字数エラー(1～100)", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                Else
                    MsgBox("Number of characters = 1 - 100", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                End If
                e.Cancel = True
                Exit Sub
            End If
        End If

        If e.ColumnIndex = 5 Then 'タイムアウト
            If Not IsNumeric(FormattedValue) Then
                If Language = True Then
                    MsgBox("タイムアウトエラー(1～32767)", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                Else
                    MsgBox("Timeout = 1 - 32767", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                End If
                e.Cancel = True
                Exit Sub
            End If
            ' The upper bound 32767 is the Short maximum, so the CShort conversion below cannot
            ' overflow.
            If (Val(FormattedValue) < 1) Or (Val(FormattedValue) > 32767) Then
                If Language = True Then
                    MsgBox("タイムアウトエラー(1～32767)", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                Else
                    MsgBox("Timeout = 1 - 32767", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)
                End If
                e.Cancel = True
                Exit Sub
            End If
        End If


        '変更完了時、DGVWaitUntilTblに格納
ENDSUB: 
        ' Reached only after the value passed its column's checks, or when it was empty; the grid
        ' row index is used directly as the WaitUntilTbl index.
        RowIndex = e.RowIndex

        Select Case e.ColumnIndex
            Case 1
                WaitUntilTbl(RowIndex).SendStr = FormattedValue
                ' Clearing the send string empties the whole record and the row's cells, so the
                ' row reads as unused to DispDGVWaitUntilTbl.
                If FormattedValue = "" Then
                    WaitUntilTbl(RowIndex).RecvStr = ""
                    WaitUntilTbl(RowIndex).StartPosition = 0
                    WaitUntilTbl(RowIndex).GetLength = 0
                    WaitUntilTbl(RowIndex).TimeOut = 0
                    For ColIndex = 1 To 5
                        DGVWaitUntil(ColIndex, e.RowIndex).Value = ""
                    Next ColIndex
                Else
                    ' A non-empty send string redisplays the stored fields of that record, so a
                    ' newly used row shows whatever values it already holds, zeros included.
                    DGVWaitUntil(2, e.RowIndex).Value = WaitUntilTbl(RowIndex).RecvStr
                    DGVWaitUntil(3, e.RowIndex).Value = WaitUntilTbl(RowIndex).StartPosition
                    DGVWaitUntil(4, e.RowIndex).Value = WaitUntilTbl(RowIndex).GetLength
                    DGVWaitUntil(5, e.RowIndex).Value = WaitUntilTbl(RowIndex).TimeOut
                End If
            Case 2
                WaitUntilTbl(RowIndex).RecvStr = FormattedValue
            Case 3
                ' CShort rounds half to even, so "3.5" is stored as 4 and "2.5" as 2.
                WaitUntilTbl(RowIndex).StartPosition = CShort(Val(FormattedValue))
            Case 4
                WaitUntilTbl(RowIndex).GetLength = CShort(Val(FormattedValue))
            Case 5
                WaitUntilTbl(RowIndex).TimeOut = CShort(Val(FormattedValue))
        End Select
		Exit Sub
		
' Errors while validating or storing are swallowed here: no message is shown and the edit is not
' cancelled.
DGVP_CellValidating_Err: 
	End Sub
End Class
