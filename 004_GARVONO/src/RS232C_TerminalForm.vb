' Runs a text terminal for one RS232C device held as a late-bound object, which the caller assigns
' along with a device-list index before showing the form. When the form is shown, reading is
' enabled, message display on the device is turned off, and the port fields are filled in. If the
' port is open, one receive pass then runs. Pressing Enter echoes the typed line, writes it to the
' device and runs another receive pass. Closing the form or pressing the exit button sets the stop
' flags that end a receive loop still pumping events.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports GARVONO.SG1ADVDefine
Imports GARVONO.SG3ADVDefine
Imports GARVONO.StdModule
Imports GARVONO.StdCommModule

Public Class RS232C_TerminalForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Declared As Object, so members such as CommPort, SGIOWrite and SGIORead are resolved at run
	''' time under Option Strict Off.
	''' </summary>
	Private d_Term_IOobj As Object
	''' <summary>
	''' Set by Closing and by the exit button, and checked by MultiRecive after each DoEvents so
	''' that a pending receive loop ends.
	''' </summary>
	Private Read_End As Boolean
	''' <summary>
	''' Blocks a second Enter press from starting another send while MultiRecive is pumping events
	''' inside the first.
	''' </summary>
	Private Sending As Boolean
	
#Region "プロパティ"
	
	''' <summary>Deviceオブジェクト</summary>
	Public Property Term_IOobj() As Object
		Get
			Term_IOobj = d_Term_IOobj
		End Get
		Set(ByVal Value As Object)
			d_Term_IOobj = Value
		End Set
	End Property
	
	''' <summary>Device_List_Dev_No</summary>
	Public Property DeviceList_Dev_No() As Short
		Get
			DeviceList_Dev_No = d_DeviceList_Dev_No
		End Get
		Set(ByVal Value As Short)
			d_DeviceList_Dev_No = Value
		End Set
	End Property
	''' <summary>
	''' Index into RSTerm, which is cleared for this device when the form closes.
	''' </summary>
	Private d_DeviceList_Dev_No As Short
	
#End Region
	
#Region "Private関数"
	'------------------------------------------------------------------------------
	'機能　　：コントロールの初期化
    '入力　　：無し
	'出力　　：無し
	'戻り値　：True:オープン済み　False:未オープン
	'------------------------------------------------------------------------------
	Private Function Set_Open() As Boolean
		Dim RetFlag As Boolean
		' Zero converts to False, so the result stays False unless the device reports the port
		' open.
		RetFlag = 0
		LabelID.Text = "Port:"
		TextIF.Text = "RS232C"
		' A CommPort of 3 shows as "COM3".
		TextID.Text = "COM" & Term_IOobj.CommPort
		If Term_IOobj.IO_Open_State = True Then
			RetFlag = True
		End If
		Set_Open = RetFlag
	End Function
	
#End Region
	
#Region "フォームイベント"
	'------------------------------------------------------------------------------
	'機能　　：フォームのロード処理
    '入力　　：sender   イベントソース
    '        ：e        イベントハンドラ
	'出力　　：無し
	'戻り値　：無し
	'------------------------------------------------------------------------------
	Private Sub TerminalForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		Dim RetFlag As Boolean
		' Runs on Shown rather than Load, so the form is visible before the first receive pass
		' starts.
		Term_IOobj.IO_Read_Stop = False
		Term_IOobj.Msg_Show = False
		
		Read_End = False
		Me.Show()
		SendText.Focus()
		RetFlag = Set_Open()
		If RetFlag = False Then
            MsgBox("Can not use the device.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
			Exit Sub
		End If

		' Shows data already waiting on the port before the user types anything.
		Call MultiRecive()
		
	End Sub
	
	'------------------------------------------------------------------------------
	'機能　　：フォームのクローズ処理
    '入力　　：sender   イベントソース
    '　　　　：e        イベントハンドラ
	'出力　　：無し
	'戻り値　：無し
	'------------------------------------------------------------------------------
	Private Sub TerminalForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Term_IOobj.IO_Read_Stop = True
		Term_IOobj.Msg_Show = True
		Read_End = True
		RSTerm(DeviceList_Dev_No) = False
	End Sub
	
	'------------------------------------------------------------------------------
	'機能　　：Enterキー押下時のハンドル
    '入力　　：sender   イベントソース
    '　　　　：e        イベントハンドラ
	'出力　　：無し
	'戻り値　：無し
	'------------------------------------------------------------------------------
	Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim shift As Short = eventArgs.KeyData \ &H10000
		If Term_IOobj Is Nothing Then Exit Sub
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			If Sending Then Exit Sub
			If Term_IOobj.IO_Open_State = True Then
				Sending = True
				' The extra parentheses pass a copy, so the ByRef parameter cannot write back into
				' SendText.Text.
				Call MultiSend((SendText.Text))
				Sending = False
			Else
                MsgBox("Communication is not connected." & Chr(13) & Chr(10), MsgBoxStyle.Exclamation, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
				SendText.Text = ""
			End If
		End If
	End Sub
#End Region
	'------------------------------------------------------------------------------
	'機能　　：マルチコマンド　送信処理
    '入力　　：SendStr  送信文字列
	'出力　　：無し
	'戻り値　：True:成功　False:失敗
	'------------------------------------------------------------------------------
	Public Function MultiSend(ByRef SendStr As String) As Boolean
		On Error GoTo MultiSend_Error
		If Term_IOobj Is Nothing Then Exit Function
		
		'Send文字列の合成
		ReceiveText.Text = ReceiveText.Text & SendStr & Chr(13) & Chr(10)
		SendText.Text = ""
		
		'SGIOWriteによる書込み
		ReceiveText.SelectionStart = Len(ReceiveText.Text)
		' A failed write goes to the branch that shows the error message.
		If Not Term_IOobj.SGIOWrite(SendStr) Then GoTo MultiSend_Error
		
		' MultiRecive has already shown its own error, so this jumps past the message box.
		If MultiRecive() = False Then GoTo Err_Exit
		
		MultiSend = True
		
		Exit Function
MultiSend_Error: 
        MsgBox("Communication error occured.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
' Reached by falling through from MultiSend_Error or by a direct jump from the failed receive.
Err_Exit: 
		MultiSend = False
	End Function
	
	'------------------------------------------------------------------------------
	'機能　　：マルチコマンド　復帰値受信処理
    '入力　　：無し
	'出力　　：無し
	'戻り値　：True:成功　False:失敗
	'------------------------------------------------------------------------------
	Public Function MultiRecive() As Boolean
		Dim ReadLen As Short
		Dim ReadStr As String
		Dim SendPos As Short
		Dim cutReadStr As String
		Dim tmp As String
		
		On Error GoTo MultiRecive_Error
		
		ReadStr = ""
		Do While True
			' Lets Closing or the exit button run during the loop, which sets Read_End or may
			' remove the device.
			System.Windows.Forms.Application.DoEvents()
			If Read_End Then Exit Function
			If Term_IOobj Is Nothing Then Exit Function
			
			''この間のDoEventsでRS232Cクローズしている｡bHitBuffFullにて終了
			ReadStr = ""
			' Empty data with this flag True repeats the loop. Empty data with it False ends the
			' pass with nothing appended.
			Dim bHitBuffFull As Boolean = Term_IOobj.SGIORead(ReadStr)
			If ReadStr <> "" Then
				cutReadStr = DelGarbage(ReadStr)
				ReadStr = cutReadStr
				' Every chunk is cut to one line ending in CRLF. "OK" becomes "OK" CRLF, "A" CR
				' "B" becomes "A" CRLF with B dropped, and a chunk already containing CRLF is kept
				' whole.
				If InStr(1, ReadStr, Chr(13) & Chr(10)) = 0 Then
					SendPos = InStr(1, ReadStr, Chr(13))
					If SendPos <> 0 Then
						'UPGRADE_WARNING: MID が Mid に更新されました。
						ReadStr = Mid(ReadStr, 1, SendPos - 1)
						ReadStr = ReadStr & Chr(13) & Chr(10)
					Else
						SendPos = InStr(1, ReadStr, Chr(10))
						If SendPos <> 0 Then
							'UPGRADE_WARNING: MID が Mid に更新されました。
							ReadStr = Mid(ReadStr, 1, SendPos - 1)
							ReadStr = ReadStr & Chr(13) & Chr(10)
						Else
							ReadStr = ReadStr & Chr(13) & Chr(10)
						End If
					End If
				End If
                ReceiveText.Text = ReceiveText.Text & ReadStr
                ReceiveText.SelectionStart = Len(ReceiveText.Text)
				ReadStr = ""
				' Only one non-empty chunk is shown per call, so any further data waits for the
				' next pass.
				Exit Do
			ElseIf bHitBuffFull = False Then
				Exit Do
			End If
		Loop 
		
		MultiRecive = True
		Exit Function
MultiRecive_Error: 
        MsgBox("Communication error occured.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
		MultiRecive = False
	End Function
	
	'------------------------------------------------------------------------------
	'機能　　：終了ボタン押下時
    '入力　　：sender   イベントソース
    '　　　　：e        イベントハンドラ
	'出力　　：無し
	'戻り値　：無し
	'------------------------------------------------------------------------------
	Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
		' Me.Close raises Closing, which also clears RSTerm for this device.
		Term_IOobj.IO_Read_Stop = True
		Read_End = True
		Me.Close()
	End Sub
End Class
