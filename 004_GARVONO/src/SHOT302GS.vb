' Builds the text command strings for a two-axis stage controller; every method only returns a
' string and sends nothing, so the caller must transmit it and read any reply. Most per-axis
' commands share one pattern: Axis 0 addresses both axes with "W", Axis 1 or 2 addresses that axis
' alone, and any other axis yields an empty string that callers should treat as "send nothing".
' The only instance state is the controller kind, set to SHOT302GS when the object is created, and
' the two reply parsers pass a fixed axis count of 2 to shared helpers.
Option Strict Off
Option Explicit On
Friend Class SHOT302GS
	
	'-------------------列挙の定義--------------------
	Enum SHOT302GSType
		SHOT302GS = 60
	End Enum
	'-----------------定数の定義-----------------------
    Private Const MaxAxis As Short = 2 '軸の数
    '-----------------変数の定義-----------------------
    Private MarkKind As Short '機種区分	
	'------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        ' Runs from the constructor, so MarkType reads SHOT302GS on any new instance until a
        ' caller assigns another value.
        MarkKind = SHOT302GSType.SHOT302GS '機種区分
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
	'=================コントローラー区別関数群=================
	
	'メーカーコードの区別関数
	Public Property MarkType() As SHOT302GSType
		Get
			MarkType = MarkKind
		End Get
		Set(ByVal Value As SHOT302GSType)
			MarkKind = Value
		End Set
	End Property
	'最大軸数の返還関数
	Public ReadOnly Property Max_Axis() As Short
		Get
			' Always 2, the same limit that the range checks of the command builders use.
			Max_Axis = MaxAxis
		End Get
	End Property
	'=================コマンド関数群===========================
	
	'------------------原点復帰-----------------------------------
	Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
		
		' Axis 0 gives "H:W" for both axes, and 1 or 2 gives "H:1" or "H:2".
		If Axis = 0 Then
			'H:W
			ReturnOrigin = "H:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'H:1      H:2
			ReturnOrigin = "H:" & CStr(Axis)
		Else
			ReturnOrigin = "" '範囲外は無視
		End If
		
	End Function
	'---------------------論理原点復帰------------------------------------
	Function ReturnLogicalOrigin(ByRef Axis As Short) As String
		
		If Axis = 0 Then
			'R:W
			ReturnLogicalOrigin = "R:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'R:1  R:2
			ReturnLogicalOrigin = "R:" & CStr(Axis)
		Else
			ReturnLogicalOrigin = "" '範囲外は無視
		End If
	End Function
	'----------------------独立移動スタート---------------------------------
	Function Go() As String
		' Carries no axis or distance; the move data is in the M: or A: strings built below.
		Go = "G:"
	End Function
	'-------------------相対移動-------------------------------------------------
	Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		
		' With Axis 0, Value1 goes to axis 1 and Value2 to axis 2, and value3 and value4 are not
		' read. For example, Axis 1 with Value1 = -500 builds "M:1" & GetAxisDir3(-500) & "P500",
		' because only the magnitude follows "P" and the sign is left to GetAxisDir3.
		If Axis = 0 Then
			'W
			MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(Value2) & "P" & Math.Abs(Value2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1      2
			MoveRelativity = "M:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		Else
			MoveRelativity = "" '範囲外は無視
		End If
	End Function
	'-------------------絶対移動-------------------------------------------------
	Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		' Same layout as MoveRelativity but with the "A:" prefix, so Value1 and Value2 are target
		' positions rather than distances.
		If Axis = 0 Then
			'W
			MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(Value2) & "P" & Math.Abs(Value2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1     2
			MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		Else
			MoveAbsolutely = "" '範囲外は無視
		End If
	End Function
	'-------------------緊急停止----------------------------------------------
	Function StopStageEmergency() As String
		' Takes no axis, unlike StopStage.
		StopStageEmergency = "L:E"
	End Function
	'------------------停止---------------------------------
	Function StopStage(ByRef Axis As Short) As String
		
		If Axis = 0 Then
			'W
			StopStage = "L:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1      2
			StopStage = "L:" & CStr(Axis)
		Else
			StopStage = "" '範囲外は無視
		End If
	End Function
	'--------------------保持開放-------------------------------------
	Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
		
		' CShort(True) is -1 and CShort(False) is 0, so Math.Abs turns Mode into the digit 1 or 0.
		' For example, Axis 2 with Mode True gives "C:21", and Axis 0 with Mode False gives
		' "C:W0".
		If Axis = 0 Then
			'W
			FreeHold = "C:W" & CStr(Math.Abs(CShort(Mode)))
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1      2
			FreeHold = "C:" & CStr(Axis) & CStr(Math.Abs(CShort(Mode)))
		Else
			FreeHold = ""
		End If
	End Function
	'-----------------------------------------------------
	Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
		
		' Each direction flag becomes text through GetAxisDir2; the W form takes Dir1 for axis 1
		' and Dir2 for axis 2, while Dir3 and Dir4 are not read.
		If Axis = 0 Then
			'+      -
			Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1+      1-     2+       2-
			Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
		Else
			Jog = "" '範囲外は無視
		End If
		
	End Function
	'-------------------スピードコマンド------------------------------------
	Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
		
		'注意:この関数ではデフォルト値及びオプションレンジには対応しておりません。
		If (Slow1 < 1 Or Slow1 > 500000) Or (Fast1 < 1 Or Fast1 > 500000) Or (Rate1 < 0 Or Rate1 > 1000) Or (Slow2 < 1 Or Slow2 > 500000) Or (Fast2 < 1 Or Fast2 > 500000) Or (Rate2 < 0 Or Rate2 > 1000) Then
			Speed = "" '範囲外は実行なし
			Exit Function
		End If
		' For example, Axis 0 with 100, 1000, 50 and the defaults gives
		' "D:WS100F1000R50S1000F5000R200". Groups 3 and 4 and Range never reach the string.
		If Axis = 0 Then
			'W
			Speed = "D:WS" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1) & "S" & Math.Abs(Slow2) & "F" & Math.Abs(Fast2) & "R" & Math.Abs(Rate2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1      2
			Speed = "D:" & CStr(Axis) & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
		Else
			Speed = "" '範囲外は実行なし
		End If
		
	End Function
	'------------------------ステータス要求(一般コマンドのみ)---------------------
	Function StatusQ() As String
		StatusQ = "Q:"
	End Function
	'------------------------状態要求(2) ---------------------
	Function Status2() As String
		Status2 = "!:"
	End Function
	'=====================================================================
	'各軸の座標値を返す
	Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		' Passes this controller's axis count of 2 to the shared parser, together with the reply
		' text read after StatusQ.
		Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axis)
	End Function
	'各軸のステータスを返す
	Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		' Passes this controller's axis count of 2 to the shared parser, together with the reply
		' text and the requested ACK position.
		Get_Stage_Status = inGet_Stage_Status(Qstatus, 2, ACKNumber)
	End Function
	'インサイドインフォメーション
	Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
		
		Select Case Func
			Case InsideInfo.iVersion
				InsideInformation = "?:V"
			Case InsideInfo.iOutputValue
				InsideInformation = "?:O"
			Case InsideInfo.iSettingW
				InsideInformation = "?:W"
			Case InsideInfo.iSettingE
				InsideInformation = "?:E"
			Case InsideInfo.iSettingK
				InsideInformation = "?:K"
			Case InsideInfo.iPulse
				' For the per-axis queries, 0 selects "W" and any other value, even outside 1 to
				' 2, is written as its number.
				If Axis = 0 Then
					InsideInformation = "?:PW"
				Else
					InsideInformation = "?:P" & CStr(Axis)
				End If
			Case InsideInfo.iSpeed
				If Axis = 0 Then
					InsideInformation = "?:DW"
				Else
					InsideInformation = "?:D" & CStr(Axis)
				End If
			Case InsideInfo.iRelativity
				If Axis = 0 Then
					InsideInformation = "?:MW"
				Else
					InsideInformation = "?:M" & CStr(Axis)
				End If
			Case InsideInfo.iAbsolutely
				If Axis = 0 Then
					InsideInformation = "?:AW"
				Else
					InsideInformation = "?:A" & CStr(Axis)
				End If
			Case InsideInfo.iMemSwich
				' Math.Abs makes MemNumber -3 produce "?:B3"; Axis is ignored here.
				InsideInformation = "?:B" & CStr(Math.Abs(MemNumber))
			Case Else
				InsideInformation = ""
		End Select
		
	End Function
	'--------------------ゼロ点設定------------------------------------------------
	Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		
		' Uses GetAxisDir rather than GetAxisDir3, with Integer values. For example, Axis 0 with
		' 10 and -20 gives "Z:W" & GetAxisDir(10) & "P10" & GetAxisDir(-20) & "P20".
		If Axis = 0 Then
			'W
			ClearOrigin = "Z:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(Value2) & "P" & Math.Abs(Value2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1      2
			ClearOrigin = "Z:" & CStr(Axis) & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
		Else
			ClearOrigin = "" '範囲外は無視
		End If
	End Function
	'------------------円弧補間---------------------------------------------------
	Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
		' Always addresses both axes. The end point comes first and the centre second, and each is
		' written as GetAxisDir text plus the absolute value, with no range check.
		MoveCircle = "E:W" & GetAxisDir(EndX) & "P" & Math.Abs(EndX) & GetAxisDir(EndY) & "P" & Math.Abs(EndY) & GetAxisDir(CenX) & "P" & Math.Abs(CenX) & GetAxisDir(CenY) & "P" & Math.Abs(CenY)
	End Function
	'------------------直線補間---------------------------------------------------
	Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
		MoveLine = "K:W" & GetAxisDir(EndX) & "P" & Math.Abs(EndX) & GetAxisDir(EndY) & "P" & Math.Abs(EndY)
	End Function
	'------------------------アラームリセット--------------------------------
	Function ResetAlarm(ByRef Axis As Short) As String
		
		If Axis = 0 Then
			'W
			ResetAlarm = "U:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1      2
			ResetAlarm = "U:" & CStr(Axis)
		Else
			ResetAlarm = "" '範囲外は無視
		End If
	End Function
	'--------------------------ウエイトコマンド------------------------------
	Function Wait(ByRef wTime As Short) As String
		' Out-of-range times are not rejected but replaced by 1, so 0 or 3000 both give "W:1".
		If wTime < 1 Or wTime > 2550 Then
			Wait = "W:1" '1から2550
		Else
			Wait = "W:" & CStr(wTime)
		End If
	End Function
	'----------------------細分化数------------------------------
	Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
		
		If Axis = 0 Then
			'W
			DivisionCount = "S:1" & CStr(DivNum)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			'1      2
			DivisionCount = "S:" & CStr(Axis) & CStr(Math.Abs(DivNum))
		Else
			DivisionCount = "" '範囲外は無視
		End If
	End Function
	'------------------------ナノコーダーパルス------------------------------
	Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
		
		' Preset so that a Func value not listed below returns an empty string.
		OutputTrigger = ""
		Select Case Func
			Case TriggerFunction.tTimer
				' A timer value outside 1 to 10000 gives an empty string, as does an axis outside
				' 1 to 2 or a pulse count outside 2 to 30000 in the pulse case.
				If Timer_Renamed < 1 Or Timer_Renamed > 10000 Then
					OutputTrigger = ""
				Else
					OutputTrigger = "T:T" & CStr(Timer_Renamed)
				End If
			Case TriggerFunction.tPulse
				If Axis < 1 Or Axis > 2 Then
					OutputTrigger = ""
				ElseIf Pulse < 2 Or Pulse > 30000 Then 
					OutputTrigger = ""
				Else
					OutputTrigger = "T:P" & CStr(Axis) & "P" & CStr(Pulse)
				End If
			Case TriggerFunction.tStop
				OutputTrigger = "T:S"
			Case TriggerFunction.tOut
				OutputTrigger = "T:M"
		End Select
		
	End Function
	'-----------------------外部入力INPUT------------------------------------------------
	Function InputIO() As String
		InputIO = "I:"
	End Function
	'-----------------------外部出力OUTPUT------------------------------------------------
	Function OutputIO(ByRef OutData As Short) As String
		' Accepts 0 to 15, the range of four output bits; any other value is replaced by 0 rather
		' than rejected.
		If OutData < 0 Or OutData > 15 Then
			OutputIO = "O:0"
		Else
			OutputIO = "O:" & CStr(OutData)
		End If
	End Function
	'--------------------------コントロールコマンド--------------------------------
	Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
		
		Select Case Func
			Case ProgramFunction.Remote
				'    R
				RemoteControl = "P:R"
			Case ProgramFunction.Host
				'    H
				RemoteControl = "P:H"
			Case ProgramFunction.PgNumber
				'    P1     P2
				If PgNumber < 1 Or PgNumber > 2 Then
					RemoteControl = "" '範囲外
				Else
					RemoteControl = "P:P" & CStr(PgNumber)
				End If
			Case ProgramFunction.PgStart
				'   S
				RemoteControl = "P:S"
			Case ProgramFunction.PgEnd
				'   E
				RemoteControl = "P:E"
			Case ProgramFunction.PgPauseOn
				'   U0
				RemoteControl = "P:U0"
			Case ProgramFunction.PgPauseOff
				'   U1
				RemoteControl = "P:U1"
			Case ProgramFunction.PgCompNo
				'  C0
				RemoteControl = "P:C0"
			Case ProgramFunction.PgCompYes
				'  C1
				RemoteControl = "P:C1"
			Case ProgramFunction.TrgNo
				'  T0
				RemoteControl = "P:T0"
			Case ProgramFunction.TrgYes
				'  T1
				RemoteControl = "P:T1"
			Case Else
				RemoteControl = ""
		End Select
		
	End Function
	'------------------------ファイルコマンド--------------------------------
	Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
		
		Select Case Func
			Case FcmdFunction.Program
				'   P1U/D     P2U/D
				If Not Load Then
					Fcommand = "F:P" & CStr(PgNumber) & "U"
				Else
					Fcommand = "F:P" & CStr(PgNumber) & "D"
				End If
			Case FcmdFunction.MemorySW
				'    MU/MD
				If Load Then
					Fcommand = "F:MU"
				Else
					Fcommand = "F:MD"
				End If
			Case Else
				Fcommand = ""
		End Select
		
	End Function
	'-----------------------メモリースイッチ------------------------------------------------
	Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
		' Number and Data are written as given, with no range check.
		MemorySwitch = "B:P" & CStr(Number) & "P" & CStr(Data) '1から8
	End Function
	'-------------------ロストモーションリビジョン----------自動実行中変更不可----------------------------------------
	Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
		LostMotionRevision = ""
	End Function
	'--------------------------------------------------
	Function StatusU() As String
		StatusU = ""
	End Function
	'--------------------------------------------------
	Function Volt() As String
		Volt = ""
	End Function
	'--------------------------------------------------
	Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
		Get_Volt_Value = ""
	End Function
	'--------------------------------------------------
	Function TrackMode(ByRef Mode As Boolean) As String
		TrackMode = ""
	End Function
	'--------------------------------------------------
	Function Hist() As String
		Hist = ""
	End Function
	'===============================================================
End Class
