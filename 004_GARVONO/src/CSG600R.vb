' Builds the command text for a two-axis stage controller and hands its status replies to shared
' parsing helpers. Each builder takes an axis number: 0 addresses both axes with a "W" after the
' command letter, and 1 or 2 addresses one axis. The text to send comes back as a string, and an
' out-of-range axis or value gives an empty string, meaning no command. The instance holds only a
' model code, which is set to CSG602R at construction and exposed through MarkType. No builder
' reads or changes that code, so calls need no particular order.
Option Strict Off
Option Explicit On
Friend Class CSG600R
	
	''' <summary>
	''' CSG602R is the only member, and its value 3 is the one Class_Initialize_Renamed stores.
	''' </summary>
	Enum CSG600Type
		CSG602R = 3
	End Enum
	
	''' <summary>
	''' The axis count is shared by the range checks and passed to the status parsers.
	''' </summary>
	Const MaxAxis As Short = 2
	Private MarkKind As Short
	
	''' <summary>
	''' The value is kept as a Short in MarkKind and converted to and from the enum on each access.
	''' </summary>
	Public Property MarkType() As CSG600Type
		Get
			Return CType(MarkKind, CSG600Type)
		End Get
		Set(ByVal Value As CSG600Type)
			MarkKind = CType(Value, Short)
		End Set
	End Property
	
	Public ReadOnly Property Max_Axis() As Short
		Get
			Return MaxAxis
		End Get
	End Property
	
	''' <summary>
	''' With Axis 0, the GetAxisDir2 text for Dir1 is appended once per axis, so both axes take the
	''' same direction. For example, Axis 2 gives "H:2" followed by GetAxisDir2(Dir1).
	''' </summary>
	Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir1 As Boolean = False) As String
		If Axis = 0 Then
			Return "H:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir1)
		ElseIf Axis >= 1 And Axis <= MaxAxis Then
			Return "H:" & CStr(Axis) + GetAxisDir2(Dir1)
		Else
			Return ""
		End If
	End Function

	''' <summary>
	''' This follows the same axis rule as ReturnOrigin but uses "R:" and adds no direction.
	''' </summary>
	Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
		If Axis = 0 Then
			Return "R:W"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then
			Return "R:" & CStr(Axis)
		Else
			Return ""
		End If
	End Function
	
	Public Function Go() As String
		Return "G"
	End Function
	
	''' <summary>
	''' The sign of each value goes through GetAxisDir and the magnitude follows "P". For example,
	''' Axis 0 with Value1 -500 and value2 300 gives "M:W", then GetAxisDir(-500), then "P500", then
	''' GetAxisDir(300), then "P300".
	''' </summary>
	Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		If Axis = 0 Then
			Return "M:W" & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1)) & GetAxisDir(value2) & "P" & CStr(System.Math.Abs(value2))
		ElseIf Axis >= 1 And Axis <= 2 Then
			' A single axis emits only Value1.
			Return "M:" & Axis & GetAxisDir(Value1) & "P" & CStr(System.Math.Abs(Value1))
		Else
			Return ""
		End If
	End Function
	
	''' <summary>
	''' This returns the empty string, the value other builders give for rejected input.
	''' </summary>
	Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		Return ""
	End Function
	
	Public Function StopStageEmergency() As String
		Return "L:E"
	End Function
	
	Public Function StopStage(ByRef Axis As Short) As String
		If Axis = 0 Then
			Return "L:W"
		ElseIf Axis >= 1 And Axis <= MaxAxis Then
			Return "L:" & CStr(Axis)
		Else
			Return ""
		End If
	End Function
	
	''' <summary>
	''' CShort(True) is -1 in VB, so True yields digit 1 and False yields digit 0. For example, axis
	''' 1 with True gives "C:11". Axis 0 is rejected here.
	''' </summary>
	Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
		If Axis >= 1 And Axis <= MaxAxis Then
			Return "C:" & Axis & System.Math.Abs(-CShort(Mode))
		Else
			Return ""
		End If
		
	End Function
	
	''' <summary>
	''' Axis 0 uses Dir1 for the first axis and Dir2 for the second, while a single axis uses only
	''' Dir1.
	''' </summary>
	Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True) As String
		If Axis = 0 Then
			Return "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
		ElseIf Axis >= 1 And Axis <= 2 Then
			Return "J:" & CStr(Axis) + GetAxisDir2(Dir1)
		Else
			Return ""
		End If
	End Function
	
	''' <summary>
	''' Only speed sets 1 and 2 are checked and emitted, and Axis does not appear in the string. For
	''' example, Speed(1, 500, 5000, 200) uses the defaults for set 2 and Range 2, giving
	''' "D:2S500F5000R200S1000F5000R200".
	''' </summary>
	Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
		If Range = 1 Then
			' Range 1 allows slow and fast values of 1 to 200. The default Slow2 of 1000 falls
			' outside that, so a caller must pass set 2 explicitly or get "". Abs has no effect on
			' values that pass these checks.
			If Slow1 >= 1 And Slow1 <= 200 And Fast1 >= 1 And Fast1 <= 200 And Rate1 >= 0 And Rate1 <= 1000 And Slow2 >= 1 And Slow2 <= 200 And Fast2 >= 1 And Fast2 <= 200 And Rate2 >= 0 And Rate2 <= 1000 Then
				Return "D:" & Range & "S" & System.Math.Abs(Slow1) & "F" & System.Math.Abs(Fast1) & "R" & System.Math.Abs(Rate1) & "S" & System.Math.Abs(Slow2) & "F" & System.Math.Abs(Fast2) & "R" & System.Math.Abs(Rate2)
			Else
				Return ""
			End If
		ElseIf Range = 2 Then
			' Range 2 allows slow and fast values of 50 to 12500 and rates of 0 to 1000.
			If Slow1 >= 50 And Slow1 <= 12500 And Fast1 >= 50 And Fast1 <= 12500 And Rate1 >= 0 And Rate1 <= 1000 And Slow2 >= 50 And Slow2 <= 12500 And Fast2 >= 50 And Fast2 <= 12500 And Rate2 >= 0 And Rate2 <= 1000 Then
				Return "D:" & Range & "S" & System.Math.Abs(Slow1) & "F" & System.Math.Abs(Fast1) & "R" & System.Math.Abs(Rate1) & "S" & System.Math.Abs(Slow2) & "F" & System.Math.Abs(Fast2) & "R" & System.Math.Abs(Rate2)
			Else
				Return ""
			End If
		Else
			Return ""
		End If
	End Function
	
	Public Function StatusQ() As String
		Return "Q:"
	End Function
	
	Public Function Status2() As String
		Return "!:"
	End Function
	
	''' <summary>
	''' Only the version query produces text, and Axis and MemNumber are not used.
	''' </summary>
	Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
		Select Case Func
			Case InsideInfo.iVersion
				Return "?:V"
			Case Else
				Return ""
		End Select
	End Function
	
	''' <summary>
	''' MaxAxis is passed so the shared parser treats the reply as holding two axes.
	''' </summary>
	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		Return inGet_Coordinate_Value(Qstatus, MaxAxis, Axis)
	End Function
	
	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		Return inGet_Stage_Status(Qstatus, MaxAxis, ACKNumber)
	End Function
	
	Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
		Return ""
	End Function
	
	Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
		Return ""
	End Function
	
	Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
		Return ""
	End Function
	
	Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
		Return ""
	End Function
	
	Public Function ResetAlarm(ByRef Axis As Short) As String
		Return ""
	End Function
	
	Public Function Wait(ByRef wTime As Short) As String
		Return ""
	End Function
	
	Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
		Return ""
	End Function
	
	Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
		Return ""
	End Function
	
	Public Function InputIO() As String
		Return ""
	End Function
	
	Public Function OutputIO(ByRef OutData As Short) As String
		Return ""
	End Function
	
	Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
		Return ""
	End Function
	
	Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
		Return ""
	End Function
	
	Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
		Return ""
	End Function
	
	Public Function StatusU() As String
		Return ""
	End Function
	
	Public Function Volt() As String
		Return ""
	End Function
	
	Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
		Return ""
	End Function
	
	Public Function TrackMode(ByRef Mode As Boolean) As String
		Return ""
	End Function
	
	Public Function Hist() As String
		Return ""
	End Function
	
	Private Sub Class_Initialize_Renamed()
		MarkKind = 3
	End Sub
	''' <summary>
	''' New runs the initializer, so MarkType reads CSG602R until it is set.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
