' Builds text commands and reads replies for a single-axis stage controller; the methods only
' return strings of the form letter, colon, axis selector and parameters, and do no I/O. Axis 0
' selects the W form, axis 1 the numbered form, and any other axis yields an empty string, so
' callers must treat "" as no command. The only state is MarkKind, set to 13 at construction and
' exposed through MarkType, and reply parsing is handed to shared helpers with this class's axis
' count of 1.
Option Strict Off
Option Explicit On
Friend Class Mark501
	
	Public Enum Mark501Type
		Mark501 = 13
	End Enum

	''' <summary>
	''' Holds the model code read and written through MarkType; it is stored as Short, so the setter
	''' accepts any enum value and the getter converts it back under Option Strict Off.
	''' </summary>
	Dim MarkKind As Short
	
	Const MaxAxis As Short = 1
	
''' <summary>
''' Called from New, so every instance starts with MarkKind at 13, the one value Mark501Type
''' defines.
''' </summary>
Private Sub Class_Initialize_Renamed()
	MarkKind = 13
End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

Public Property MarkType() As Mark501Type
	Get
		MarkType = MarkKind
	End Get
	Set(ByVal Value As Mark501Type)
		MarkKind = Value
	End Set
End Property

Public ReadOnly Property Max_Axis() As Short
	Get
		Max_Axis = MaxAxis
	End Get
End Property

