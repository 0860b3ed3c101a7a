' Saves one device's settings as a text file. WriteDeviceFile opens the file, writes a program
' header and a device list section, then picks one environment section by device kind and one
' communication section by interface, passing the open file number to a helper for each. The three
' environment writers shown here read the form-level arrays EnvKeisoku, EnvSeigyo and EnvExtDev at
' the given environment number and emit "[Prefix.Key,index]value" lines. Each writer returns False
' on a runtime error instead of raising. WriteDeviceFile turns a False return or an error into a
' message box and closes the file.
Option Strict Off
Option Explicit On

Imports EVRAVIO.PublicFunc
Imports SGSelect

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
#Region "測定環境ファイルの書き込み"
	'******************************************************************************
	'機能　　： ファイルに測定環境ファイルを書き込む処理
	'引数　　： FileNumber　書き込むファイルNo
	'       　： EnvNo　書き込む環境番号
	'戻値　　： 成功・失敗
	'備考　　：
	'******************************************************************************
	Public Function WriteEnvKeisoku(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean
		Dim PrintLineData As String
		
		' An error in any PrintLine call or array access jumps to the handler, so the caller gets
		' False rather than an exception; lines already printed stay in the file.
		On Error GoTo WriteEnvKeisoku_Error
		
		' Success is set before writing so that reaching Exit Function reports True; only the
		' handler changes it to False.
		WriteEnvKeisoku = True
		
		With EnvKeisoku
			'使用フラグ
			PrintLineData = "[EnvKeisoku" & "." & "Enable," & CStr(EnvNo) & "]" & CStr(.Enable(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'測定開始時書き込み文字列
			PrintLineData = "[EnvKeisoku" & "." & "Wrt_Str," & CStr(EnvNo) & "]" & .Wrt_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'測定開始時読み込み終端文字列
			PrintLineData = "[EnvKeisoku" & "." & "Red_Str," & CStr(EnvNo) & "]" & .Red_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'データ区切り文字列
			PrintLineData = "[EnvKeisoku" & "." & "Data_Div," & CStr(EnvNo) & "]" & CStr(.Data_Div(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'代入編集使用の有無
			PrintLineData = "[EnvKeisoku" & "." & "Edit_Enable," & CStr(EnvNo) & "]" & CStr(.Edit_Enable(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'代入編集開始位置
			PrintLineData = "[EnvKeisoku" & "." & "Edit_Start," & CStr(EnvNo) & "]" & CStr(.Edit_Start(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'代入編集長さ
			PrintLineData = "[EnvKeisoku" & "." & "Edit_Length," & CStr(EnvNo) & "]" & CStr(.Edit_Length(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'リトライ回数
			PrintLineData = "[EnvKeisoku" & "." & "Retry_Num," & CStr(EnvNo) & "]" & CStr(.Retry_Num(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'リトライ間隔
			PrintLineData = "[EnvKeisoku" & "." & "Retry_Interval," & CStr(EnvNo) & "]" & CStr(.Retry_Interval(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'ダミー読み込み回数
			PrintLineData = "[EnvKeisoku" & "." & "Dummy_Num," & CStr(EnvNo) & "]" & CStr(.Dummy_Num(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'疎通確認文字列
			PrintLineData = "[EnvKeisoku" & "." & "Test_Str," & CStr(EnvNo) & "]" & .Test_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'チェックモード
			PrintLineData = "[EnvKeisoku" & "." & "Check_Mode," & CStr(EnvNo) & "]" & CStr(.Check_Mode(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'OK/NG判定文字列
			PrintLineData = "[EnvKeisoku" & "." & "Check_Str," & CStr(EnvNo) & "]" & .Check_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'OK/NG判定区切り文字列
			PrintLineData = "[EnvKeisoku" & "." & "Sep_Str," & CStr(EnvNo) & "]" & .Sep_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'測定モード　読み込み待ち時間
			PrintLineData = "[EnvKeisoku" & "." & "Read_Wait," & CStr(EnvNo) & "]" & CStr(.Read_Wait(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'測定モード　読み取り（接続方式） 終端文字列
			PrintLineData = "[EnvKeisoku" & "." & "Read_End_Str," & CStr(EnvNo) & "]" & .ReadEndStr(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'測定モード　読み取り（接続方式）受信回数
			PrintLineData = "[EnvKeisoku" & "." & "Read_End_Kaisu," & CStr(EnvNo) & "]" & CStr(.Read_End_Kaisu(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'繰り返し判定条件タイプ
			PrintLineData = "[EnvKeisoku" & "." & "Repeat_Type," & CStr(EnvNo) & "]" & CStr(.Repeat_Type(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'測定モード　書き込み待ち時間
			PrintLineData = "[EnvKeisoku" & "." & "Write_Wait," & CStr(EnvNo) & "]" & CStr(.Write_Wait(EnvNo))
			PrintLine(FileNumber, PrintLineData)
		End With
		
		' Leaving here keeps the success path from falling into the handler and returning False.
		Exit Function
		
WriteEnvKeisoku_Error: 
		
		WriteEnvKeisoku = False
	End Function
	
	'******************************************************************************
	'機能　　： ファイルに制御環境ファイルを書き込む処理
	'引数　　： FileNumber　書き込むファイルNo
	'       　： EnvNo　読み込んだ環境番号
	'戻値　　： 成功・失敗
	'備考　　：
	'******************************************************************************
	Public Function WriteEnvSeigyo(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean
		' Uses the same line layout as WriteEnvKeisoku with prefix EnvSeigyo, a shorter fixed set
		' of keys and the same error-to-False handling.
		Dim PrintLineData As String
		
		On Error GoTo WriteEnvSeigyo_Error
		
		WriteEnvSeigyo = True
		
		With EnvSeigyo
			'使用フラグ
			PrintLineData = "[EnvSeigyo" & "." & "Enable," & CStr(EnvNo) & "]" & CStr(.Enable(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'測定開始時書き込み文字列
			PrintLineData = "[EnvSeigyo" & "." & "Wrt_Str," & CStr(EnvNo) & "]" & .Wrt_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'測定開始時読み込み終端文字列
			PrintLineData = "[EnvSeigyo" & "." & "Red_Str," & CStr(EnvNo) & "]" & .Red_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'終了時の待ち時間
			PrintLineData = "[EnvSeigyo" & "." & "Wait_Time," & CStr(EnvNo) & "]" & CStr(.Wait_Time(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'疎通確認文字列
			PrintLineData = "[EnvSeigyo" & "." & "Test_Str," & CStr(EnvNo) & "]" & .Test_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'チェックモード
			PrintLineData = "[EnvSeigyo" & "." & "Check_Mode," & CStr(EnvNo) & "]" & CStr(.Check_Mode(EnvNo))
			PrintLine(FileNumber, PrintLineData)
			'OK/NG判定文字列
			PrintLineData = "[EnvSeigyo" & "." & "Check_Str," & CStr(EnvNo) & "]" & .Check_Str(EnvNo)
			PrintLine(FileNumber, PrintLineData)
			'終了時受信
			PrintLineData = "[EnvSeigyo" & "." & "Rcv_Mode," & CStr(EnvNo) & "]" & CStr(.Rcv_Mode(EnvNo))
			PrintLine(FileNumber, PrintLineData)
		End With
		
		Exit Function
		
WriteEnvSeigyo_Error: 
		
		WriteEnvSeigyo = False
	End Function
	
	'******************************************************************************
	'機能　　： ファイルに外部制御環境ファイルを書き込む処理
	'引数　　： FileNumber　書き込むファイルNo
	'       　： EnvNo　読み込んだ環境番号
	'戻値　　： 成功・失敗
	'備考　　：
	'******************************************************************************
	Public Function WriteEnvExtDev(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean
		' Only the Enable flag exists for external devices, so the section holds a single line.
		Dim PrintLineData As String
		
		On Error GoTo WriteEnvExtDev_Error
		
		WriteEnvExtDev = True
		
		With EnvExtDev
			'使用フラグ
			PrintLineData = "[EnvExtDev" & "." & "Enable," & CStr(EnvNo) & "]" & CStr(.Enable(EnvNo))
			PrintLine(FileNumber, PrintLineData)
		End With
		
		Exit Function
		
WriteEnvExtDev_Error: 
		
		WriteEnvExtDev = False
	End Function
	
	'******************************************************************************
	'機能　　： デバイスファイルの書き込み処理
	'引数　　： filename　ファイル名
	'       　： DevNo　書き込む装置No
	'戻値　　： 成功・失敗
	'備考　　：
	'******************************************************************************
	Public Sub WriteDeviceFile(ByRef filename As String, ByRef DevNo As Short)
		Dim FileNumber As Short
		Dim PrintLineData As String
		
		' Covers the rest of the routine: a runtime error and a False from any helper both end at
		' the same handler, which reports the failure and closes the file.
		On Error GoTo WriteDeviceFile_Error
		
		'ファイルナンバーの取得
		FileNumber = FreeFile
		
		'書き込みファイルオープン
		FileOpen(FileNumber, filename, OpenMode.Output)
		
		'ヘッダー１部分の書き込み
		PrintLineData = "[Program]" & My.Application.Info.Title & "(Ver." & VerStr & ")"
		' The first line records the application title and version text, followed by a blank line;
		' every later section is likewise preceded by a blank line and its bracketed header.
		PrintLine(FileNumber, PrintLineData)
		PrintLine(FileNumber, "")
		
		'デバイスリストの書き込み
		PrintLineData = "[DeviceList]"
		PrintLine(FileNumber, PrintLineData)
		' The device list section is always written before the kind and interface sections,
		' whatever the device kind.
		If Not WriteDeviceList(FileNumber, DevNo) Then
			GoTo WriteDeviceFile_Error 
		End If
		With DeviceList
			' The device kind selects at most one environment group; a kind matching no Case
			' writes no environment section. Controller is the only kind that writes two sections.
			Select Case .Dev_kind(DevNo)
				Case PublicDeviceKind.DeviceKind.Controller
					PrintLine(FileNumber, "")
					'コントローラー制御の書き込み
					PrintLineData = "[EnvController]"
					PrintLine(FileNumber, PrintLineData)
					' Environment writers receive Dev_Env(DevNo), the environment index stored for
					' the device, not the device number itself.
					If Not WriteEnvController(FileNumber, .Dev_Env(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
					PrintLine(FileNumber, "")
					'軸制御の書き込み
					PrintLineData = "[GraphicAxisCtl]"
					PrintLine(FileNumber, PrintLineData)
					If Not WriteGraphicAxisCtl(FileNumber, .Dev_Env(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
					
				Case PublicDeviceKind.DeviceKind.Keisoku
					PrintLine(FileNumber, "")
					'計測環境の書き込み
					PrintLineData = "[EnvKeisoku]"
					PrintLine(FileNumber, PrintLineData)
					If Not WriteEnvKeisoku(FileNumber, .Dev_Env(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
					
				Case PublicDeviceKind.DeviceKind.Seigyo
					PrintLine(FileNumber, "")
					'制御環境の書き込み
					PrintLineData = "[EnvSeigyo]"
					PrintLine(FileNumber, PrintLineData)
					If Not WriteEnvSeigyo(FileNumber, .Dev_Env(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
					
				Case PublicDeviceKind.DeviceKind.ExtDevice
					PrintLine(FileNumber, "")
					'外部制御の書き込み
					PrintLineData = "[EnvExtDev]"
					PrintLine(FileNumber, PrintLineData)
					If Not WriteEnvExtDev(FileNumber, .Dev_Env(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
					
			End Select
			
			' The interface choice is independent of the device kind, so each device gets one
			' environment group and one interface section at most.
			Select Case .Dev_IF(DevNo)
				Case PublicDeviceInterface.DeviceInterface.IFRS232C
					PrintLine(FileNumber, "")
					'RS232Cコントロールパラメータの書き込み
					PrintLineData = "[RS232C]"
					PrintLine(FileNumber, PrintLineData)
					' Interface writers are indexed by Dev_No(DevNo), which is separate from the
					' Dev_Env index used above.
					If Not WriteRS232CPara(FileNumber, .Dev_No(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
					
				Case PublicDeviceInterface.DeviceInterface.IFGPIB
					PrintLine(FileNumber, "")
					'GPIBコントロールパラメータの書き込み
					PrintLineData = "[GPIB]"
					PrintLine(FileNumber, PrintLineData)
					If Not WriteGPIBPara(FileNumber, .Dev_No(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
					
				Case PublicDeviceInterface.DeviceInterface.IFUSB
					PrintLine(FileNumber, "")
					'USBコントロールパラメータの書き込み
					PrintLineData = "[USB]"
					PrintLine(FileNumber, PrintLineData)
					If Not WriteUSBPara(FileNumber, .Dev_No(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
				Case PublicDeviceInterface.DeviceInterface.IFLAN
					PrintLine(FileNumber, "")
					'LANコントロールパラメータの書き込み
					PrintLineData = "[LAN]"
					PrintLine(FileNumber, PrintLineData)
					If Not WriteLANPara(FileNumber, .Dev_No(DevNo)) Then
						GoTo WriteDeviceFile_Error 
					End If
			End Select
		End With
		
		'ファイルのクローズ
		FileClose(FileNumber)
		' Exiting after the close keeps a successful save from reaching the error message.
		Exit Sub
WriteDeviceFile_Error: 
		' Language True selects the Japanese message, otherwise English; both include Err.Number
		' and Err.Description. The file is then closed, leaving whatever was written before the
		' failure on disk.
		If Language Then
			MsgBox("装置ファイルの保存でエラーが発生しました。" & vbCrLf & vbCrLf & "(WriteDeviceFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			MsgBox("The error occurred in saving a device file." & vbCrLf & vbCrLf & "(WriteDeviceFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If
		'ファイルのクローズ
		FileClose(FileNumber)
	End Sub
#End Region
End Class
