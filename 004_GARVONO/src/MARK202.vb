' Builds the text commands for a stage controller with up to MaxAxis axes; each public method only
' returns a string such as "H:1" or "M:W+P100+P200" and sends nothing, so the caller sends it and
' passes any reply back through Get_Coordinate_Value or Get_Stage_Status. Most axis commands share
' one pattern: Axis 0 gives the "W" form covering both axes, 1 to MaxAxis gives that axis number,
' and any other value gives an empty string, which callers must treat as no command. The only
' state is MarkKind, set on construction and exposed through MarkType.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class Mark202
	
	'/ ----- Mark202Type
	Enum Mark202Type
		
		Mark202SP = 6
		Mark202AM = 7
		
	End Enum
	
	'/ ************************************
	'//修正 '2004.04.14
	Private Const MaxAxis As Short = 2
	''' <summary>
	''' Holds a Mark202Type as a Short; the command builders in this class do not read it.
	''' </summary>
	Private MarkKind As Short
	
	Private Sub Class_Initialize_Renamed()
		
		MarkKind = Mark202Type.Mark202SP
		
	End Sub
	
	''' <summary>
	''' Runs Class_Initialize_Renamed so every new instance starts with MarkKind set to Mark202SP.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	'***************************************************
	'// <<<プロパティー公開部分>>>
	'***************************************************
	
	Public Property MarkType() As Mark202Type
		Get
			' Converts the stored Short back to the enum; a value outside Mark202Type set through
			' this property still round-trips unchanged.
			MarkType = CType(MarkKind, Mark202Type)
		End Get
		Set(ByVal Value As Mark202Type)
			MarkKind = Value
		End Set
	End Property
	
	
	Public ReadOnly Property Max_Axis() As Short
		Get
			Max_Axis = MaxAxis
		End Get
	End Property
	
	
	'***************************************************
	'// <<<メソッド公開部分>>>
	'***************************************************
	
	'// <<原点復帰指令>>
	Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			ReturnOrigin = "H:W"
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			ReturnOrigin = "H:" & CStr(Axis)
		Else
			ReturnOrigin = ""
		End If
		
	End Function
	
	'// <<論理原点指令>>
	Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			ReturnLogicalOrigin = "R:W"
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			ReturnLogicalOrigin = "R:" & CStr(Axis)
		Else
			ReturnLogicalOrigin = ""
		End If
		
	End Function
	
	'// <<スタート指令>>
	Public Function Go() As String
		
		Go = "G:"
		
	End Function
	
	'// <<相対移動指令>>
	Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			' Both-axes form: GetAxisDir receives the signed value while Abs supplies the
			' magnitude after "P", so the direction text must come from GetAxisDir; e.g. Value1
			' 100 and value2 -200 give "M:W", GetAxisDir(100), "P100", GetAxisDir(-200), "P200";
			' value3 and value4 are not used in either branch, and Abs of Integer.MinValue throws
			' OverflowException.
			MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(System.Math.Abs(value2))
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			' Single-axis form uses only Value1, e.g. Axis 1 with -50 gives "M:1",
			' GetAxisDir(-50), "P50".
			MoveRelativity = "M:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
		Else
			MoveRelativity = ""
		End If
		
	End Function
	
	'// <<絶対移動指令>>
	Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			' Same layout as MoveRelativity with prefix "A:" instead of "M:".
			MoveAbsolutely = "A:W" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(System.Math.Abs(value2))
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
		Else
			MoveAbsolutely = ""
		End If
		
	End Function
	
	'// <<非常停止指令>>
	Public Function StopStageEmergency() As String
		
		StopStageEmergency = "L:E"
		
	End Function
	
	'// <<減速停止指令>>
	Public Function StopStage(ByRef Axis As Short) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			StopStage = "L:W"
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			StopStage = "L:" & CStr(Axis)
		Else
			StopStage = ""
		End If
		
	End Function
	
	
	'// <<HOLD/FREE指令>>
	Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			' CShort(True) is -1 in VB, so Abs maps True to 1 and False to 0; Axis 0 with Mode
			' True gives "C:W1", and Axis 1 with Mode False gives "C:10".
			FreeHold = "C:W" & CStr(CShort(System.Math.Abs(CShort(Mode))))
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			FreeHold = "C:" & CStr(Axis) & CStr(CShort(System.Math.Abs(CShort(Mode))))
		Else
			FreeHold = ""
		End If
		
	End Function
	
	'// <<低速連続送り指令>>
	Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			' Dir2 only matters here in the both-axes form; the single-axis form uses Dir1 alone.
			Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
		Else
			Jog = ""
		End If
		
	End Function
	
	'// <<運動速度設定指令>>
	Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
		
		' Rejects the whole command with "" if any of the first two speed sets is out of range:
		' Slow and Fast must be 1 to 500000 and Rate 0 to 1000; set 2 is checked even for a
		' single-axis command, and its defaults 1000/5000/200 pass.
		If (Slow1 < 1 Or Slow1 > 500000) Or (Fast1 < 1 Or Fast1 > 500000) Or (Rate1 < 0 Or Rate1 > 1000) Or (Slow2 < 1 Or Slow2 > 500000) Or (Fast2 < 1 Or Fast2 > 500000) Or (Rate2 < 0 Or Rate2 > 1000) Then
			
			Speed = ""
			
		Else
			
			'//修正 2004.04.14
			If Axis = 0 Then
				' Example: Axis 0 with 500, 5000, 100 and the defaults gives
				' "D:WS500F5000R100S1000F5000R200".
				Speed = "D:WS" & CStr(System.Math.Abs(Slow1)) & "F" & CStr(System.Math.Abs(Fast1)) & "R" & CStr(System.Math.Abs(Rate1)) & "S" & CStr(System.Math.Abs(Slow2)) & "F" & CStr(System.Math.Abs(Fast2)) & "R" & CStr(System.Math.Abs(Rate2))
			ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
				Speed = "D:" & CStr(Axis) & "S" & CStr(System.Math.Abs(Slow1)) & "F" & CStr(System.Math.Abs(Fast1)) & "R" & CStr(System.Math.Abs(Rate1))
			Else
				Speed = ""
			End If
			
		End If
		
	End Function
	
	'// <<ステータス1出力指令>>
	Public Function StatusQ() As String
		StatusQ = "Q:"
	End Function
	
	'// <<ステータス2出力指令>>
	Public Function Status2() As String
		Status2 = "!:"
	End Function
	
	'// <<座標値取得関数>>
	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		
		' Parsing is done by inGet_Coordinate_Value; this wrapper only adds the fixed argument 2
		' between the reply and the axis.
		Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axis)
		
	End Function
	
	
	'// <<ステージステータス取得>>
	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		
		' Same wrapper shape as Get_Coordinate_Value, passing 2 with the reply and ACKNumber to
		' inGet_Stage_Status.
		Get_Stage_Status = inGet_Stage_Status(Qstatus, 2, ACKNumber)
		
	End Function
	
	
	'// <<内部情報出力指令>>
	Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
		
		Select Case Func
			
			'// バージョン番号設定指令
			Case InsideInfo.iVersion
				InsideInformation = "?:V"
				
				'// 出力値（パルス）
			Case InsideInfo.iOutputValue
				InsideInformation = "?:O"
				
				'// 移動速度設定値W
			Case InsideInfo.iSettingW
				InsideInformation = "?:W"
				
				'// 移動速度設定値E
			Case InsideInfo.iSettingE
				InsideInformation = "?:E"
				
				'// 移動速度設定値K
			Case InsideInfo.iSettingK
				InsideInformation = "?:K"
				
				'// ｱﾝﾄﾞｳｴｲT方向パルス数設定値
			Case InsideInfo.iPulse
				' Unlike the movement commands, Axis is not range-checked here: any nonzero value,
				' including negatives, is written as given.
				If Axis = 0 Then
					InsideInformation = "?:PW"
				Else
					InsideInformation = "?:P" & CStr(Axis)
				End If
				
				'// 移動速度設定値T
			Case InsideInfo.iSpeed
				If Axis = 0 Then
					InsideInformation = "?:DW"
				Else
					InsideInformation = "?:D" & CStr(Axis)
				End If
				
				'// 相対移動設定値T
			Case InsideInfo.iRelativity
				If Axis = 0 Then
					InsideInformation = "?:MW"
				Else
					InsideInformation = "?:M" & CStr(Axis)
				End If
				
				'// 絶対移動設定値T
			Case InsideInfo.iAbsolutely
				If Axis = 0 Then
					InsideInformation = "?:AW"
				Else
					InsideInformation = "?:A" & CStr(Axis)
				End If
				
				'// メモリスイッチ
			Case InsideInfo.iMemSwich
				' MemNumber is written as its absolute value, so -3 and 3 both give "?:B3".
				InsideInformation = "?:B" & CStr(System.Math.Abs(MemNumber))
				
			' Any other Func value gives "", the same empty result as an invalid axis elsewhere.
			Case Else
				InsideInformation = ""
				
		End Select
		
	End Function
	
	'// <<原点クリア指令>>
	Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			ClearOrigin = "Z:W" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(System.Math.Abs(value2))
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			ClearOrigin = "Z:" & CStr(Axis) & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
		Else
			ClearOrigin = ""
		End If
		
	End Function
	
	'// <<円弧補間指令>>
	Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
		
		' Always the both-axes form with no axis check; the four signed values are written in the
		' order end X, end Y, centre X, centre Y, each as GetAxisDir then "P" and the magnitude.
		MoveCircle = "E:W" & GetAxisDir(EndX) & "P" & CStr(System.Math.Abs(EndX)) & GetAxisDir(EndY) & "P" & CStr(System.Math.Abs(EndY)) & GetAxisDir(CenX) & "P" & CStr(System.Math.Abs(CenX)) & GetAxisDir(CenY) & "P" & CStr(System.Math.Abs(CenY))
		
	End Function
	
	'// <<直線補間指令>>
	Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
		
		MoveLine = "K:W" & GetAxisDir(EndX) & "P" & CStr(System.Math.Abs(EndX)) & GetAxisDir(EndY) & "P" & CStr(System.Math.Abs(EndY))
		
	End Function
	
	'// <<アラームリセット>>
	Public Function ResetAlarm(ByRef Axis As Short) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			ResetAlarm = "U:W"
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			ResetAlarm = "U:" & CStr(Axis)
		Else
			ResetAlarm = ""
		End If
		
	End Function
	
	'// <<ｳｴｲﾄ指令>>
	Public Function Wait(ByRef wTime As Short) As String
		
		' Out-of-range times are not rejected but replaced by 1, so Wait(0) and Wait(3000) both
		' give "W:1" while Wait(100) gives "W:100".
		If (wTime < 1) Or (wTime > 2550) Then
			Wait = "W:1"
		Else
			Wait = "W:" & CStr(wTime)
		End If
		
	End Function
	
	'// <<ﾀｲﾐﾝｸﾞ信号出力指令>>
	Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
		
		' Starts empty so a Func matching no Case returns "" rather than Nothing.
		OutputTrigger = ""
		
		Select Case Func
			
			'// タイミング信号出力TimerONの時    30/04/'98
			Case TriggerFunction.tTimer
				If (Timer_Renamed < 1) Or (Timer_Renamed > 10000) Then
					OutputTrigger = ""
				Else
					OutputTrigger = "T:T" & CStr(Timer_Renamed)
				End If
				
				'// タイミング信号出力PULSEの時
			Case TriggerFunction.tPulse
				' The axis limit here is the literal 2, not MaxAxis; e.g. Axis 1 with Pulse 100
				' gives "T:P1P100", while Pulse 1 gives "".
				If (Axis < 1) Or (Axis > 2) Or (Pulse < 2) Or (Pulse > 30000) Then
					OutputTrigger = ""
				Else
					OutputTrigger = "T:P" & CStr(Axis) & "P" & CStr(Pulse)
				End If
				
				'// タイミング信号出力STOPの時
			Case TriggerFunction.tStop
				OutputTrigger = "T:S"
				
				'// タイミング信号出力OFFの時
			Case TriggerFunction.tOut
				OutputTrigger = "T:M"
				
		End Select
		
	End Function
	
	'// <<分割数セット指令>>
	Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
		
		'//修正 2004.04.14
		If Axis = 0 Then
			' The both-axes branch writes DivNum without Abs after "S:1", e.g. DivNum 2 gives
			' "S:12", the same text the single-axis branch gives for Axis 1 and DivNum 2.
			DivisionCount = "S:1" & CStr(DivNum)
		ElseIf (Axis >= 1) And (Axis <= MaxAxis) Then 
			DivisionCount = "S:" & CStr(Axis) & CStr(System.Math.Abs(DivNum))
		Else
			DivisionCount = ""
		End If
		
	End Function
	
	'// <<入力IO％>>
	Public Function InputIO() As String
		
		InputIO = "I:"
		
	End Function
	
	'// <<出力IO％>>
	Public Function OutputIO(ByRef OutData As Short) As String
		
		'//No.12
		If (OutData < 0) Or (OutData > 15) Then
			OutputIO = "O:0"
		Else
			OutputIO = "O:" & CStr(OutData)
		End If
		
	End Function
	
	'// <<リモート関係指令>>
	Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
		
		Select Case Func
			
			'// リモート
			Case ProgramFunction.Remote
				RemoteControl = "P:R"
				
				'// ホスト
			Case ProgramFunction.Host
				RemoteControl = "P:H"
				
				'// Ｐ指定
			Case ProgramFunction.PgNumber
				' Only programs 1 and 2 are accepted; other numbers give "".
				If (PgNumber < 1) Or (PgNumber > 2) Then
					RemoteControl = ""
				Else
					RemoteControl = "P:P" & CStr(PgNumber)
				End If
				
				'// スタート
			Case ProgramFunction.PgStart
				RemoteControl = "P:S"
				
				'// ｴﾝﾄﾞ
			Case ProgramFunction.PgEnd
				RemoteControl = "P:E"
				
				'// パ－ズ
			Case ProgramFunction.PgPauseOn
				RemoteControl = "P:U0"
				
				'// ア－ルエス
			Case ProgramFunction.PgPauseOff
				RemoteControl = "P:U1"
				
				'// Ｃ０
			Case ProgramFunction.PgCompNo
				RemoteControl = "P:C0"
				
				'// Ｃ１
			Case ProgramFunction.PgCompYes
				RemoteControl = "P:C1"
				
				'// Ｔ０
			Case ProgramFunction.TrgNo
				RemoteControl = "P:T0"
				
				'// Ｔ１
			Case ProgramFunction.TrgYes
				RemoteControl = "P:T1"
				
			Case Else
				RemoteControl = ""
				
		End Select
		
	End Function
	
	'//Ｆコマンド
	Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
		
		Select Case Func
			
			'// プログラムロードアップ
			Case FcmdFunction.Program
				'// アップ
				If Not Load Then
					' PgNumber is not range-checked here, unlike RemoteControl.
					Fcommand = "F:P" & CStr(PgNumber) & "U"
					
					'// ダウン
				Else
					Fcommand = "F:P" & CStr(PgNumber) & "D"
				End If
				
				'// メモリースイッチ
			Case FcmdFunction.MemorySW
				'// ロード
				If Load Then
					Fcommand = "F:MU"
					
					'// セーブ
				Else
					Fcommand = "F:MD"
				End If
				
			Case Else
				Fcommand = ""
				
		End Select
		
	End Function
	
	'// <<メモリースイッチ>>
	Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
		
		' Number and Data are written as given, without range checks or Abs; e.g. 3 and 10 give
		' "B:P3P10".
		MemorySwitch = "B:P" & CStr(Number) & "P" & CStr(Data)
		
	End Function
	
	
	'// <<ロストモーション補正>>
	Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
		
		LostMotionRevision = ""
		
	End Function
	'// <<ステータスＵ出力指令>>
	Public Function StatusU() As String
		
		StatusU = ""
		
	End Function
	
	'// <<アナログ入力出力指令>>
	Public Function Volt() As String
		
		Volt = ""
		
	End Function
	
	'//AD値取得関数
	Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
		
		Get_Volt_Value = ""
		
	End Function
	
	'// <<追跡制御設定>>
	Public Function TrackMode(ByRef Mode As Boolean) As String
		
		TrackMode = ""
		
	End Function
	
	'// 履歴有無
	Public Function Hist() As String
		
		Hist = ""
		
	End Function
End Class
