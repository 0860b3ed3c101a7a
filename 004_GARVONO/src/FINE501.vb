''' <summary>
''' Builds text commands for a one-axis stage controller and reads values back out of its replies;
''' each method only returns a string, and the caller sends it and collects the reply. The shared
''' rule is the axis argument: 0 selects the "W" form, 1 to MaxAxis selects the numbered form, and
''' any other value gives an empty string. Reply parsing for coordinates and status goes to the
''' module functions inGet_Coordinate_Value and inGet_Stage_Status with an axis count of 1. MarkKind
''' is the only mutable state, set to 31 when the object is created.
''' </summary>
Friend Class FINE501

	Private Const MaxAxis As Short = 1
	''' <summary>
	''' Type code reported through MarkType; the constructor sets it to FINE501Type.FINE501, and the
	''' setter can replace it with any value of that enum.
	''' </summary>
	Private MarkKind As Short
	Enum FINE501Type
		FINE501 = 31
	End Enum

	''' <summary>
	''' Runs only from New, so every new instance starts with MarkKind = 31 before any caller can
	''' read MarkType.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		MarkKind = FINE501Type.FINE501
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Public Property MarkType() As FINE501Type
		Set(ByVal Value As FINE501Type)
			MarkKind = Value
		End Set
		Get
			MarkType = MarkKind
		End Get
	End Property

	''' <summary>
	''' Lets callers bound the axis numbers they pass; with MaxAxis = 1, only axes 0 and 1 give
	''' non-empty commands here.
	''' </summary>
	Public ReadOnly Property Max_Axis() As Short
		Get
			Max_Axis = MaxAxis
		End Get
	End Property

	'Measure Homing
	Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
		' Starting empty is what turns an out-of-range axis into "": Axis=1 gives "H:1", Axis=0
		' gives "H:W" and Axis=2 gives "". Dir_Renamed is never read.
		ReturnOrigin = ""
		If Axis = 0 Then
			ReturnOrigin = "H:W"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			ReturnOrigin = "H:" & CStr(Axis)
		End If
	End Function


	Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
		' Follows the same axis rule as ReturnOrigin with the "R:" prefix, so Axis=1 gives "R:1".
		ReturnLogicalOrigin = ""
		If Axis = 0 Then
			ReturnLogicalOrigin = ("R:W")
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			ReturnLogicalOrigin = "R:" & CStr(Axis)
		End If
	End Function


	Public Function Go() As String
		Go = ("G:")
	End Function


	'FUNC MOVE COMMAND RELATIVITY:
	Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
		' Only Value1 is used; Value2 to Value4 are not read. The sign goes through GetAxisDir3
		' and the magnitude follows "P", so Axis=1 with -250 gives "M:1" & GetAxisDir3(-250) &
		' "P250". CStr uses the current culture, so a fractional value may be written with a
		' comma.
		MoveRelativity = ""
		If Axis = 0 Then
			MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			MoveRelativity = "M:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
		End If
	End Function


	Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef Value3 As Double = 0, Optional ByRef Value4 As Double = 0) As String
		' Same layout as MoveRelativity with the "A:" prefix, and again only Value1 is used.
		MoveAbsolutely = ""
		If Axis = 0 Then
			MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
		End If
	End Function


	Public Function StopStageEmergency() As String
		' Takes no axis, unlike StopStage, and always returns "L:E".
		StopStageEmergency = ("L:E")
	End Function


	Public Function StopStage(ByRef Axis As Short) As String
		' Axis 0 gives "L:W"; an axis outside 0 to MaxAxis gives "" rather than a stop command.
		StopStage = ""
		If Axis = 0 Then
			StopStage = ("L:W")
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			StopStage = "L:" & CStr(Axis)
		End If
	End Function


	'FUNC MOVE COMMAND JOG:
	Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
		' Returns "" for every Axis and Mode.
		FreeHold = ""
	End Function


	Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
		' Only Dir1 goes through GetAxisDir2; Dir2 to Dir4 are not read. The + between two Strings
		' concatenates just as & does.
		Jog = ""
		If Axis = 0 Then
			Jog = "J:W"+ GetAxisDir2(Dir1)
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			Jog = "J:" & CStr(Axis)+ GetAxisDir2(Dir1)
		End If
	End Function


	'FUNC GET VALUE STATUS:
	Public Function StatusQ() As String
		StatusQ = ("Q:")
	End Function

	Public Function Status2() As String
		Status2 = ("!:")
	End Function

	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		' Parsing happens in inGet_Coordinate_Value; this passes the raw reply, the axis count 1
		' and the requested axis.
		Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 1, Axis)
	End Function

	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		' Passes the reply, the axis count 1 and ACKNumber to inGet_Stage_Status, which chooses
		' the field.
		Get_Stage_Status = inGet_Stage_Status(Qstatus, 1, ACKNumber)
	End Function

	Public Function InsideInformation(ByRef Func As StdModule.InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
		InsideInformation = ""
		' MemNumber is not read. For iSpeed, a nonzero Axis is not checked against MaxAxis, so
		' Axis=3 still gives "?:D3". Any other Func gives "".
		Select Case Func
			Case StdModule.InsideInfo.iVersion
				InsideInformation = ("?:V")
			Case StdModule.InsideInfo.iSpeed
				If Axis = 0 Then
					InsideInformation = ("?:DW")
				Else
					InsideInformation = "?:D" & CStr(Axis)
				End If
			Case StdModule.InsideInfo.iNmae
				InsideInformation = ("?:N")
			Case Else
				InsideInformation = ""
		End Select
	End Function

	Public Function Fcommand(ByRef Func As StdModule.FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
		' Only MemorySW produces text, "F:MU" when Load is True and "F:MD" otherwise; PgNumber is
		' ignored and every other Func gives "".
		Fcommand = ""
		Select Case Func
		Case StdModule.FcmdFunction.MemorySW
			If Load Then
				Fcommand = "F:MU"
			Else
				Fcommand = "F:MD"
			End If
		End Select
	End Function

	Public Function StatusU() As String
		StatusU = ("U:")
	End Function

	Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
		Dim Buf(4) As Short
		' Defaults to "0", so Axis 0 and any axis above MaxAxis give "0". A valid axis returns
		' Ustatus unchanged, and Buf is not used.
		Get_Volt_Value = CStr(0)
		If Axis < 1 Or Axis > MaxAxis Then
		Else
			Get_Volt_Value = Ustatus
		End If
	End Function

	Public Function Old_Volt() As String
		Old_Volt = ("V:")
	End Function

	Public Function Volt(ByRef Axis As Short) As String
		Volt = ""
		' Same axis rule as StopStage with the "V:" prefix, while Old_Volt sends a bare "V:".
		If Axis = 0 Then
			Volt = "V:W"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			Volt = "V:" & CStr(Axis)
		End If
	End Function

	'FUNC SET TRACK SPEED:
	Public Function TrackMode(ByRef Mode As Boolean) As String
		' The mapping is inverted relative to the Boolean: True gives "K:0" and False gives "K:1".
		If Mode Then
			TrackMode = ("K:0")
		Else
			TrackMode = ("K:1")
		End If
	End Function

	Public Function Hist() As String
		Hist = ("@:")
	End Function

	'FUNC SET SPEED:
	Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, Optional ByRef Fast1 As Integer = 5000, Optional ByRef Rate1 As Integer = 200, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
		' Only Slow1 is checked and written; values outside 1 to 12000 give "". The axis and speed
		' digits are joined without a separator, so Axis=1 with Slow1=800 gives "D:1800S", and
		' Axis=0 gives "D:W800S".
		Speed = ""
		If Slow1 < 1 Or Slow1 > 12000 Then
			Speed = ""
		ElseIf Axis = 0 Then 
			Speed = "D:W" & CStr(Math.Abs(Slow1)) & "S"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			Speed = "D:" & CStr(Axis) & CStr(Math.Abs(Slow1)) & "S"
		End If
	End Function

	'FUNC UP/DOWN LOAD:
	Public Function ExFcommand(ByRef Func As StdModule.FcmdFunction, ByRef Load As StdModule.LoadDir, ByRef PgNumber As StdModule.ProgramNo) As String
		' CStr of the ProgramNo enum writes its numeric value, giving "F:P" + number + "U" or "D".
		' The MemorySW branch ignores PgNumber.
		ExFcommand = ""
		Select Case Func
			Case StdModule.FcmdFunction.Program
				If Load = StdModule.LoadDir.UpLoad Then
					ExFcommand = "F:P" & CStr(PgNumber) & "U"
				Else
					ExFcommand = "F:P" & CStr(PgNumber) & "D"
				End If

			Case StdModule.FcmdFunction.MemorySW
				If Load = StdModule.LoadDir.UpLoad Then
					ExFcommand = "F:MU"
				Else
					ExFcommand = "F:MD"
				End If
		End Select
	End Function

	'SUB RUN/STOP REMOTE FUNC MODE:
	Public Function RemoteControl(ByRef Func As StdModule.ProgramFunction, Optional ByRef PgNumber As StdModule.ProgramNo = StdModule.ProgramNo.Number1) As String
		' PgNumber is used only in the PgNumber case; a Func with no matching Case gives "".
		RemoteControl = ""
		Select Case Func
			Case StdModule.ProgramFunction.Remote
				RemoteControl = ("P:R")

			Case StdModule.ProgramFunction.Host
				RemoteControl = ("P:H")

			Case StdModule.ProgramFunction.PgNumber
				RemoteControl = ("P:P") & CStr(PgNumber)

			Case StdModule.ProgramFunction.PgStart
				RemoteControl = ("P:S")

			Case StdModule.ProgramFunction.PgEnd
				RemoteControl = ("P:E")

			Case StdModule.ProgramFunction.PgPauseOn
				RemoteControl = ("P:U0")

			Case StdModule.ProgramFunction.PgPauseOff
				RemoteControl = ("P:U1")

			Case StdModule.ProgramFunction.PgCompNo
				RemoteControl = ("P:C0")

			Case StdModule.ProgramFunction.PgCompYes
				RemoteControl = ("P:C1")

			Case StdModule.ProgramFunction.TrgNo
				RemoteControl = ("P:T0")

			Case StdModule.ProgramFunction.TrgYes
				RemoteControl = ("P:T1")
		End Select
	End Function

	Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
		' This method and the ones below it through MemorySwitch return "" for every input, so
		' callers get no command text from them.
		LostMotionRevision = ""
	End Function

	Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		ClearOrigin = ""
	End Function

	Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
		MoveCircle = ""
	End Function

	Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
		MoveLine = ""
	End Function

	Public Function ResetAlarm(ByRef Axis As Short) As String
		ResetAlarm = ""
	End Function

	Public Function Wait(ByRef wTime As Short) As String
		Wait = ""
	End Function

	Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
		DivisionCount = ""
	End Function

	Public Function OutputTrigger(ByRef Func As StdModule.TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
		OutputTrigger = ""
	End Function

	Public Function InputIO() As String
		InputIO = ""
	End Function

	Public Function OutputIO(ByRef OutData As Short) As String
		OutputIO = ""
	End Function

	Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
		' Returns "" whatever Number and Data are.
		MemorySwitch = ""
	End Function
End Class