'For various function======
	Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
		' Axis 0 gives the W selector, and the test Axis >= 1 And Axis <= 1 admits only 1,
		' matching MaxAxis: ReturnOrigin(1) gives H:1, while ReturnOrigin(2) gives an empty
		' string. The same three-way pattern repeats in the axis methods below.
		If Axis = 0 Then
			ReturnOrigin = "H:W"
		ElseIf Axis >= 1 And Axis <= 1 Then 
			ReturnOrigin = "H:" & Axis
		Else
			ReturnOrigin = ""
		End If
	End Function

	Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
		If Axis = 0 Then
			ReturnLogicalOrigin = "R:W"
		ElseIf Axis >= 1 And Axis <= 1 Then 
			ReturnLogicalOrigin = "R:" & Axis
		Else
			ReturnLogicalOrigin = ""
		End If
	End Function
	
	Public Function Go() As String
        Go = "G:"
    End Function
    
	''' <summary>
	''' The command is built from Value1 alone: the GetAxisDir3 text sits between the axis selector
	''' and P, and the magnitude follows. MoveRelativity(1, -250.5) gives M:1, then the GetAxisDir3
	''' text for -250.5, then P250.5, so the sign reaches the command only through that helper.
	''' </summary>
	Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		    If Axis = 0 Then
			        MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		    ElseIf Axis >= 1 And Axis <= 1 Then 
			        MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		    Else
			        MoveRelativity = ""
		    End If
    End Function

	Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String
		If Axis = 0 Then
			        MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		ElseIf Axis >= 1 And Axis <= 1 Then 
			        MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
		Else
			        MoveAbsolutely = ""
		End If
    End Function
    
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function
    
	Public Function StopStage(ByRef Axis As Short) As String
        		If Axis = 0 Then
			        StopStage = "L:W"
		ElseIf Axis >= 1 And Axis <= 1 Then 
			        StopStage = "L:" & Axis
		Else
			        StopStage = ""
		End If
    End Function
	
	Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
		'====Experienced model only
            FreeHold = ""
    End Function
    
	''' <summary>
	''' The GetAxisDir2 text for Dir1 follows W or the axis digit directly, so Jog(1, True) gives
	''' J:1 followed by the GetAxisDir2 text for True.
	''' </summary>
	Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
		If Axis = 0 Then
			        Jog = "J:W" + GetAxisDir2(Dir1)
		ElseIf Axis >= 1 And Axis <= 1 Then 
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
	''' Hands the Q: reply to the shared parser with 1 as this model's axis count, so the parsing
	''' follows MaxAxis.
	''' </summary>
	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, 1, Axis)
	End Function

	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		Get_Stage_Status = inGet_Stage_Status(Qstatus, 1, ACKNumber)
	End Function

	''' <summary>
	''' Only iVersion, iSpeed and iNmae produce a query, and every other InsideInfo value, listed or
	''' not, returns an empty string.
	''' </summary>
	Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
		Select Case Func
			Case InsideInfo.iVersion
				InsideInformation = "?:V"
			Case InsideInfo.iSpeed
				If Axis = 0 Then
					InsideInformation = "?:DW"
				Else
					' Any nonzero Axis is appended unchanged, so Axis 3 gives ?:D3, unlike the
					' axis methods that reject values above MaxAxis.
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
	''' Only FcmdFunction.MemorySW yields a command: Load True gives F:MU and False gives F:MD.
	''' Every other function returns an empty string.
	''' </summary>
	Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
		Select Case Func
			Case FcmdFunction.MemorySW
				If Load Then
					Fcommand = "F:MU"
				Else
					Fcommand = "F:MD"
				End If
			Case Else
				Fcommand = ""
		End Select
	End Function

	Public Function StatusU() As String
		StatusU = "U:"
	End Function

	''' <summary>
	''' Returns 0 as text for any axis other than 1; for axis 1 it returns the whole U: reply
	''' unchanged.
	''' </summary>
	Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
		Dim DrVoltD(4) As Short

		Get_Volt_Value = CStr(0)
		If (Axis < 1) Or (Axis > 1) Then Exit Function
		Get_Volt_Value = Ustatus
	End Function

	Public Function Old_Volt() As String
		Old_Volt = "V:"
	End Function
    
	Public Function Volt(ByRef Axis As Short) As String
		If Axis = 0 Then
			Volt = "V:W"
		ElseIf Axis >= 1 And Axis <= 1 Then 
			Volt = "V:" & Axis
		Else
			Volt = ""
		End If
	End Function
    
	''' <summary>
	''' The mapping runs against the digit: Mode True sends K:0 and False sends K:1.
	''' </summary>
	Public Function TrackMode(ByRef Mode As Boolean) As String
		If Mode Then 
			TrackMode = "K:0"
		Else
			TrackMode = "K:1"
		End If
	End Function
    
	Public Function Hist() As String
		Hist = "@:"
	End Function

	''' <summary>
	''' Slow1 must lie in 1 to 12000, or the result is empty before the axis is even checked, and
	''' within that range Math.Abs leaves it unchanged. Axis and speed are joined with no separator,
	''' so Speed(1, 800) gives D:1800S and Speed(0, 800) gives D:W800S.
	''' </summary>
	Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, Optional ByRef Fast1 As Integer = 5000, Optional ByRef Rate1 As Integer = 200, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
		If (Slow1 < 1) Or (Slow1 > 12000) Then 
			Speed = ""
			Exit Function
		End If

		If Axis = 0 Then
			Speed = "D:W" & Math.Abs(Slow1) & "S"
		ElseIf Axis >= 1 And Axis <= 1 Then 
			Speed = "D:" & Axis & Math.Abs(Slow1) & "S"
		Else
			Speed = ""
		End If

	End Function

	Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
		LostMotionRevision = ""
	End Function

	Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		'====Experienced model only
		ClearOrigin = ""
	End Function

	Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
		'====Experienced model only
		MoveCircle = ""
	End Function

	Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
		'====Experienced model only
		MoveLine = ""
	End Function

	Public Function ResetAlarm(ByRef Axis As Short) As String
		'====Experienced model only
		ResetAlarm = ""
	End Function

	Public Function Wait(ByRef wTime As Short) As String
		'====Experienced model only
		Wait = ""
	End Function

	Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
		'====Experienced model only
		DivisionCount = ""
	End Function

	Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
		'====Experienced model only
		OutputTrigger = ""
	End Function

	Public Function InputIO() As String
		'====Experienced model only
		InputIO = ""
	End Function

	Public Function OutputIO(ByRef OutData As Short) As String
		'====Experienced model only
		OutputIO = ""
	End Function

	Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
		'====Experienced model only
		RemoteControl = ""
	End Function

	Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
		'====Experienced model only
		MemorySwitch = ""
	End Function

End Class
