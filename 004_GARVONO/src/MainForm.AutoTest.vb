' Tests the connection to each registered device and checks that each controller axis's pitch is a
' whole number of pulses. AutoTest walks device slots 1 to 32. For each present device it picks
' the interface object (RS232C, GP-IB, USB or LAN) and loads the test and check strings from the
' environment table for the device's kind. It passes these to ConnectTestClass, then records the
' open state in Dev_State and the per-interface result arrays. The overall result drives
' MsgProgramTabClick and MsgExcelTabClick. CheckPitchBai collects the controller slots named by
' the three ExeProc tables and warns on the first axis whose Pitch/PulseRate ratio is not an
' integer.
Option Strict Off
Option Explicit On

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

	'---------------------------------------------------------------------------------------
	'   ŠÖ”–¼    : Auto_Test
	'
	'   à–¾      : ƒĄƒ„ƒ‰ƒCƒbƒg”»’è
	'   ˆø”      :                        
	'   –ß‚é’l    : ‚È‚µ                                                                          
	'
	'   ì¬“ú    : 2006/08/16
	'---------------------------------------------------------------------------------------
	Private Sub AutoTest()
		Dim comm_wait As Short '’ÇŒÇ
		Dim Connect_Test_Result As Boolean
		Dim Test_Result As Boolean
		Dim con As New ConnectTestClass
		Dim Com_IO As Object
		Dim check_str As String
		Dim Check_Mode As Short '’ÇŒÇ 2012/07/19
		Dim PGCHIT As Boolean
		'Min. 2014.9.5
		Dim TmpPPPU As Single
		'Max. 2014.9.5
		Dim Port As Integer
		Dim Host As String
		Dim TimeOut As Integer
		Dim Delimiter As String
		Dim idx As Short

		Delimiter = ""
		Host = ""
		Com_IO = Nothing

		' With Auto_Test off, no device is tested and both tab flags are set True, exactly as
		' after a failed test.
		If Auto_Test = False Then
			MsgProgramTabClick = True
			MsgExcelTabClick = True
			Exit Sub
		End If

		Dim test_str As String = ""
		check_str = ""
		' Test_Result starts True and is only ever lowered, so one failing device fails the whole
		' run.
		Test_Result = True

		For idx = 1 To 32
			If DeviceList.Dev_Exist(idx) = True Then

				'‰Šú‰»
				If DeviceList.Dev_No(idx) >= 0 Then
					Select Case DeviceList.Dev_IF(idx)
						Case enDEVIF.RS232C : Com_IO = RSobj(DeviceList.Dev_No(idx))
						Case enDEVIF.GP_IB : Com_IO = GPobj(DeviceList.Dev_No(idx))
						Case enDEVIF.USB
							' USB interface objects are created anew on every run, chosen by
							' Dev_USBType 0, 1 or 2. Any other value leaves USBobj as it already
							' was.
							Select Case DeviceList.Dev_USBType(idx)
								Case 0
									USBobj(DeviceList.Dev_No(idx)) = New sigma_usb_shot_1221.USBClass
									USBobj(DeviceList.Dev_No(idx)).id = DeviceList.Dev_No(idx)
								Case 1
									USBobj(DeviceList.Dev_No(idx)) = New sigma_usb_hit_1221.USBClass
									USBobj(DeviceList.Dev_No(idx)).id = DeviceList.Dev_No(idx)
								Case 2
									USBobj(DeviceList.Dev_No(idx)) = New SGUSBECC
									USBobj(DeviceList.Dev_No(idx)).ECC_DeviceNo = DeviceList.Dev_No(idx)
							End Select

							Com_IO = USBobj(DeviceList.Dev_No(idx))
						Case enDEVIF.LAN_IP
							' The LAN settings are kept in locals so that, if the port does not
							' open, a fresh SGLAN can be rebuilt with the same settings further
							' down.
							Com_IO = LANobj(DeviceList.Dev_No(idx)) '===== 2023.1.31 =====ŽÀ‘•‚¾‚¯C³‚·‚é
							Delimiter = LANobj(DeviceList.Dev_No(idx)).Delimiter
							TimeOut = LANobj(DeviceList.Dev_No(idx)).TimeOut
							Port = LANobj(DeviceList.Dev_No(idx)).PortNum
							Host = LANobj(DeviceList.Dev_No(idx)).Host
					End Select
				End If

				'Žw—ß‚Ì“Ç‚Ý‚İ
				Select Case DeviceList.Dev_kind(idx)
					Case enDEVKind.AXIS_controller
						test_str = EnvController.Test_Str(DeviceList.Dev_Env(idx))
						Check_Mode = EnvController.Check_Mode(DeviceList.Dev_Env(idx)) '’ÇŒÇ 2012/07/19
						check_str = EnvController.Check_Str(DeviceList.Dev_Env(idx))
						' Only measurement devices get a read wait from their environment.
						' Controllers and control devices pass 0 to Connect_Test.
						comm_wait = 0
					Case enDEVKind.Keisoku
						test_str = EnvKeisoku.Test_Str(DeviceList.Dev_Env(idx))
						Check_Mode = EnvKeisoku.Check_Mode(DeviceList.Dev_Env(idx)) '’ÇŒÇ 2012/07/19
						check_str = EnvKeisoku.Check_Str(DeviceList.Dev_Env(idx))
						comm_wait = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(idx))
					Case enDEVKind.Seigyo
						test_str = EnvSeigyo.Test_Str(DeviceList.Dev_Env(idx))
						Check_Mode = EnvSeigyo.Check_Mode(DeviceList.Dev_Env(idx)) '’ÇŒÇ 2012/07/19
						check_str = EnvSeigyo.Check_Str(DeviceList.Dev_Env(idx))
						comm_wait = 0
				End Select

				' The check mode has to be set on the tester before any Connect_Test call for this
				' device.
				con.Check_Mode = Check_Mode '’ÇŒÇ 2012/07/19
				'Žw—ß‚ÌƒeƒXƒg
				If Not Com_IO Is Nothing Then
					'“Á‹ê‚È‚‚Ì‚Ìˆ—
					If DeviceList.Dev_IF(idx) = enDEVIF.USB Then
						Select Case DeviceList.Dev_USBType(idx)
							Case 0
								'ƒhƒ‰ƒCƒo‚Ì‹N“®
								If USB_SHOT_Success_Flg = False Then
									USB_SHOT_Success_Flg = USBobj(DeviceList.Dev_No(idx)).Driver_Connect(MainForm_hWnd)
								End If

								If USB_SHOT_Success_Flg = True Then
									' Waits about two seconds, measured with Timer (seconds since
									' midnight), while DoEvents keeps the form responsive, before
									' sending the test string.
									TmpPPPU = DateAndTime.Timer
									Do While DateAndTime.Timer < TmpPPPU + 2
										Application.DoEvents()
									Loop
									Connect_Test_Result = (con.Connect_Test(DeviceList.Dev_IF(idx), Com_IO, test_str, check_str, comm_wait))
								Else
									Connect_Test_Result = False
								End If
							Case 1
								''ƒhƒ‰ƒCƒo‚Ì‹N“®
								If USB_HIT_Success_Flg = False Then
									USB_HIT_Success_Flg = USBobj(DeviceList.Dev_No(idx)).Driver_Connect(MainForm_hWnd)
								End If

								If USB_HIT_Success_Flg = True Then
									TmpPPPU = DateAndTime.Timer
									Do While DateAndTime.Timer < TmpPPPU + 2
										Application.DoEvents()
									Loop
									Connect_Test_Result = (con.Connect_Test(DeviceList.Dev_IF(idx), Com_IO, test_str, check_str, comm_wait))
								Else
									Connect_Test_Result = False
								End If
							Case 2
								' For USB type 2 the result is only whether SGIOOpen succeeds; no
								' test string is exchanged.
								Connect_Test_Result = USBobj(DeviceList.Dev_No(idx)).SGIOOpen
						End Select
					Else
						Connect_Test_Result = (con.Connect_Test(DeviceList.Dev_IF(idx), Com_IO, test_str, check_str, comm_wait))
					End If

					' Dev_State and the result arrays follow IO_Open_State, not
					' Connect_Test_Result. An open device whose reply check failed still gets
					' state 1 and result 1, yet it makes Test_Result False.
					If Com_IO.IO_Open_State = True Then
						'2008/02/22 ‰º‹L‚ð’Ç‰Á
						DeviceList.Dev_State(idx) = 1
						Select Case DeviceList.Dev_IF(idx)
							Case enDEVIF.RS232C : RS_Test_Result(DeviceList.Dev_No(idx)) = 1
							Case enDEVIF.GP_IB : GP_Test_Result(DeviceList.Dev_No(idx)) = 1
							Case enDEVIF.USB : USB_Test_Result(DeviceList.Dev_No(idx)) = 1
							Case enDEVIF.LAN_IP : LAN_Test_Result(DeviceList.Dev_No(idx)) = 1
						End Select
						' For controllers marked PGC04 or Hit, GetModePGCHIT chooses which class
						' goes into SGobj. Hit also fixes AxisNum at 4 or 8, and CheckPitchBai
						' later loops over that axis count. Mark Q55 only clears Mode_PGCHIT.
						If DeviceList.Dev_kind(idx) = enDEVKind.AXIS_controller Then
							'2011/02/23 ‰º‹L‚ð’Ç‰Á
							If DeviceList.Dev_Mark(idx) = enCTRLMark.PGC04 Then
								If DeviceList.Dev_State(idx) = 1 Then
									PGCHIT = GetModePGCHIT(DeviceList.Dev_IF(idx), DeviceList.Dev_No(idx))
									If PGCHIT = True Then
										SGobj(DeviceList.Dev_Env(idx)) = New PGC04_SHOT
									Else
										SGobj(DeviceList.Dev_Env(idx)) = New PGC04
									End If
								End If
							ElseIf DeviceList.Dev_Mark(idx) = enCTRLMark.Hit Then
								If DeviceList.Dev_State(idx) = 1 Then
									PGCHIT = GetModePGCHIT(DeviceList.Dev_IF(idx), DeviceList.Dev_No(idx))
									If PGCHIT = True Then
										SGobj(DeviceList.Dev_Env(idx)) = New HIT_SHOT
										EnvController.AxisNum(DeviceList.Dev_Env(idx)) = 4
									Else
										SGobj(DeviceList.Dev_Env(idx)) = New HIT8
										EnvController.AxisNum(DeviceList.Dev_Env(idx)) = 8
									End If

								End If
								'2011/02/23 ‰º‹L‚ð’Ç‰Á
							ElseIf DeviceList.Dev_Mark(idx) = enCTRLMark.Q55 Then
								Mode_PGCHIT = False
							End If
						End If
					Else
						DeviceList.Dev_State(idx) = 0
						Select Case DeviceList.Dev_IF(idx)
							Case enDEVIF.RS232C : RS_Test_Result(DeviceList.Dev_No(idx)) = 2
							Case enDEVIF.GP_IB : GP_Test_Result(DeviceList.Dev_No(idx)) = 2
							Case enDEVIF.USB : USB_Test_Result(DeviceList.Dev_No(idx)) = 2
							Case enDEVIF.LAN_IP
								LAN_Test_Result(DeviceList.Dev_No(idx)) = 2
								' When a LAN port fails to open, its object is replaced by a new
								' SGLAN carrying the settings captured above.
								LANobj(DeviceList.Dev_No(idx)) = New SGLAN
								LANobj(DeviceList.Dev_No(idx)).Delimiter = Delimiter
								LANobj(DeviceList.Dev_No(idx)).TimeOut = TimeOut
								LANobj(DeviceList.Dev_No(idx)).PortNum = Port
								LANobj(DeviceList.Dev_No(idx)).Host = Host
						End Select
					End If

				Else
					' With no interface object there is nothing to test, so the device counts as a
					' failure.
					Connect_Test_Result = False '‚±‚ÌLØ‚È~‚©‚ç‘_‚Ç‚¨‚è‚±‚±‚ÅNG‚É‚È‚é
					DeviceList.Dev_State(idx) = 0 '2007/04/20

					Select Case DeviceList.Dev_IF(idx)
						Case enDEVIF.RS232C : RS_Test_Result(DeviceList.Dev_No(idx)) = 2
						Case enDEVIF.GP_IB : GP_Test_Result(DeviceList.Dev_No(idx)) = 2
						Case enDEVIF.USB : USB_Test_Result(DeviceList.Dev_No(idx)) = 2
						Case enDEVIF.LAN_IP : LAN_Test_Result(DeviceList.Dev_No(idx)) = 2
					End Select
				End If

				If Connect_Test_Result = False Then
					'ƒeƒXƒgƒGƒ‰[
					Test_Result = False
				End If
				' Clearing Com_IO stops the next slot from reusing this device's interface when
				' its own lookup is skipped.
				Com_IO = Nothing
			End If
		Next

		con = Nothing

		' Both flags False means every tested device passed; both True means at least one failed.
		If Test_Result = True Then
			'ƒeƒXƒgOK
			MsgProgramTabClick = False
			MsgExcelTabClick = False
		Else
			MsgProgramTabClick = True
			MsgExcelTabClick = True
		End If

	End Sub
	''' <summary>
	''' Returns True when every checked axis's pitch is an integer multiple of its pulse rate. Stops
	''' at the first axis that is not, after showing a warning. It also returns True when no
	''' controller is referenced.
	''' </summary>
	Private Function CheckPitchBai() As Boolean
	'   Ÿ†       : Àsfile‚Ì‰f«è—»¦•Ï‚£‚Ì‚èƒ`ƒFƒbƒN
	'
	'   ’Ç‰Á“ú    : 2014/06/24
	'---------------------------------------------------------------------------------------
		Dim idev As Short, iax As Short
		Dim idxEnv As Short
		Dim argno As Short
		Dim Connect_Tbl As Short
		' Indexed by slot number 1 to 32; element 0 is unused.
		Dim ExeExist(32) As Boolean
		Dim n1, n2, n As Object
		Dim nstring As String
		Dim nDbl As Double
		Dim localChkPicth As Boolean

		CheckPitchBai = True

		For idev = 1 To 32
			ExeExist(idev) = False
		Next
		'à‘s‚·‚é‘S‚Ådevice‚ð’²‚×‚é
		For idev = 1 To 3
			For argno = 1 To ExeProc(idev).Exe_Cnt
				Connect_Tbl = ExeProc(idev).Exe_Tbl(argno)
				If DeviceList.Dev_Exist(Connect_Tbl) Then
					'controller‚Ì‚Ý
					If DeviceList.Dev_kind(Connect_Tbl) = enDEVKind.AXIS_controller Then
						ExeExist(Connect_Tbl) = True
					End If
				End If
			Next argno
		Next

		For idev = 1 To 32
			If ExeExist(idev) = True Then
				idxEnv = DeviceList.Dev_Env(idev)
				With EnvController

					For iax = 1 To .AxisNum(idxEnv)
						If .Connect(idxEnv, iax) = True Then
							localChkPicth = False
							' The first group of controller types is checked on unit alone. The
							' second group is checked only when LsLev is True, and it also accepts
							' "nm". Any other controller type is never checked.
							Select Case .ControllerType(idxEnv)
								Case enCTYPE.OSAKI, enCTYPE.OSAKIPlus, enCTYPE.MonitorJr, enCTYPE.SIGMA2, enCTYPE.SIGMA2A, enCTYPE.SIGMA2B, enCTYPE.SIGMA2DL, enCTYPE.VIRTUAL, enCTYPE.SGCNT
									If .Unit(idxEnv, iax) = "μｍ" Or .Unit(idxEnv, iax) = My.Resources.str195 Or .Unit(idxEnv, iax) = "度" Or .Unit(idxEnv, iax) = My.Resources.str590 Then
										localChkPicth = True
									End If
								Case enCTYPE.SIGMA3, enCTYPE.SIGMA3A, enCTYPE.SIGMA3B, enCTYPE.SIGMA3C, enCTYPE.GLOBAL, SG3_Type, enCTYPE.CoboControlA, enCTYPE.CoboControl, enCTYPE.CoboControl_SGA200
									If .LsLev(idxEnv, iax) = True Then
										If .Unit(idxEnv, iax) = "μｍ" Or .Unit(idxEnv, iax) = My.Resources.str195 Or .Unit(idxEnv, iax) = "度" Or .Unit(idxEnv, iax) = My.Resources.str590 _
										Or .Unit(idxEnv, iax) = "nm" Then
											localChkPicth = True
										End If
									End If
							End Select
							If localChkPicth = True Then
								' Decimal division keeps exact ratios exact. For example, Pitch 10
								' and PulseRate 2 give 5, shown as "5", which passes. Pitch 1 and
								' PulseRate 3 give 0.333..., which contains "." and fails. A
								' PulseRate of 0 makes the Decimal division throw.
								n1 = CDec(.Pitch(idxEnv, iax))
								n2 = CDec(.PulseRate(idxEnv, iax))
								n = n1 / n2
								nDbl = n
								nstring = CStr(nDbl)
								' Any fractional part shows up as a decimal point in the Double's
								' string form.
								If InStr(nstring, ".") <> 0 Then
									' Language chooses between the inline message text and
									' resource str1063. The slot name and axis name are appended
									' in brackets.
									If Language = True Then
										MsgBox("移動ﾋﾟｯﾁ：1ﾊﾟﾙｽ移動量の倍数" & Chr(13) & Chr(10) & "(" & DeviceList.Dev_Name(idev) & " " & .AxisName(idxEnv, iax) & ")", MsgBoxStyle.Exclamation, My.Application.Info.Title)
									Else
										MsgBox(My.Resources.str1063 & Chr(13) & Chr(10) & "(" & DeviceList.Dev_Name(idev) & " " & .AxisName(idxEnv, iax) & ")", MsgBoxStyle.Exclamation, My.Application.Info.Title)
									End If
									CheckPitchBai = False
									Exit Function
								End If
								' A very small ratio can print in exponent form, such as 1E-05,
								' with no decimal point, so "E-" is caught separately.
								If InStr(UCase(nstring), "E-", vbBinaryCompare) <> 0 Then
									If Language = True Then
										MsgBox("移動ﾋﾟｯﾁ：1ﾊﾟﾙｽ移動量の倍数" & Chr(13) & Chr(10) & "(" & DeviceList.Dev_Name(idev) & " " & .AxisName(idxEnv, iax) & ")", MsgBoxStyle.Exclamation, My.Application.Info.Title)
									Else
										MsgBox(My.Resources.str1063 & Chr(13) & Chr(10) & "(" & DeviceList.Dev_Name(idev) & " " & .AxisName(idxEnv, iax) & ")", MsgBoxStyle.Exclamation, My.Application.Info.Title)
									End If
									CheckPitchBai = False
									Exit Function
								End If
							End If

						End If
					Next iax
				End With
			End If
		Next

	End Function
	End Class
