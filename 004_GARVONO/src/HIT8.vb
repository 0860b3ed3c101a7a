' Builds controller command strings, each a one-character code and a colon followed by parameters,
' and returns them without sending anything. Per-axis commands fill a local array indexed 1 to
' MaxAxis and join it with commas, so each carries exactly eight fields and unset axes stay empty.
' Status, query, I/O and mode commands are fixed strings or a single value. The Get_ members pass
' reply strings straight to in8Get_ helpers. The only state, MarkKind, is set in the constructor
' and not read by any command builder.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Class HIT8
	
	
	''' <summary>
	''' Serves both as the array upper bound and as the field count, so changing it changes the
	''' length of every per-axis command.
	''' </summary>
	Private Const MaxAxis As Short = 8
	
	Public Enum HIT_8Type
		HIT_8 = 4
	End Enum
	
	
	Private MarkKind As Short
	
	
	
	''' <summary>
	''' The constructor calls this, so MarkType reads HIT_8 (4) until a caller sets it.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		MarkKind = HIT_8Type.HIT_8
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	
	
	''' <summary>
	''' The setter stores any Short-backed value without checking that it is a defined member of
	''' HIT_8Type.
	''' </summary>
	Public Property MarkType() As HIT_8Type
		Get
			MarkType = CType(MarkKind, HIT_8Type)
		End Get
		Set(ByVal Value As HIT_8Type)
			MarkKind = Value
		End Set
	End Property
	
	''' <summary>
	''' Example: Axis 3 gives "H:,,1,,,,,", and Axis 0 gives "H:1,1,1,1,1,1,1,1".
	''' </summary>
	Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String
		
		' Bounds are 0 to MaxAxis; slot 0 is never emitted, and unset slots are Nothing, which
		' concatenates as an empty field.
		Dim aCOMMAND(MaxAxis) As String
		Dim sCOMMAND As String
		Dim i As Short
		sCOMMAND = ""
		
		If Axis = 0 Then
			For i = 1 To MaxAxis
				aCOMMAND(i) = "1"
			Next 
		Else
			' An Axis below 0 or above MaxAxis throws IndexOutOfRangeException here.
			aCOMMAND(Axis) = "1"
		End If
		
		For i = 1 To MaxAxis
			sCOMMAND = sCOMMAND & aCOMMAND(i)
			' A comma goes after every field but the eighth, so eight fields yield seven commas.
			If i <> MaxAxis Then
				sCOMMAND = sCOMMAND & ","
			End If
		Next 
		
		ReturnOrigin = "H:" & sCOMMAND
	End Function
	
	Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0, Optional ByRef value5 As Integer = 0, Optional ByRef value6 As Integer = 0, Optional ByRef value7 As Integer = 0, Optional ByRef value8 As Integer = 0) As String
		
		Dim aCOMMAND(MaxAxis) As String
		Dim sCOMMAND As String
		Dim i As Short
		sCOMMAND = ""
		' With Axis 0, Value1 to value8 map to axes 1 to 8 in order; omitted values default to 0
		' and still produce a field.
		If Axis = 0 Then
			aCOMMAND(1) = GetAxisDir(Value1) & CStr(System.Math.Abs(Value1))
			aCOMMAND(2) = GetAxisDir(Value2) & CStr(System.Math.Abs(Value2))
			aCOMMAND(3) = GetAxisDir(value3) & CStr(System.Math.Abs(value3))
			aCOMMAND(4) = GetAxisDir(value4) & CStr(System.Math.Abs(value4))
			aCOMMAND(5) = GetAxisDir(value5) & CStr(System.Math.Abs(value5))
			aCOMMAND(6) = GetAxisDir(value6) & CStr(System.Math.Abs(value6))
			aCOMMAND(7) = GetAxisDir(value7) & CStr(System.Math.Abs(value7))
			aCOMMAND(8) = GetAxisDir(value8) & CStr(System.Math.Abs(value8))
		ElseIf Axis >= 1 And Axis <= 8 Then 
			aCOMMAND(Axis) = GetAxisDir(Value1) & CStr(System.Math.Abs(Value1))
		End If
		
		For i = 1 To MaxAxis
			sCOMMAND = sCOMMAND & aCOMMAND(i)
			If i <> MaxAxis Then
				sCOMMAND = sCOMMAND & ","
			End If
		Next 
		
		MoveRelativity = "M:" & sCOMMAND
	End Function
	
	
	Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer) As String
		
		Dim aCOMMAND(MaxAxis) As String
		Dim sCOMMAND As String
		Dim i As Short
		sCOMMAND = ""
		
		' Axis 0 writes the unemitted slot 0, so every field comes out empty. Example: Axis 2,
		' Value1 -50 puts GetAxisDir(-50) followed by "50" in the second field.
		aCOMMAND(Axis) = GetAxisDir(Value1) & CStr(System.Math.Abs(Value1))
		
		For i = 1 To MaxAxis
			sCOMMAND = sCOMMAND & aCOMMAND(i)
			If i <> MaxAxis Then
				sCOMMAND = sCOMMAND & ","
			End If
		Next 
		
		MoveAbsolutely = "A:" & sCOMMAND
	End Function
	
	''' <summary>
	''' Carries no axis fields, only the code.
	''' </summary>
	Public Function Go() As String
		Dim sCOMMAND As String
		sCOMMAND = "G:"
		Go = sCOMMAND
	End Function
	
	Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
		
		Dim aCOMMAND(MaxAxis) As String
		Dim sCOMMAND As String
		Dim i As Short
		sCOMMAND = ""
		
		' Builds its fields exactly as ReturnOrigin does, differing only in the "R:" code.
		If Axis = 0 Then
			For i = 1 To MaxAxis
				aCOMMAND(i) = "1"
			Next 
		Else
			aCOMMAND(Axis) = "1"
		End If
		
		For i = 1 To MaxAxis
			sCOMMAND = sCOMMAND & aCOMMAND(i)
			If i <> MaxAxis Then
				sCOMMAND = sCOMMAND & ","
			End If
		Next 
		
		ReturnLogicalOrigin = "R:" & sCOMMAND
	End Function
	
	Public Function StopStageEmergency() As String
		
		Dim sCOMMAND As String
		' Fixed string with no per-axis fields, unlike StopStage, which marks one axis with "1".
		sCOMMAND = "L:E"
		StopStageEmergency = sCOMMAND
	End Function
	
	Public Function StopStage(ByRef Axis As Short) As String
		
		Dim aCOMMAND(MaxAxis) As String
		Dim sCOMMAND As String
		Dim i As Short
		sCOMMAND = ""
		
		aCOMMAND(Axis) = "1"
		
		For i = 1 To MaxAxis
			sCOMMAND = sCOMMAND & aCOMMAND(i)
			If i <> MaxAxis Then
				sCOMMAND = sCOMMAND & ","
			End If
		Next 
		
		StopStage = "L:" & sCOMMAND
	End Function
	
	Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
		Dim sCOMMAND As String
		Dim aCOMMAND(MaxAxis) As String
		Dim i As Short
		sCOMMAND = ""
		
		' DivNum is written in decimal into the selected axis field; Axis 0 writes slot 0, which
		' is never emitted.
		aCOMMAND(Axis) = CStr(DivNum)
		
		For i = 1 To MaxAxis
			sCOMMAND = sCOMMAND & aCOMMAND(i)
			If i <> MaxAxis Then
				sCOMMAND = sCOMMAND & ","
			End If
		Next 
		DivisionCount = "S:" & sCOMMAND
	End Function
	
	Public Function StatusQ() As String
		Dim sCOMMAND As String
		sCOMMAND = "Q:"
		StatusQ = sCOMMAND
	End Function
	
	Public Function Status2() As String
		Dim sCOMMAND As String
		sCOMMAND = "!:"
		Status2 = sCOMMAND
	End Function
	
	Public Function Status3() As String
		
		Dim sCOMMAND As String
		sCOMMAND = "Q:S"
		Status3 = sCOMMAND
		
	End Function
	
	''' <summary>
	''' Axis is used only for iSpeed and iOrgSpeed and is appended as given, whereas Speed subtracts
	''' 1 from it.
	''' </summary>
	Public Function InsideInformation(ByRef Func As HIT_SHOT.xInsideInformation, Optional ByRef Axis As Short = 1) As String
		
		Dim sCOMMAND As String
		
		Select Case Func
			
			Case HIT_SHOT.xInsideInformation.iVersion
                sCOMMAND = "?:V"
				
			Case HIT_SHOT.xInsideInformation.iSubVersion
				
                sCOMMAND = "?:-"
				
			Case HIT_SHOT.xInsideInformation.iPulse
				
                sCOMMAND = "?:P"
				
			Case HIT_SHOT.xInsideInformation.iDivide
				
                sCOMMAND = "?:S"
				
			Case HIT_SHOT.xInsideInformation.iSpeed
				
				sCOMMAND = "?:D" & CStr(Axis)
				
			Case HIT_SHOT.xInsideInformation.iOrgSpeed
				
				sCOMMAND = "?:B" & CStr(Axis)
				
			Case HIT_SHOT.xInsideInformation.iName
				
				sCOMMAND = "?:N"
				
			Case HIT_SHOT.xInsideInformation.iMode
				
				sCOMMAND = "?:Z"
				
			Case HIT_SHOT.xInsideInformation.iLogicalPosition
				
				sCOMMAND = "?:L"
				
			' Any unlisted Func yields an empty string rather than an error.
			Case Else
				
				sCOMMAND = ""
				
		End Select
		
		InsideInformation = sCOMMAND
		
	End Function
	
	Public Function InputIO() As String
		
		Dim sCOMMAND As String
		sCOMMAND = "I:"
		
		InputIO = sCOMMAND
		
	End Function
	
	Public Function OutputIO(ByRef OutData As Short) As String
		
		Dim sCOMMAND As String
		
		' Only 0 to 15 pass through; anything else, for example 20 or -1, becomes "O:0".
		If OutData < 0 Or OutData > 15 Then
			sCOMMAND = "O:0"
		Else
			sCOMMAND = "O:" & CStr(OutData)
		End If
		
		OutputIO = sCOMMAND
		
	End Function
	
	Public Function ChangeMode(ByRef Mode As Short) As String
		
		Dim sCOMMAND As String
		
		Select Case Mode
			
			Case 0
				
				sCOMMAND = "Z:0"
				
			Case 1
				
				sCOMMAND = "Z:1"
				
			' Modes other than 0 and 1 return an empty string.
			Case Else
				
				sCOMMAND = ""
				
		End Select
		
		ChangeMode = sCOMMAND
		
	End Function
	
	
	Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer) As String
		
		Dim sCOMMAND As String
		
		' Only Axis is shifted down by one, and the signs of the other values are dropped.
		' Example: Axis 2, Slow1 -100, Fast1 500, Rate1 30 gives "D:1,100,500,30".
		sCOMMAND = "D:" & CStr(Axis - 1) & "," & CStr(System.Math.Abs(Slow1)) & "," & CStr(System.Math.Abs(Fast1)) & "," & CStr(System.Math.Abs(Rate1))
		
		Speed = sCOMMAND
		
	End Function
	
	''' <summary>
	''' These three pass their arguments unchanged to the in8Get_ helpers, so their results depend
	''' entirely on those helpers.
	''' </summary>
	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		Get_Coordinate_Value = in8Get_HITCoordinate_Value(Qstatus, Axes)
	End Function
	Public Function Get_Stage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
		Get_Stage_ReadyBusy = in8Get_HITStage_ReadyBusy(Status, Axes)
	End Function
	
	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal Axes As Short) As String
		Get_Stage_Status = in8Get_SlaveStatus_Value(Qstatus, Axes)
	End Function
	
	Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean) As String
		
		Dim sCOMMAND As String
		Dim aCOMMAND(MaxAxis) As String
		Dim i As Short
		sCOMMAND = ""
		
		' The selected axis field holds CStr of GetAxisDir2(Dir1); the others stay empty, as in
		' StopStage.
		aCOMMAND(Axis) = CStr(GetAxisDir2(Dir1))
		
		For i = 1 To MaxAxis
			sCOMMAND = sCOMMAND & aCOMMAND(i)
			If i <> MaxAxis Then
				sCOMMAND = sCOMMAND & ","
			End If
		Next 
		
		Jog = "J:" & sCOMMAND
		
	End Function
	
End Class
