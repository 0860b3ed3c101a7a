' Reads a saved device file into slot DevNo of the global device tables, then applies the
' communication settings it holds to the shared port object for that device. The file is read one
' record at a time. SeparateReadStrDev splits each record into a key in Work(0), an optional index
' or sub-key in Work(2) and a value in StrBuf, and the key chooses the field to set. Per-device
' fields are indexed by DevNo; controller, measurement, control, graphic-axis and external-device
' fields are indexed by Env, which is known only after the Dev_kind record has been read.
' Interface settings are gathered in scratch objects during the loop and copied into StdCommModule
' only after the file is closed and a duplicate-port check against the other enabled devices has
' been answered.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.InteropServices ' 構造体をバイト配列に変換するのに必要
Imports System.Threading
Imports sigma_usb_shot_1221
Imports sigma_usb_hit_1221


Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
#Region "装置ファイル読み込み　ReadDeviceFile"
	''' <summary>
	''' Expects filename to name a file whose first record has the key Program and a value
	''' containing the application title. DevNo picks the DeviceList row being filled and is
	''' compared with rows 1 to 32 in the duplicate check. Neither argument is changed here despite
	''' ByRef.
	''' </summary>
	Sub ReadDeviceFile(ByRef filename As String, ByRef DevNo As Short)
		'装置ファイルを読み込む
		Dim Env As Short
		Dim Str, Tstr As String '部分文字列
		Dim Work() As String = Nothing
		' i walks the device rows in the duplicate check; k holds the per-axis or per-entry index
		' converted from Work(2).
		Dim i, k As Short
		' Stays True unless the user declines to overwrite a port that another device already
		' uses; when it is False the shared communication object is left untouched.
		Dim ComChkFlag As Boolean
		Dim ans As Short
        Dim FileNo As Short
        Dim Token, State, StrBuf As String

        ' Any failure from here on jumps to ErrExit, including a CShort, CInt, CDbl, CByte or
        ' CBool conversion of bad text. Values assigned before the failing record stay in the
        ' global tables, but the interface settings are dropped because they are only copied after
        ' the loop.
        On Error GoTo ErrExit

        ' Scratch communication objects: RSobj, GPobj, USBobj and LANobj records fill these, and
        ' only the one matching Dev_IF is copied to StdCommModule at the end, so settings for
        ' other interfaces in the file have no effect.
        Dim RSobj1 As SGRS232C = New SGRS232C
        RSobj1.RSobj = SerialPort1 'グローバル変数とFormのSerialPortを接続する
        Dim GPobj1 As SGGPIB = New SGGPIB
        Dim USBobj1 As New sigma_usb_shot_1221.USBClass
        Dim LANobj1 As SGLAN = New SGLAN

		'内容を読込
		FileNo = FreeFile()
		' FileNo comes from FreeFile so it cannot clash with another open file number; the
		' format-check exit and the error handler both close it.
		FileOpen(FileNo, filename, OpenMode.Input)
		'バッファの初期化
		StrBuf = ""
		'レコードのデリミタの表示がないとき
		Str = LineInput(FileNo)
		SeparateReadStrDev(Str, Work, StrBuf)  '文字列をセパレート
		' Work(0) must be Program and the value must contain the application title somewhere,
		' since InStr returns 0 only when the title is absent; any other first record rejects the
		' file.
		If Not (Work(0) = "Program" And Not InStr(StrBuf, My.Application.Info.Title) = 0) Then '#Const READWRITEFILE = 1によりbuf比較
			' Language True selects the Japanese text and False the English text, the same pattern
			' used by every message box in this method.
			If Language Then
				MsgBox("装置ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("The form of a device file is not right.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			' A rejected file is closed before any device table has been changed.
			FileClose(FileNo)
			Exit Sub
		End If
		' Records are handled until end of file; a key not listed below matches no Case and is
		' skipped without error.
		Do Until EOF(FileNo)
            ' Pumps pending window messages once per record so the form keeps responding during a
            ' long file, which also lets other UI events run partway through the load.
            System.Windows.Forms.Application.DoEvents()
            'データ取込み
            Str = LineInput(FileNo)
            SeparateReadStrDev(Str, Work, StrBuf) '文字列をセパレート
			' Work(0) is the full dotted key such as EnvController.MaxSpeed; every branch converts
			' StrBuf to the field's type.
			Token = Work(0)
			Select Case Token
				Case "DeviceList.Enable" '使用フラグ
					DeviceList.Enable(DevNo) = CBool(StrBuf)
				' Dev_kind decides which environment table the device uses: 1 takes Env from
				' EnvController.Get_Num, 2 from EnvKeisoku and 3 from EnvSeigyo; any other value
				' leaves Dev_Env(DevNo) as it was.
				Case "DeviceList.Dev_kind" '装置種類
					DeviceList.Dev_kind(DevNo) = CShort(StrBuf)
					Select Case DeviceList.Dev_kind(DevNo)
						Case 1
							DeviceList.Dev_Env(DevNo) = EnvController.Get_Num
						Case 2
							DeviceList.Dev_Env(DevNo) = EnvKeisoku.Get_Num
						Case 3
							DeviceList.Dev_Env(DevNo) = EnvSeigyo.Get_Num
					End Select
					' Env is a local that starts at 0 on every call, so the Dev_kind record must
					' come before any environment, GraphicAxisCtl or EnvExtDev record; records
					' placed earlier are written to entry 0.
					Env = DeviceList.Dev_Env(DevNo)
				Case "DeviceList.Dev_Mark" '装置マーク
					DeviceList.Dev_Mark(DevNo) = CShort(StrBuf)
				Case "DeviceList.Dev_Name" '装置名称
					DeviceList.Dev_Name(DevNo) = StrBuf
				Case "DeviceList.Dev_IF" 'インターフェイス
					DeviceList.Dev_IF(DevNo) = CShort(StrBuf)
                Case "DeviceList.Dev_No" '接続先
                    DeviceList.Dev_No(DevNo) = CShort(StrBuf)
                Case "DeviceList.Dev_Alias" 'エイリアス
                    DeviceList.Dev_Alias(DevNo) = StrBuf
                Case "DeviceList.Dev_USBType" 'Dev_USBTypeのセット
                    DeviceList.Dev_USBType(DevNo) = CShort(StrBuf)

                ' Controller records without a Work(2) index apply to the whole controller at Env;
                ' those that read Work(2) are per axis.
                Case "EnvController.Enable" '使用フラグ
					EnvController.Enable(Env) = CBool(StrBuf)
				Case "EnvController.ControllerType" 'コントローラタイプ
					EnvController.ControllerType(Env) = CShort(StrBuf)
				Case "EnvController.AxisNum" '軸数
					EnvController.AxisNum(Env) = CShort(StrBuf)
				Case "EnvController.Connect" '接続フラグ
					' Work(2) supplies the axis index: with Work(0) EnvController.Connect, Work(2)
					' "2" and StrBuf "True", the result is EnvController.Connect(Env, 2) = True; a
					' non-numeric Work(2) goes to ErrExit.
					k = CShort(Work(2))
					EnvController.Connect(Env, k) = CBool(StrBuf)
				Case "EnvController.AxisName" '軸名
					k = CShort(Work(2))
					EnvController.AxisName(Env, k) = StrBuf
				' MaxSpeed, MinSpeed and RateSpeed use CInt, so a value such as 50000 is accepted,
				' while CShort fields such as Range overflow above 32767 and end the load.
				Case "EnvController.MaxSpeed" '原点セット後MaxSpeed
					k = CShort(Work(2))
					EnvController.MaxSpeed(Env, k) = CInt(StrBuf)
				Case "EnvController.MinSpeed" '原点セット後MinSpeed
					k = CShort(Work(2))
					EnvController.MinSpeed(Env, k) = CInt(StrBuf)
				Case "EnvController.RateSpeed" '原点セット後RateSpeed
					k = CShort(Work(2))
					EnvController.RateSpeed(Env, k) = CInt(StrBuf)
				Case "EnvController.Range" '原点を原点からのレンジ
					k = CShort(Work(2))
					EnvController.Range(Env, k) = CShort(StrBuf)
				Case "EnvController.PulseRate" '１パルスに対する距離　2高速が変わったので単精度から倍精度に変更
					k = CShort(Work(2))
					EnvController.PulseRate(Env, k) = CDbl(StrBuf)
				Case "EnvController.Unit" '単位
					k = CShort(Work(2))
					EnvController.Unit(Env, k) = StrBuf
				Case "EnvController.DefaultPulse" 'デフォルトの基本パレス　2高速が変わったので単精度から倍精度に変更
					k = CShort(Work(2))
					EnvController.DefaultPulse(Env, k) = CDbl(StrBuf)
				' Speed1 to Speed4 are stored as raw text, so these records cannot raise a
				' conversion error.
				Case "EnvController.Speed1" '低速
					k = CShort(Work(2))
					EnvController.Speed1(Env, k) = StrBuf
				Case "EnvController.Speed2" '中速
					k = CShort(Work(2))
					EnvController.Speed2(Env, k) = StrBuf
				Case "EnvController.Speed3" '高速
					k = CShort(Work(2))
					EnvController.Speed3(Env, k) = StrBuf
				Case "EnvController.Speed4" '超高速
					k = CShort(Work(2))
					EnvController.Speed4(Env, k) = StrBuf
				Case "EnvController.RevDiv" '分解能
					k = CShort(Work(2))
					EnvController.RevDiv(Env, k) = CShort(StrBuf)
				Case "EnvController.Resolution"
					k = CShort(Work(2))
					EnvController.Resolution(Env, k) = CSng(StrBuf)
				Case "EnvController.LsLev" '原点用センサーレベル
					k = CShort(Work(2))
					EnvController.LsLev(Env, k) = CBool(StrBuf)
				Case "EnvController.RevOrigin" '原点復帰方向
					k = CShort(Work(2))
					EnvController.RevOrigin(Env, k) = CBool(StrBuf)
				' Hosei, AnsMode, the timeouts and the check fields apply per controller and
				' ignore Work(2).
				Case "EnvController.Hosei" 'バックラッシュ補正
					EnvController.Hosei(Env) = CDbl(StrBuf)
				Case "EnvController.AnsMode" '絶対・相対モード
					EnvController.AnsMode(Env) = CBool(StrBuf)
				Case "EnvController.StopTimeOut" 'コントローラ停止待ち時間
					EnvController.StopTimeOut(Env) = CShort(StrBuf)
				Case "EnvController.CmdTimeOut" 'コントローラコマンド待ち時間
					EnvController.CmdTimeOut(Env) = CShort(StrBuf)
				Case "EnvController.Test_Str" '確認コマンド
					EnvController.Test_Str(Env) = StrBuf
				Case "EnvController.Check_Mode" '返信値チェックモード
					EnvController.Check_Mode(Env) = CShort(StrBuf)
				Case "EnvController.Check_Str" '正常確認文字列
					EnvController.Check_Str(Env) = StrBuf
				Case "EnvController.Pitch" '制御中微速度
					k = CShort(Work(2))
					EnvController.Pitch(Env, k) = CDbl(StrBuf)
				Case "EnvController.Dist" '制御中微移動量
					k = CShort(Work(2))
					EnvController.Dist(Env, k) = CDbl(StrBuf)
				Case "EnvController.Turn" '制御中微回転数
					k = CShort(Work(2))
					EnvController.Turn(Env, k) = CShort(StrBuf)
				Case "EnvController.SetPos" '制御中値設定
					k = CShort(Work(2))
					EnvController.SetPos(Env, k) = CBool(StrBuf)
				Case "EnvController.Sync" '制御中移動距離同期
					k = CShort(Work(2))
					EnvController.Sync(Env, k) = CBool(StrBuf)
				Case "EnvController.Trigger" 'トリガー制御
					EnvController.Trigger(Env) = CBool(StrBuf)
				Case "EnvController.IOsign" 'I/O信号論理設定
					EnvController.IOsign(Env) = CShort(StrBuf)
				Case "EnvController.IOmode" 'I/Oモード
					EnvController.IOmode(Env) = CBool(StrBuf)
				Case "EnvController.ExePoint" '実行データテーブル
					k = CShort(Work(2))
					EnvController.ExePoint(Env, k) = CInt(StrBuf)
				Case "EnvController.ExeCurrent" 'データテーブルツリー位置移動
					k = CShort(Work(2))
					EnvController.ExeCurrent(Env, k) = CInt(StrBuf)
				Case "EnvController.ExeTurn" '現在位置値
					k = CShort(Work(2))
					EnvController.ExeTurn(Env, k) = CShort(StrBuf)
				Case "EnvController.ExeDir" '現在回転数
					k = CShort(Work(2))
					EnvController.ExeDir(Env, k) = CBool(StrBuf)
				Case "EnvController.ExeBit" '移動判定
					EnvController.ExeBit(Env) = CShort(StrBuf)
				Case "EnvController.ExeIniPos" '制御開始位置
					k = CShort(Work(2))
					EnvController.ExeIniPos(Env, k) = CDbl(StrBuf)
				Case "EnvController.ExeCPos" '制御中現在位置
					k = CShort(Work(2))
					EnvController.ExeCPos(Env, k) = CDbl(StrBuf)
				Case "EnvController.Hokan" '制御中補間フラグ
					EnvController.Hokan(Env) = CBool(StrBuf)
				Case "EnvController.ECC_ActorType"
					k = CShort(Work(2))
					EnvController.ECC_ActorType(Env, k) = CInt(StrBuf)
				Case "EnvController.ECC_AxisHz"
					k = CShort(Work(2))
					EnvController.ECC_AxisHz(Env, k) = CInt(StrBuf)
				Case "EnvController.ECC_AxisVolt"
					k = CShort(Work(2))
					EnvController.ECC_AxisVolt(Env, k) = CInt(StrBuf)
				Case "EnvController.FC911_Type"
					k = CShort(Work(2))
					EnvController.FC911_Type(Env, k) = CInt(StrBuf)
				' Measurement records all apply to the whole entry at Env and never read Work(2);
				' the file key Read_End_Str is stored in the field ReadEndStr.
				Case "EnvKeisoku.Enable"
					EnvKeisoku.Enable(Env) = CBool(StrBuf)
				Case "EnvKeisoku.Wrt_Str"
					EnvKeisoku.Wrt_Str(Env) = StrBuf
				Case "EnvKeisoku.Red_Str"
					EnvKeisoku.Red_Str(Env) = StrBuf
				Case "EnvKeisoku.Data_Div"
					EnvKeisoku.Data_Div(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Edit_Enable"
					EnvKeisoku.Edit_Enable(Env) = CBool(StrBuf)
				Case "EnvKeisoku.Edit_Start"
					EnvKeisoku.Edit_Start(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Edit_Length"
					EnvKeisoku.Edit_Length(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Retry_Num"
					EnvKeisoku.Retry_Num(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Retry_Interval"
					EnvKeisoku.Retry_Interval(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Dummy_Num"
					EnvKeisoku.Dummy_Num(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Test_Str"
					EnvKeisoku.Test_Str(Env) = StrBuf
				Case "EnvKeisoku.Check_Mode"
					EnvKeisoku.Check_Mode(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Check_Str"
					EnvKeisoku.Check_Str(Env) = StrBuf
				Case "EnvKeisoku.Sep_Str"
					EnvKeisoku.Sep_Str(Env) = StrBuf
				Case "EnvKeisoku.Read_Wait"
					EnvKeisoku.Read_Wait(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Read_End_Str"
					EnvKeisoku.ReadEndStr(Env) = StrBuf
				Case "EnvKeisoku.Read_End_Kaisu"
					EnvKeisoku.Read_End_Kaisu(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Repeat_Type"
					EnvKeisoku.Repeat_Type(Env) = CShort(StrBuf)
				Case "EnvKeisoku.Write_Wait"
					EnvKeisoku.Write_Wait(Env) = CShort(StrBuf)

                ' Control-device records likewise take only Env as their index.
                Case "EnvSeigyo.Enable" 'enable
                    EnvSeigyo.Enable(Env) = CBool(StrBuf)
                Case "EnvSeigyo.Wrt_Str" 'writespec
                    EnvSeigyo.Wrt_Str(Env) = StrBuf
                Case "EnvSeigyo.Red_Str" 'readspce
                    EnvSeigyo.Red_Str(Env) = StrBuf
                Case "EnvSeigyo.Wait_Time" 'waitspace
                    EnvSeigyo.Wait_Time(Env) = CShort(StrBuf)
                Case "EnvSeigyo.Test_Str" 'testcommand
                    EnvSeigyo.Test_Str(Env) = StrBuf
                Case "EnvSeigyo.Check_Mode" 'returncheckmode
                    EnvSeigyo.Check_Mode(Env) = CShort(StrBuf)
                Case "EnvSeigyo.Check_Str" 'returncheckstr
                    EnvSeigyo.Check_Str(Env) = StrBuf
                Case "EnvSeigyo.Rcv_Mode" '制御応答可否フラグ
                    EnvSeigyo.Rcv_Mode(Env) = CBool(StrBuf)

                ' For interface records Work(2) holds a property name instead of an index, and the
                ' value goes into scratch RSobj1 rather than a live port.
                Case "RSobj" 'RS232C
                    Token = Work(2)
                    Select Case Token
                        Case "ComPort"
                            RSobj1.CommPort = CShort(StrBuf)
                        Case "DTREnable"
                            RSobj1.DTREnable = CBool(StrBuf)
                        Case "EOFEnable"
                            RSobj1.EOFEnable = CBool(StrBuf)
                        Case "Handshaking"
                            RSobj1.Handshaking = CShort(StrBuf)
                        Case "InBufferSize"
                            RSobj1.InBufferSize = CShort(StrBuf)
                        Case "InputMode"
                            RSobj1.IO_InputMode = CShort(StrBuf)
                        Case "NullDiscard"
                            RSobj1.NullDiscard = CBool(StrBuf)
                        Case "OutBufferSize"
                            RSobj1.OutBufferSize = CShort(StrBuf)
                        Case "ParityReplace"
                        Case "RThreshold"
                            RSobj1.RThreshold = CShort(StrBuf)
                        Case "RTSEnable"
                            RSobj1.RTSEnable = CBool(StrBuf)
                        Case "Baudrate"
                            RSobj1.Baudrate = CInt(StrBuf)
                        Case "Parity"
                            RSobj1.Parity = CInt(StrBuf)
                        Case "DataBit"
                            RSobj1.DataBit = CInt(StrBuf)
                        Case "StopBit"
                            RSobj1.StopBit = CInt(StrBuf)
                        Case "Delimiter"
                            State = StrBuf
                            ' The words CRLF, CR and LF become control characters, so the value CR
                            ' yields vbCr, a single carriage return; any other value is used as
                            ' the literal delimiter text.
                            Select Case State
                                Case "CRLF"
                                    RSobj1.Delimiter = vbCrLf
                                Case "CR"
                                    RSobj1.Delimiter = vbCr
                                Case "LF"
                                    RSobj1.Delimiter = vbLf
                                Case Else
                                    RSobj1.Delimiter = StrBuf
                            End Select
                        Case "TimeOut"
                            RSobj1.TimeOut = CShort(StrBuf)
                        Case "BinDlm"
                            RSobj1.BinDlm = StrBuf
                        Case "BinDlmVal"
                            ' CByte accepts only 0 to 255; a value such as 300 overflows and goes
                            ' to ErrExit.
                            RSobj1.BinDlmVal = CByte(StrBuf)
                    End Select

                Case "GPobj" 'GPIB
                    Token = Work(2)
                    Select Case Token
                        Case "Address"
                            GPobj1.Address = CShort(StrBuf)
                        Case "Index"
                            GPobj1.Index = CShort(StrBuf)
                        Case "Address2"
                            GPobj1.Address2 = CShort(StrBuf)
                        Case "TimeOut"
                            GPobj1.TimeOut = CShort(StrBuf)
                        Case "EOI"
                            GPobj1.EOI = CBool(StrBuf)
                        Case "EOS"
                            GPobj1.EOS = CShort(StrBuf)
                        Case "Delimiter"
                            ' Same delimiter mapping as the RS-232C branch.
                            Tstr = StrBuf
                            Select Case Tstr
                                Case "CRLF"
                                    GPobj1.Delimiter = vbCrLf
                                Case "CR"
                                    GPobj1.Delimiter = vbCr
                                Case "LF"
                                    GPobj1.Delimiter = vbLf
                                Case Else
                                    GPobj1.Delimiter = StrBuf
                            End Select
                    End Select

                Case "USBobj" 'USB
                    Token = Work(2)
                    Select Case Token
                        Case "ID"
                            'V1.5.4hから
                            'ECCの場合IDには0を入れておく
                            USBobj1.ID = CShort(StrBuf)
                        Case "TimeOut"
                            USBobj1.TimeOut = CShort(StrBuf)
                    End Select

                Case "LANobj" 'LAN
                    Token = Work(2)
                    Select Case Token
                        Case "RemoteHost"
                            LANobj1.Host = StrBuf
                        Case "RemotePort"
                            LANobj1.PortNum = CInt(StrBuf)
                        Case "TimeOut"
                            LANobj1.TimeOut = CInt(StrBuf)
                        Case "Delimiter"
                            ' Same delimiter mapping again, applied to the scratch LAN object.
                            State = StrBuf
                            Select Case State
                                Case "CRLF"
                                    LANobj1.Delimiter = vbCrLf
                                Case "CR"
                                    LANobj1.Delimiter = vbCr
                                Case "LF"
                                    LANobj1.Delimiter = vbLf
                                Case Else
                                    LANobj1.Delimiter = StrBuf
                            End Select
                    End Select

                'グラフィック制御軸
                Case "GraphicAxisCtl.Enable"
                    ' Graphic axis settings share the Env index of the environment entry; Axis,
                    ' Area and Dir read a per-axis index from Work(2), and the Dir key is stored
                    ' in AxisDir.
                    GraphicAxisCtl.Enable(Env) = CBool(StrBuf)
                Case "GraphicAxisCtl.AxisCtlType"
                    GraphicAxisCtl.AxisCtlType(Env) = CBool(StrBuf)
                Case "GraphicAxisCtl.Axis"
                    k = CShort(Work(2))
                    GraphicAxisCtl.Axis(Env, k) = CShort(StrBuf)
                Case "GraphicAxisCtl.Area"
                    k = CShort(Work(2))
                    GraphicAxisCtl.Area(Env, k) = CDbl(StrBuf)
                Case "GraphicAxisCtl.Grid"
                    GraphicAxisCtl.Grid(Env) = CBool(StrBuf)
                Case "GraphicAxisCtl.Dir"
                    k = CShort(Work(2))
                    GraphicAxisCtl.AxisDir(Env, k) = CBool(StrBuf)
                Case "GraphicAxisCtl.GridInterval"
                    GraphicAxisCtl.GridInterval(Env) = CDbl(StrBuf)
                Case "GraphicAxisCtl.Snap"
                    GraphicAxisCtl.Snap(Env) = CBool(StrBuf)
                Case "GraphicAxisCtl.MemoryNum"
                    GraphicAxisCtl.MemoryNum(Env) = CShort(StrBuf)
                Case "GraphicAxisCtl.GridColor"
                    GraphicAxisCtl.GridColor(Env) = CInt(StrBuf)
                Case "GraphicAxisCtl.GridJikuColor"
                    GraphicAxisCtl.GridJikuColor(Env) = CInt(StrBuf)
                Case "GraphicAxisCtl.AreaBackColor"
                    GraphicAxisCtl.AreaBackColor(Env) = CInt(StrBuf)

                '外部機器
                Case "EnvExtDev.Enable"
                    ' External-device entries are also indexed by Env.
                    EnvExtDev.Enable(Env) = CBool(StrBuf)

            End Select
        Loop
		' Closing here means the file is not held open while a message box below waits for the
		' user.
		FileClose(FileNo)

		'既に同一の接続先が登録されているかをチェック
		With DeviceList
			ComChkFlag = True
			' Scans rows 1 to 32 except DevNo; only enabled rows count, and the first row with the
			' same Dev_IF and Dev_No ends the scan, so at most one question is asked.
			For i = 1 To 32
				If i <> DevNo Then
					If .Enable(i) Then
						If .Dev_IF(i) = .Dev_IF(DevNo) And .Dev_No(i) = .Dev_No(DevNo) Then
							' The existing row's Dev_State is copied before the question, so the
							' loaded device shares that state whether or not the user agrees to
							' overwrite.
							.Dev_State(DevNo) = .Dev_State(i)
							If Language Then
								ans = MsgBox("インターフェイス、接続先は既に使用されています。通信設定を上書きしますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title)
							Else
								ans = MsgBox("The interface and the port are already used. Is a communication setup overwritten?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title)
							End If
							' Answering No keeps the shared port object's current settings, while
							' the device and environment values read above stay in place.
							If ans = MsgBoxResult.No Then ComChkFlag = False
							Exit For
						End If
					End If
				End If
			Next
			' Dev_IF 1 copies the RS-232C settings, 2 GPIB, 3 USB and 4 LAN; the shared slot is
			' chosen by Dev_No, and any other Dev_IF value copies nothing.
			If ComChkFlag = True Then
                Select Case .Dev_IF(DevNo)
                    Case 1
                        ' The port is closed before its settings are replaced and is not reopened
                        ' in this method.
                        StdCommModule.RSobj(.Dev_No(DevNo)).SGIOClose()
                        StdCommModule.RSobj(.Dev_No(DevNo)).CommPort = RSobj1.CommPort
                        StdCommModule.RSobj(.Dev_No(DevNo)).DTREnable = RSobj1.DTREnable
                        StdCommModule.RSobj(.Dev_No(DevNo)).EOFEnable = RSobj1.EOFEnable
                        StdCommModule.RSobj(.Dev_No(DevNo)).Handshaking = RSobj1.Handshaking
                        StdCommModule.RSobj(.Dev_No(DevNo)).InBufferSize = RSobj1.InBufferSize
                        StdCommModule.RSobj(.Dev_No(DevNo)).IO_InputMode = RSobj1.IO_InputMode
                        StdCommModule.RSobj(.Dev_No(DevNo)).NullDiscard = RSobj1.NullDiscard
                        StdCommModule.RSobj(.Dev_No(DevNo)).OutBufferSize = RSobj1.OutBufferSize
                        StdCommModule.RSobj(.Dev_No(DevNo)).ParityReplace = RSobj1.ParityReplace
                        StdCommModule.RSobj(.Dev_No(DevNo)).RThreshold = RSobj1.RThreshold
                        StdCommModule.RSobj(.Dev_No(DevNo)).RTSEnable = RSobj1.RTSEnable
                        StdCommModule.RSobj(.Dev_No(DevNo)).Baudrate = RSobj1.Baudrate
                        StdCommModule.RSobj(.Dev_No(DevNo)).Parity = RSobj1.Parity
                        StdCommModule.RSobj(.Dev_No(DevNo)).DataBit = RSobj1.DataBit
                        StdCommModule.RSobj(.Dev_No(DevNo)).StopBit = RSobj1.StopBit
                        StdCommModule.RSobj(.Dev_No(DevNo)).Delimiter = RSobj1.Delimiter
                        StdCommModule.RSobj(.Dev_No(DevNo)).TimeOut = RSobj1.TimeOut
                        StdCommModule.RSobj(.Dev_No(DevNo)).BinDlm = RSobj1.BinDlm
                        StdCommModule.RSobj(.Dev_No(DevNo)).BinDlmVal = RSobj1.BinDlmVal
                    Case 2
                        ' GPIB closes only when IO_Open_State reports the object open, then
                        ' overwrites the address, timeout and termination settings.
                        If StdCommModule.GPobj(.Dev_No(DevNo)).IO_Open_State Then StdCommModule.GPobj(.Dev_No(DevNo)).SGIOClose()
                        StdCommModule.GPobj(.Dev_No(DevNo)).Address = GPobj1.Address
                        StdCommModule.GPobj(.Dev_No(DevNo)).Index = GPobj1.Index
                        StdCommModule.GPobj(.Dev_No(DevNo)).Address2 = GPobj1.Address2
                        StdCommModule.GPobj(.Dev_No(DevNo)).TimeOut = GPobj1.TimeOut
                        StdCommModule.GPobj(.Dev_No(DevNo)).EOI = GPobj1.EOI
                        StdCommModule.GPobj(.Dev_No(DevNo)).EOS = GPobj1.EOS
                        StdCommModule.GPobj(.Dev_No(DevNo)).Delimiter = GPobj1.Delimiter
                    Case 3
                        'V1.5.4kから
                        'ECCかそれ以外かの判定
                        If .Dev_Mark(DevNo) = 76 Then
                            ' When Dev_Mark is 76, any existing object in the slot is closed and
                            ' replaced by a new SGUSBECC whose ECC_DeviceNo is the same Dev_No;
                            ' the ID and TimeOut read from the file are not applied in this case.
                            If StdCommModule.USBobj(.Dev_No(DevNo)) IsNot Nothing Then StdCommModule.USBobj(.Dev_No(DevNo)).SGIOClose()
                            StdCommModule.USBobj(.Dev_No(DevNo)) = New SGUSBECC
                            StdCommModule.USBobj(.Dev_No(DevNo)).ECC_DeviceNo = .Dev_No(DevNo)
                        Else
                            ' For any other mark the object already in the slot is reused: it is
                            ' closed and then given the ID and TimeOut from the file.
                            StdCommModule.USBobj(.Dev_No(DevNo)).SGIOClose()
                            StdCommModule.USBobj(.Dev_No(DevNo)).ID = USBobj1.ID
                            StdCommModule.USBobj(.Dev_No(DevNo)).TimeOut = USBobj1.TimeOut
                        End If
                    Case 4
                        StdCommModule.LANobj(.Dev_No(DevNo)).SGIOClose()
                        ' The old LAN object is closed and a fresh SGLAN takes the slot, so only
                        ' Host, PortNum, TimeOut and Delimiter carry over and any other state on
                        ' the old object is dropped.
                        StdCommModule.LANobj(.Dev_No(DevNo)) = New SGLAN
                        StdCommModule.LANobj(.Dev_No(DevNo)).Host = LANobj1.Host
                        StdCommModule.LANobj(.Dev_No(DevNo)).PortNum = LANobj1.PortNum
                        StdCommModule.LANobj(.Dev_No(DevNo)).TimeOut = LANobj1.TimeOut
                        StdCommModule.LANobj(.Dev_No(DevNo)).Delimiter = LANobj1.Delimiter
                End Select
            End If
        End With
        ' The normal path leaves before the handler; the file was already closed after the loop.
        Exit Sub
' Reached from any runtime error after On Error GoTo, including one in the copy phase after the
' file was closed.
ErrExit:
        If Language Then
            MsgBox("装置ファイルの読み込みでエラーが発生しました。" & vbCrLf & _
                   vbCrLf & _
                   "(ReadDeviceFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("The error occurred in loading a device file." & vbCrLf & _
                   vbCrLf & _
                   "(ReadDeviceFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        ' An error inside the loop would otherwise leave FileNo open.
        FileClose(FileNo)
    End Sub
#End Region
End Class
