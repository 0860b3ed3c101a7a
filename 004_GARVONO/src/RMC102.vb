' Builds ASCII command strings for a two-axis stage and sends nothing itself, so callers must
' transmit the returned text. Each builder starts with a one-letter header and a colon, then an
' axis selector: "1", "2", or "W" for both axes at once, where the W form carries a value for each
' axis in one command. Status-reply parsing is passed on to inRMCGet_Coordinate_Value and
' inRMCGet_Stage_Status.
Option Explicit On

Friend Class RMC102
	Private Const MaxAxis As Short = 2
	''' <summary>
	''' Starts at 77, which equals RMC102Type.RMC_102, and is exposed through MarkType. None of the
	''' command builders in this class read it.
	''' </summary>
	Private MarkKind As Short

	Enum RMC102Type
		RMC_102 = 77
	End Enum

	Enum xInsideInformation
		iVersion = 1
		iRevision = 2
		iName = 3
		iSerial = 4
		iMade = 5
		iAxisName = 6
		iAxisCtl = 7
		iBL = 8
	End Enum

	''' <summary>
	''' AxisTW is 0 so the builders can test for the both-axes case first. Any other value is
	''' written as its number through CStr, giving "1" or "2".
	''' </summary>
	Enum AxisNumber2W
		AxisT1 = 1
		AxisT2 = 2
		AxisTW = 0
	End Enum

	''' <summary>
	''' Has no "both" member, so InsideInformation can only ask about one axis.
	''' </summary>
	Enum AxisNumber2
		AxisTn1 = 1
		AxisTn2 = 2
	End Enum

	Private Sub Class_Initialize_Renamed()
		' For Teraterm Emurator
		MarkKind = 77
	End Sub

	Public Sub New()
		Class_Initialize_Renamed()
	End Sub

	Public Property MarkType() As RMC102Type
		Get
			MarkType = MarkKind
		End Get
		Set(ByVal Value As RMC102Type)
			MarkKind = Value
		End Set
	End Property

	''' <summary>
	''' Returns "H:W" for both axes, or for example "H:1" for axis 1.
	''' </summary>
	Function ReturnOrigin(ByVal Axis As AxisNumber2W) As String
		'Function Definition
		Const CmdHeader As String = "H:"

		If Axis = AxisNumber2W.AxisTW Then
			ReturnOrigin = CmdHeader & "W"
		Else
			ReturnOrigin = CmdHeader & CStr(Axis)
		End If

	End Function

	''' <summary>
	''' The sign of each value becomes a "+" or "-" prefix and the magnitude follows "U". For
	''' example, (AxisTW, -500, 200) gives "M:W-U500+U200" and (AxisT1, 300) gives "M:1+U300".
	''' value2 is ignored for a single axis, and in the W form it defaults to 0, which gives "+U0".
	''' </summary>
	Function MoveRelativity(ByVal Axis As AxisNumber2W, ByVal Value1 As Integer, Optional ByVal value2 As Integer = 0) As String
		'Function Definition
		Const CmdHeader As String = "M:"
		Const CmdCommon As String = "U"

		If Axis = AxisNumber2W.AxisTW Then
			MoveRelativity = CmdHeader & "W" & GetAxisDir(Value1) & CmdCommon & Math.Abs(Value1) & GetAxisDir(value2) & CmdCommon & Math.Abs(value2)
		Else
			MoveRelativity = CmdHeader & CStr(Axis) & GetAxisDir(Value1) & CmdCommon & Math.Abs(Value1)
		End If

	End Function

	''' <summary>
	''' Same layout as MoveRelativity but with the "A:" header. For example, (AxisT2, -1000) gives
	''' "A:2-U1000".
	''' </summary>
	Function MoveAbsolutely(ByVal Axis As AxisNumber2W, ByVal Value1 As Integer, Optional ByVal value2 As Integer = 0) As String
		'Function Definition
		Const CmdHeader As String = "A:"
		Const CmdCommon As String = "U"

		If Axis = AxisNumber2W.AxisTW Then
			MoveAbsolutely = CmdHeader & "W" & GetAxisDir(Value1) & CmdCommon & Math.Abs(Value1) & GetAxisDir(value2) & CmdCommon & Math.Abs(value2)
		Else
			MoveAbsolutely = CmdHeader & CStr(Axis) & GetAxisDir(Value1) & CmdCommon & Math.Abs(Value1)
		End If

	End Function

	''' <summary>
	''' Zero counts as positive, so a value of 0 is written as "+".
	''' </summary>
	Private Function GetAxisDir(ByVal Value As Integer) As String

		If Value < 0 Then
			GetAxisDir = "-"
		Else
			GetAxisDir = "+"
		End If

	End Function

	''' <summary>
	''' Maps False to "-" and True to "+". It returns Object, so Jog joins the pieces with +, which
	''' here performs string concatenation.
	''' </summary>
	Private Function GetAxisDir2(ByVal Value As Boolean) As Object   '    Dir-=0,Dir+=1

		If Value = False Then
			GetAxisDir2 = "-"
		Else
			GetAxisDir2 = "+"
		End If

	End Function

	''' <summary>
	''' For example, (AxisTW, True, False) gives "J:W+-" and (AxisT1, False) gives "J:1-". Dir2
	''' defaults to True and is used only in the W form.
	''' </summary>
	Function Jog(ByVal Axis As AxisNumber2W, ByVal Dir1 As Boolean, Optional ByVal Dir2 As Boolean = True) As String
		'Dir-=0,Dir+=1
		'Function Definition

		If Axis = AxisNumber2W.AxisTW Then
			Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
		Else
			Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
		End If

	End Function

	Function Go() As String
		'Function Definition
		Const CmdHeader As String = "G:"

		Go = CmdHeader

	End Function

	Function ReturnLogicalOrigin(ByVal Axis As AxisNumber2W) As String
		'Function Definition
		Const CmdHeader As String = "R:"

		If Axis = AxisNumber2W.AxisTW Then
			ReturnLogicalOrigin = CmdHeader & "W"
		Else
			ReturnLogicalOrigin = CmdHeader & CStr(Axis)
		End If

	End Function

	Function StopStage(ByVal Axis As AxisNumber2W) As String
		'Function Definition
		Const CmdHeader As String = "L:"

		If Axis = AxisNumber2W.AxisTW Then
			StopStage = CmdHeader & "W"
		Else
			StopStage = CmdHeader & CStr(Axis)
		End If

	End Function

	''' <summary>
	''' Signs are dropped by Math.Abs. For example, (AxisTW, 5) gives "D:WJ5J8" because Speed2
	''' defaults to 8, and (AxisT2, -3) gives "D:2J3".
	''' </summary>
	Function SetSpeed(ByVal Axis As AxisNumber2W, ByVal Speed1 As Integer, Optional ByVal Speed2 As Integer = 8) As String
		'Function Definition
		Const CmdHeader As String = "D:"
		Const CmdCommon As String = "J"

		If Axis = AxisNumber2W.AxisTW Then
			SetSpeed = CmdHeader & "W" & CmdCommon & Math.Abs(Speed1) & CmdCommon & Math.Abs(Speed2)
		Else
			SetSpeed = CmdHeader & CStr(Axis) & CmdCommon & Math.Abs(Speed1)
		End If

	End Function

	Function PanelRock(ByVal Mode As Boolean) As String
		'Function Definition
		Const CmdHeader As String = "P:"
		Dim CmdCommon As String

		' The Boolean is compared with 0, so False produces "P:0" and True produces "P:1".
		If Mode = 0 Then
			CmdCommon = "0"
		Else
			CmdCommon = "1"
		End If

		PanelRock = CmdHeader & CmdCommon

	End Function

	Function StatusQ() As String
		'Function Definition
		Const CmdHeader As String = "Q:"

		StatusQ = CmdHeader

	End Function

	Function Status2() As String
		'Function Definition
		Const CmdHeader As String = "!:"

		Status2 = CmdHeader
	End Function

	''' <summary>
	''' Axis affects only the iAxisName query. For example, (iAxisName, AxisTn2) gives "?:AA2".
	''' </summary>
	Function InsideInformation(ByVal Func As xInsideInformation, Optional ByVal Axis As AxisNumber2 = AxisNumber2.AxisTn1) As String
		'Function Definition
		Const CmdHeader As String = "?:"

		Select Case Func
			Case xInsideInformation.iVersion
				InsideInformation = CmdHeader & "V"
			Case xInsideInformation.iRevision
				InsideInformation = CmdHeader & "-"
			Case xInsideInformation.iName
				InsideInformation = CmdHeader & "N"
			Case xInsideInformation.iSerial
				InsideInformation = CmdHeader & "S"
			Case xInsideInformation.iMade
				InsideInformation = CmdHeader & "B"
			Case xInsideInformation.iAxisName
				InsideInformation = CmdHeader & "A" & "A" & CStr(Axis)
			Case xInsideInformation.iAxisCtl
				InsideInformation = CmdHeader & "E" & "A"
			Case xInsideInformation.iBL
				InsideInformation = CmdHeader & "B" & "L"
			' Any value outside the eight listed members yields an empty string rather than a
			' command.
			Case Else
				InsideInformation = ""
		End Select

	End Function

	''' <summary>
	''' Passes the reply text and axis through unchanged and returns the helper's string as is.
	''' </summary>
	Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As AxisNumber2) As String
		Get_Coordinate_Value = inRMCGet_Coordinate_Value(Qstatus, Axes)
	End Function

	''' <summary>
	''' Passes the reply text and ACKNumber through unchanged and returns the helper's string as is.
	''' </summary>
	Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		Get_Stage_Status = inRMCGet_Stage_Status(Qstatus, ACKNumber)
	End Function
End Class
