' Writes one environment controller's settings from the EnvController structure to an already open
' text file, one value per line, tagged so each line names its field, controller number and, for
' per-axis values, its axis. Controller-wide values are written once, and per-axis arrays are
' written by loops over fixed axis counts. The caller opens and closes the file and reads the
' Boolean result to learn whether every line was written.
Option Strict Off
Option Explicit On
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Writes every EnvController field for controller EnvNo to file handle FileNumber, whose file
	''' must already be open for output. Neither ByRef argument is changed here. Calling it again
	''' with another EnvNo appends that controller's block after the previous one.
	''' </summary>
	Public Function WriteEnvController(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean
		Dim tmp As String
		Dim j As Short
		
		' Any runtime error, such as an EnvNo or axis index outside the arrays' bounds or a bad
		' file handle, jumps straight to the handler and stops writing. Lines already printed stay
		' in the file, so a failed call can leave a partial block.
		On Error GoTo Err_handle
		
		' The result starts as True, so it stays True unless the error handler runs.
		WriteEnvController = True
		
		With EnvController
			'enable and controller type
			tmp = "[EnvController.Enable," & CStr(EnvNo) & "]" & .Enable(EnvNo)
			PrintLine(FileNumber, tmp)
			tmp = "[EnvController.ControllerType," & CStr(EnvNo) & "]" & CStr(.ControllerType(EnvNo))
			PrintLine(FileNumber, tmp)
			
			tmp = "[EnvController.AxisNum," & CStr(EnvNo) & "]" & CStr(.AxisNum(EnvNo))
			PrintLine(FileNumber, tmp)
			
			' Per-axis fields add the axis number to the tag and cover axes 1 to 8, so each loop
			' emits eight lines in ascending axis order.
			For j = 1 To 8
				tmp = "[EnvController.Connect," & CStr(EnvNo) & "," & CStr(j) & "]" & .Connect(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.AxisName," & CStr(EnvNo) & "," & CStr(j) & "]" & .AxisName(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				' For example, with EnvNo = 2, j = 3 and MaxSpeed(2, 3) = 1000, the line written
				' is "[EnvController.MaxSpeed,2,3]1000".
				tmp = "[EnvController.MaxSpeed," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.MaxSpeed(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.MinSpeed," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.MinSpeed(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.RateSpeed," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.RateSpeed(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.Range," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Range(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.PulseRate," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.PulseRate(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.Unit," & CStr(EnvNo) & "," & CStr(j) & "]" & .unit(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.DefaultPulse," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.DefaultPulse(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.Speed1," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Speed1(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.Speed2," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Speed2(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.Speed3," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Speed3(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.Speed4," & CStr(EnvNo) & "," & CStr(j) & "]" & .Speed4(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.RevDiv," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.RevDiv(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.Resolution," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Resolution(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.LsLev," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.LsLev(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			For j = 1 To 8
				tmp = "[EnvController.RevOrigin," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.RevOrigin(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			' From here the file switches back to single controller-wide values until the Pitch
			' loop resumes the per-axis groups.
			tmp = "[EnvController.Hosei," & CStr(EnvNo) & "]" & CStr(.Hosei(EnvNo))
			PrintLine(FileNumber, tmp)
			
			tmp = "[EnvController.AnsMode," & CStr(EnvNo) & "]" & CStr(.AnsMode(EnvNo))
			PrintLine(FileNumber, tmp)
			tmp = "[EnvController.StopTimeOut," & CStr(EnvNo) & "]" & .StopTimeOut(EnvNo)
			PrintLine(FileNumber, tmp)
			tmp = "[EnvController.CmdTimeOut," & CStr(EnvNo) & "]" & .CmdTimeOut(EnvNo)
			PrintLine(FileNumber, tmp)
			
			tmp = "[EnvController.Test_Str," & CStr(EnvNo) & "]" & .Test_Str(EnvNo)
			PrintLine(FileNumber, tmp)
			tmp = "[EnvController.Check_Mode," & CStr(EnvNo) & "]" & CStr(.Check_Mode(EnvNo))
			PrintLine(FileNumber, tmp)
			tmp = "[EnvController.Check_Str," & CStr(EnvNo) & "]" & .Check_Str(EnvNo)
			PrintLine(FileNumber, tmp)
			
			For j = 1 To 8
				tmp = "[EnvController.Pitch," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Pitch(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.Dist," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Dist(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.Turn," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Turn(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.SetPos," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.SetPos(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.Sync," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.Sync(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			
			' Trigger, IOsign and IOmode are each written once per controller, between the
			' per-axis Sync group and the per-axis Exe groups.
			tmp = "[EnvController.Trigger," & CStr(EnvNo) & "]" & CStr(.Trigger(EnvNo))
			PrintLine(FileNumber, tmp)
			
			tmp = "[EnvController.IOsign," & CStr(EnvNo) & "]" & CStr(.IOsign(EnvNo))
			PrintLine(FileNumber, tmp)
			
			tmp = "[EnvController.IOmode," & CStr(EnvNo) & "]" & .IOmode(EnvNo)
			PrintLine(FileNumber, tmp)
			
			For j = 1 To 8
				tmp = "[EnvController.ExePoint," & CStr(EnvNo) & "," & CStr(j) & "]" & .ExePoint(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.ExeCurrent," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.ExeCurrent(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.ExeTurn," & CStr(EnvNo) & "," & CStr(j) & "]" & .ExeTurn(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.ExeDir," & CStr(EnvNo) & "," & CStr(j) & "]" & .ExeDir(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			
			tmp = "[EnvController.ExeBit," & CStr(EnvNo) & "]" & CStr(.ExeBit(EnvNo))
			PrintLine(FileNumber, tmp)
			For j = 1 To 8
				tmp = "[EnvController.ExeIniPos," & CStr(EnvNo) & "," & CStr(j) & "]" & .ExeIniPos(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			For j = 1 To 8
				tmp = "[EnvController.ExeCPos," & CStr(EnvNo) & "," & CStr(j) & "]" & .ExeCPos(EnvNo, j)
				PrintLine(FileNumber, tmp)
			Next j
			
			tmp = "[EnvController.Hokan," & CStr(EnvNo) & "]" & .Hokan(EnvNo)
			PrintLine(FileNumber, tmp)
			
			' The ECC_ and FC911_Type groups cover only axes 1 to 7, so each of these blocks has
			' seven lines rather than eight.
			For j = 1 To 7
				tmp = "[EnvController.ECC_ActorType," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.ECC_ActorType(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j

			For j = 1 To 7
				tmp = "[EnvController.ECC_AxisHz," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.ECC_AxisHz(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j

			For j = 1 To 7
				tmp = "[EnvController.ECC_AxisVolt," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.ECC_AxisVolt(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j

			For j = 1 To 7
				tmp = "[EnvController.FC911_Type," & CStr(EnvNo) & "," & CStr(j) & "]" & CStr(.FC911_Type(EnvNo, j))
				PrintLine(FileNumber, tmp)
			Next j
		End With
		
		
		' Leaving here on the normal path skips the handler below, so a completed write keeps the
		' True result.
		Exit Function
Err_handle: 
		' Reached only through On Error. The function returns False and does not resume writing or
		' close the file, leaving cleanup to the caller.
		WriteEnvController = False
	End Function
End Class
