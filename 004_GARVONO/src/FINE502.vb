''' <summary>
''' Builds text commands for a two-axis stage controller and reads values back from its replies,
''' with the same axis rule as the one-axis class: 0 selects the "W" form, 1 to MaxAxis (here 2)
''' selects a numbered axis, and any other value gives "". In the "W" form, the move, jog and speed
''' commands add fields for the second axis, while the numbered form still carries a single value.
''' Reply parsing goes to inGet_Coordinate_Value and inGet_Stage_Status with an axis count of 2.
''' MarkKind starts at 32, and Fcommand, StatusU, SetTrack and Hysteresis have different signatures
''' or names from the one-axis class.
''' </summary>
Friend Class FINE502

	Private Const MaxAxis As Short = 2
	''' <summary>
	''' Type code exposed through MarkType; New sets it to FINE502Type.FINE502, and the setter can
	''' overwrite it.
	''' </summary>
	Private MarkKind As Short
	Enum FINE502Type
		FINE502 = 32
	End Enum

	Private Sub Class_Initialize_Renamed()
		MarkKind = FINE502Type.FINE502
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Public Property MarkType() As FINE502Type
		Set(ByVal Value As FINE502Type)
			MarkKind = Value
		End Set
		Get
			MarkType = MarkKind
		End Get
	End Property

	Public ReadOnly Property Max_Axis() As Short
		Get
			Max_Axis = MaxAxis
		End Get
	End Property

	'Measure Homing
	Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
		' Axis 0, 1 and 2 give "H:W", "H:1" and "H:2"; anything else gives "". Dir_Renamed is not
		' read.
		ReturnOrigin = ""
		If Axis = 0 Then
			ReturnOrigin = "H:W"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			ReturnOrigin = "H:" & CStr(Axis)
		End If
	End Function

	Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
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
	Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		MoveRelativity = ""
		If Axis = 0 Then
			' The "W" form writes both axes in order, so Value1=100 and value2=-50 give "M:W" &
			' GetAxisDir3(100) & "P100" & GetAxisDir3(-50) & "P50". A numbered axis uses only
			' Value1, and value3 and value4 are never read.
			MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir3(value2) & "P" & CStr(Math.Abs(value2))
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			MoveRelativity = "M:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
		End If
	End Function

	Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		MoveAbsolutely = ""
		If Axis = 0 Then
			' Same two-field layout as MoveRelativity with the "A:" prefix; a numbered axis uses
			' only Value1.
			MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1)) & GetAxisDir3(value2) & "P" & CStr(Math.Abs(value2))
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir3(Value1) & "P" & CStr(Math.Abs(Value1))
		End If
	End Function

	Public Function StopStage(ByRef Axis As Short) As String
		StopStage = ""
		If Axis = 0 Then
			StopStage = ("L:W")
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			StopStage = "L:" & CStr(Axis)
		End If
	End Function

	Public Function StopStageEmergency() As String
		StopStageEmergency = ("L:E")
	End Function

	'FUNC MOVE COMMAND JOG:
	Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
		FreeHold = ""
	End Function

	Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
		Jog = ""
		If Axis = 0 Then
			' The "W" form appends direction fields for Dir1 and Dir2, in that order. A numbered
			' axis uses only Dir1, so a Dir2 passed with Axis=2 is ignored.
			Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
		End If
	End Function

	Public Function StatusQ() As String
		StatusQ = ("Q:")
	End Function

	Public Function Status2() As String
		Status2 = ("!:")
	End Function

	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		' Passes the axis count 2 so inGet_Coordinate_Value can read a two-axis reply.
		Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axes)
	End Function

	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		Get_Stage_Status = inGet_Stage_Status(Qstatus, 2, ACKNumber)
	End Function

	Public Function InsideInformation(ByRef Func As StdModule.InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
		InsideInformation = ""
		Select Case Func
			Case StdModule.InsideInfo.iVersion
				InsideInformation = ("?:V")
			Case StdModule.InsideInfo.iSpeed
				If Axis = 0 Then
					InsideInformation = ("?:DW")
				Else
					' The iSpeed case does not check Axis against MaxAxis, so any nonzero value is
					' written after "?:D".
					InsideInformation = "?:D" & CStr(Axis)
				End If
			Case StdModule.InsideInfo.iNmae
				InsideInformation = ("?:N")
			Case Else
				InsideInformation = ""
		End Select
	End Function

	''' <summary>
	''' Needs only the Boolean; it has no Func or PgNumber argument, unlike the one-axis Fcommand.
	''' </summary>
	Public Function Fcommand(ByRef Load As Boolean) As String
		If Load Then
			Fcommand = "F:MU"
		Else
			Fcommand = "F:MD"
		End If
	End Function

	Public Function StatusU(ByRef Axis As Short) As String
		' Unlike the one-axis StatusU, this one takes an axis: 0 gives "U:W", 1 or 2 gives "U:1"
		' or "U:2", and anything else gives "".
		StatusU = ""
		If Axis = 0 Then
			StatusU = ("U:W")
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			StatusU = ("U:") & CStr(Axis)
		End If
	End Function

	Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
		Dim Buf(4) As Short
		' Returns "0" for Axis 0 or above 2, and otherwise returns Ustatus unchanged.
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
		If Axis = 0 Then
			Volt = "V:W"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			Volt = "V:" & CStr(Axis)
		End If
	End Function

	'FUNC SET TRACK SPEED:
	Public Function SetTrack(ByRef Mode As Boolean) As String
		' True gives "K:0" and False gives "K:1", the same inverted mapping as the one-axis
		' TrackMode.
		If Mode Then
			SetTrack = ("K:0")
		Else
			SetTrack = ("K:1")
		End If
	End Function

	Public Function Hysteresis() As String
		Hysteresis = ("@:")
	End Function

	'FUNC SET SPEED:
	Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
		Speed = ""
		' One failing check gives "": the slow and fast speeds for sets 1 to 3 must be in 1 to
		' 12000, and the rates in 0 to 12000. Set 4 and Range are not checked. Because the
		' defaults pass, a bad Slow1 alone is enough to make the result empty.
		If (Slow1 < 1 Or Slow1 > 12000) Or (Fast1 < 1 Or Fast1 > 12000) Or (Rate1 < 0 Or Rate1 > 12000) Or (Slow2 < 1 Or Slow2 > 12000) Or (Fast2 < 1 Or Fast2 > 12000) Or (Rate2 < 0 Or Rate2 > 12000) Or (Slow3 < 1 Or Slow3 > 12000) Or (Fast3 < 1 Or Fast3 > 12000) Or (Rate3 < 0 Or Rate3 > 12000) Then
			Speed = ""
		ElseIf Axis = 0 Then 
			' Only Slow1 and Fast1 are written, so Axis=0, Slow1=1000 and Fast1=5000 give
			' "D:W1000S5000S". A numbered axis writes only Slow1, so Axis=2 with Slow1=1000 gives
			' "D:21000S".
			Speed = "D:W" & CStr(Math.Abs(Slow1)) & "S" & CStr(Math.Abs(Fast1)) & "S"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then 
			Speed = "D:" & CStr(Axis) & CStr(Math.Abs(Slow1)) & "S"
		End If
	End Function

	'FUNC UP/DOWN LOAD:
	Public Function ExFcommand(ByRef Func As StdModule.FcmdFunction, ByRef Load As StdModule.LoadDir, ByRef PgNumber As StdModule.ProgramNo) As String
		ExFcommand = ""
		' Program direction uses the ProgramNo value written by CStr, followed by "U" or "D";
		' MemorySW ignores PgNumber.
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
		RemoteControl = ""
		' A Func with no matching Case gives "", and PgNumber is read only in the PgNumber case.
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
End Class
