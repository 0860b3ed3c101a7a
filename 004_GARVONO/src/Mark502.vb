' Builds text commands and reads replies for a two-axis stage controller, using the same
' letter-colon-selector layout as the single-axis class but accepting axes 1 and 2. Axis 0 selects
' the W form, which for moves, jog and speed carries values for both axes in order, and any other
' out-of-range axis gives an empty string. MarkKind, set to 14 at construction, is the only state.
' Program transfer and remote-control commands come through ExFcommand and RemoteControl.
Option Strict Off
Option Explicit On
Friend Class Mark502
	
	Public Enum Mark502Type
		Mark502 = 14
	End Enum

	Dim MarkKind As Short
	
	Const MaxAxis As Short = 2
	
''' <summary>
''' Run from New, so a fresh instance reports MarkType 14.
''' </summary>
Private Sub Class_Initialize_Renamed()
	MarkKind = 14
End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

Public Property MarkType() As Mark502Type
	Get
		MarkType = MarkKind
	End Get
	Set(ByVal Value As Mark502Type)
		MarkKind = Value
	End Set
End Property

Public ReadOnly Property Max_Axis() As Short
	Get
		Max_Axis = MaxAxis
	End Get
End Property

    '=== For various function ====
	Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
		If Axis = 0 Then
			ReturnOrigin = "H:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			ReturnOrigin = "H:" & Axis
		Else
			ReturnOrigin = ""
		End If
	End Function

	Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
		If Axis = 0 Then
			ReturnLogicalOrigin = "R:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			ReturnLogicalOrigin = "R:" & Axis
		Else
			ReturnLogicalOrigin = ""
		End If
	End Function
	
	Public Function Go() As String
		Go = "G:"
    End Function
    
	Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		If Axis = 0 Then
			' With axis 0, both axes are written in order, each as its GetAxisDir3 text, P and
			' magnitude. MoveRelativity(0, 100, -50) gives M:W, the GetAxisDir3 text for 100,
			' P100, the GetAxisDir3 text for -50, then P50. A numbered axis uses Value1 only.
			MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(value2) & "P" & Math.Abs(value2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		Else
			MoveRelativity = ""
		End If
	End Function

	Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		If Axis = 0 Then
			' Uses the same two-axis layout as MoveRelativity, under the prefix A:.
			MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(value2) & "P" & Math.Abs(value2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		Else
			MoveAbsolutely = ""
		End If
	End Function

	Public Function StopStage(ByRef Axis As Short) As String
		If Axis = 0 Then
			StopStage = "L:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			StopStage = "L:" & Axis
		Else
			StopStage = ""
		End If
	End Function
    
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function

	Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
		'====Experienced model only
		FreeHold = ""
	End Function
    
	Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
		If Axis = 0 Then
			' Axis 0 appends the GetAxisDir2 text for Dir1 and then for Dir2; Dir2 is True when
			' omitted.
			Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
		ElseIf Axis >= 1 And Axis <= 2 Then 
			Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
		Else
			Jog = ""
		End If
    End Function
    
	Public Function StatusQ() As String
		StatusQ = "Q:"
	End Function

	Public Function Status2() As String
		Status2 = "!:"
	End Function

	''' <summary>
	''' Passes 2, this model's axis count, to the shared parser along with the requested axis.
	''' </summary>
	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 2, Axes)
	End Function

	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		Get_Stage_Status = inGet_Stage_Status(Qstatus, 2, ACKNumber)
	End Function

	Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
		Select Case Func
			Case InsideInfo.iVersion
				InsideInformation = "?:V"
			Case InsideInfo.iSpeed
				If Axis = 0 Then
					InsideInformation = "?:DW"
				Else
					InsideInformation = "?:D" & Axis
				End If
			Case InsideInfo.iNmae
				InsideInformation = "?:N"
			Case InsideInfo.iPulse, InsideInfo.iRelativity, InsideInfo.iOutputValue, InsideInfo.iSettingW, InsideInfo.iSettingK, InsideInfo.iSettingE, InsideInfo.iMemSwich
				InsideInformation = ""
			Case Else
				InsideInformation = ""
		End Select
	End Function
    
	''' <summary>
	''' Takes only the direction, unlike the single-axis version: True gives F:MU and False gives
	''' F:MD. ExFcommand also covers program transfer.
	''' </summary>
	Public Function Fcommand(ByRef Load As Boolean) As String
		If Load Then
			Fcommand = "F:MU"
		Else
			Fcommand = "F:MD"
		End If
	End Function
    
	''' <summary>
	''' Unlike the single-axis StatusU, this query carries W or the axis number, so StatusU(2) gives
	''' U:2.
	''' </summary>
	Public Function StatusU(ByRef Axis As Short) As String
		If Axis = 0 Then
			StatusU = "U:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			StatusU = "U:" & Axis
		Else
			StatusU = ""
		End If
	End Function

	''' <summary>
	''' Axes 1 and 2 get the reply text back unchanged, while any other axis, including 0, gets 0 as
	''' text.
	''' </summary>
	Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
		Dim DrVoltD(4) As Short

		Get_Volt_Value = CStr(0)
		If (Axis < 1) Or (Axis > 2) Then Exit Function
		Get_Volt_Value = Ustatus
	End Function

	Public Function Old_Volt() As String
		Old_Volt = "V:"
	End Function
    
	Public Function Volt(ByRef Axis As Short) As String
		If Axis = 0 Then
			Volt = "V:W"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			Volt = "V:" & Axis
		Else
			Volt = ""
		End If
	End Function
    
	''' <summary>
	''' Uses the same inverted mapping as TrackMode in the single-axis class: True sends K:0 and
	''' False sends K:1.
	''' </summary>
	Public Function SetTrack(ByRef Mode As Boolean) As String
		If Mode Then 
			SetTrack = "K:0"
		Else
			SetTrack = "K:1"
		End If
	End Function
    
	Public Function Hysteresis() As String
		Hysteresis = "@:"
	End Function
    
	Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
		' Slow and Fast for sets 1 to 3 must each be 1 to 12000, and Rate 0 to 12000. Any value
		' out of range, even in a set the chosen axis does not write, makes the result an empty
		' string.
		If (Slow1 < 1) Or (Slow1 > 12000) Or (Fast1 < 1) Or (Fast1 > 12000) Or (Rate1 < 0) Or (Rate1 > 12000) Or (Slow2 < 1) Or (Slow2 > 12000) Or (Fast2 < 1) Or (Fast2 > 12000) Or (Rate2 < 0) Or (Rate2 > 12000) Or (Slow3 < 1) Or (Slow3 > 12000) Or (Fast3 < 1) Or (Fast3 > 12000) Or (Rate3 < 0) Or (Rate3 > 12000) Then 
			Speed = ""
			Exit Function
		End If

		If Axis = 0 Then
			' For axis 0, the first set's Slow and Fast are written, each followed by S: Speed(0,
			' 500, 3000, 200) gives D:W500S3000S, while Speed(2, 500, 3000, 200) gives D:2500S.
			Speed = "D:W" & Math.Abs(Slow1) & "S" & Math.Abs(Fast1) & "S"
		ElseIf Axis >= 1 And Axis <= 2 Then 
			Speed = "D:" & Axis & Math.Abs(Slow1) & "S"
		Else
			Speed = ""
		End If

	End Function
    
	''' <summary>
	''' Program transfer places the program number between P and the U or D suffix; only
	''' LoadDir.UpLoad chooses U, and every other value chooses D. Memory-switch transfer matches
	''' Fcommand, and other functions return an empty string.
	''' </summary>
	Public Function ExFcommand(ByRef Func As FcmdFunction, ByRef Load As LoadDir, ByRef PgNumber As ProgramNo) As String
		Select Case Func
			Case FcmdFunction.Program
				If Load = LoadDir.UpLoad Then
					ExFcommand = "F:P" & PgNumber & "U"
				Else
					ExFcommand = "F:P" & PgNumber & "D"
				End If
			Case FcmdFunction.MemorySW
				If Load = LoadDir.UpLoad Then
					ExFcommand = "F:MU"
				Else
					ExFcommand = "F:MD"
				End If
			Case Else
				ExFcommand = ""
		End Select
	End Function
    
	''' <summary>
	''' Maps each listed ProgramFunction to a fixed P: command, and only PgNumber adds a parameter,
	''' the program number after P:P. The pause, comparison and trigger pairs use digit 0 for the On
	''' or No case and 1 for the Off or Yes case.
	''' </summary>
	Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String
		Select Case Func
			Case ProgramFunction.Remote
				RemoteControl = "P:R"
			Case ProgramFunction.Host
				RemoteControl = "P:H"
			Case ProgramFunction.PgNumber
				RemoteControl = "P:P" & PgNumber
			Case ProgramFunction.PgStart
				RemoteControl = "P:S"
			Case ProgramFunction.PgEnd
				RemoteControl = "P:E"
			Case ProgramFunction.PgPauseOn
				RemoteControl = "P:U0"
			Case ProgramFunction.PgPauseOff
				RemoteControl = "P:U1"
			Case ProgramFunction.PgCompNo
				RemoteControl = "P:C0"
			Case ProgramFunction.PgCompYes
				RemoteControl = "P:C1"
			Case ProgramFunction.TrgNo
				RemoteControl = "P:T0"
			Case ProgramFunction.TrgYes
				RemoteControl = "P:T1"
			Case Else
				RemoteControl = ""
		End Select
	End Function
End Class
