' Runs a connection test on one communication channel and reports the outcome. The caller sets the
' channel kind (Interface_Renamed 1 to 4), CommNo, the strings, Check_Mode, Read_Wait, Mode_Enable
' and USBType before the form loads, and Load copies them into the controls. TestButton picks the
' channel object from the shared RSobj, GPobj, USBobj or LANobj array and runs the test. It stores
' 1 (pass) or 2 (fail) in TestResult and in that kind's shared result array. OffButton closes the
' open channel and resets the result to 0. OK and Cancel set Answer before closing.
Option Strict Off
Option Explicit On
Friend Class CommTestDialog
	Inherits System.Windows.Forms.Form
	
	Private d_Interface As Short
	Private d_CommNo As Short
	Private d_Wrt_Str As String
	Private d_Check_Mode As Short
	Private d_Check_Str As String
	Private d_TestResult As Short
	''' <summary>
	''' Indices 0 to 3 match OptionTest_0 to OptionTest_3; an index outside that range throws
	''' IndexOutOfRangeException through Mode_Enable.
	''' </summary>
	Dim d_Mode_Enable(3) As Short
	Private d_Read_Wait As Short
	Private d_USBType As Short
	Private d_Answer As Boolean
	
	Dim Read_Str As String
	
	
	Private Sub Set_Fontvalue()
		On Error Resume Next
		Dim Ret As Byte
		Ret = Font.GdiCharSet
	End Sub
	
	''' <summary>
	''' Load sets TestResult to -1, meaning no test has run yet; later clicks move it to 0, 1 or 2.
	''' </summary>
	Private Sub CommTestDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		
		
		d_Answer = False
		
		If Language = False Then
			Me.Text = My.Resources.str240
			Frame2.Text = My.Resources.str241
			Frame1.Text = My.Resources.str242
			OptionTest_0.Text = My.Resources.str243
			OptionTest_1.Text = My.Resources.str244
			OptionTest_2.Text = My.Resources.str245
			OptionTest_3.Text = My.Resources.str246
			Frame3.Text = My.Resources.str247
			Frame5.Text = My.Resources.str248
			TestButton.Text = My.Resources.str249
			OffButton.Text = My.Resources.str250
			OKButton.Text = My.Resources.str142
			CancelButton_Renamed.Text = My.Resources.str144
		End If
		'送信文字列の表示
		TextWrt.Text = Wrt_Str
		
		'確認内容のオプション指定の表示
		
		If Check_Mode = 1 Then
			OptionTest_1.Checked = True
			TextCheck.Enabled = False
		ElseIf Check_Mode = 2 Then 
			OptionTest_2.Checked = True
			TextCheck.Enabled = False
		ElseIf Check_Mode = 3 Then 
			OptionTest_3.Checked = True
			TextCheck.Enabled = True
		Else 
			OptionTest_0.Checked = True
			TextCheck.Enabled = False
		End If
		' These run after Checked is set, so a preselected option can end up checked but disabled.
		OptionTest_0.Enabled = Mode_Enable(0)
		OptionTest_1.Enabled = Mode_Enable(1)
		OptionTest_2.Enabled = Mode_Enable(2)
		OptionTest_3.Enabled = Mode_Enable(3)
		'確認文字列の表示
		TextCheck.Text = Check_Str
		
		TextRed.Text = ""
		_PictureState_0.Visible = False
		_PictureState_1.Visible = False
		_PictureState_2.Visible = False
		
		TestResult = -1
		
		If Language = True Then
			Set_Fontvalue()
		End If
		
		' For USBType 2 the test only opens the device, so send and check settings are locked
		' here, overriding Mode_Enable.
		If Interface_Renamed = 3 Then
			If USBType = 2 Then
				Frame1.Enabled = False
				Frame2.Enabled = False
				Frame3.Enabled = False
				
				OptionTest_0.Enabled = False
				OptionTest_1.Enabled = False
				OptionTest_2.Enabled = False
				OptionTest_3.Enabled = False
			End If
		End If
	End Sub
	
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		d_Answer = False
		Me.Close()
	End Sub
	
	Private Sub OffButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OffButton.Click
		Dim RSCommObject As Object = Nothing
		Dim LanHost As String = ""
		Dim LanDeli As String = ""
		Dim LANPortNum As Integer
		Dim LANtimeout As Integer
		
		' RSCommObject is Object and Option Strict is Off, so the calls below are late bound. A
		' channel object without those members throws at run time.
		If Interface_Renamed = 1 Then
			RSCommObject = RSobj(CommNo)
		ElseIf Interface_Renamed = 2 Then 
			RSCommObject = GPobj(CommNo)
		ElseIf Interface_Renamed = 3 Then 
			RSCommObject = USBobj(CommNo)
		ElseIf Interface_Renamed = 4 Then 
			' The LAN settings are saved first because the object is replaced with a new SGLAN
			' further down.
			RSCommObject = LANobj(CommNo)
			LanDeli = LANobj(CommNo).Delimiter
			LANtimeout = LANobj(CommNo).TimeOut
			LANPortNum = LANobj(CommNo).PortNum
			LanHost = LANobj(CommNo).Host
		End If
		
		If Not RSCommObject Is Nothing Then
			' The close and the 0 result on the form happen only for an open channel. The shared
			' result array below is reset in every case.
			If RSCommObject.IO_Open_State = True Then
				RSCommObject.SGIOClose()
				RSCommObject.IO_Read_DoEvents = True
				TestResult = 0
				_PictureState_2.Visible = False
				_PictureState_1.Visible = False
				_PictureState_0.Visible = True
			End If
		End If
		
		' The LAN object is rebuilt from the saved settings whether or not it was open.
		If Interface_Renamed = 4 Then
			LANobj(CommNo) = New SGLAN
			LANobj(CommNo).Delimiter = LanDeli
			LANobj(CommNo).TimeOut = LANtimeout
			LANobj(CommNo).PortNum = LANPortNum
			LANobj(CommNo).Host = LanHost
		End If
		
		Select Case Interface_Renamed
			Case 1
				RS_Test_Result(CommNo) = 0
			Case 2
				GP_Test_Result(CommNo) = 0
			Case 3
				USB_Test_Result(CommNo) = 0
			Case 4
				LAN_Test_Result(CommNo) = 0
			Case Else
		End Select
		
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		d_Answer = True
		Me.Close()
	End Sub
	
	Public Property Interface_Renamed() As Short
		Get
			Interface_Renamed = d_Interface
		End Get
		Set(ByVal Value As Short)
			d_Interface = Value
		End Set
	End Property
	
	
	Public Property CommNo() As Short
		Get
			CommNo = d_CommNo
		End Get
		Set(ByVal Value As Short)
			d_CommNo = Value
		End Set
	End Property
	
	
	Public Property Wrt_Str() As String
		Get
			Wrt_Str = d_Wrt_Str
		End Get
		Set(ByVal Value As String)
			d_Wrt_Str = Value
		End Set
	End Property
	
	
	Public Property Check_Mode() As Short
		Get
			Check_Mode = d_Check_Mode
		End Get
		Set(ByVal Value As Short)
			d_Check_Mode = Value
		End Set
	End Property
	
	
	Public Property Check_Str() As String
		Get
			Check_Str = d_Check_Str
		End Get
		Set(ByVal Value As String)
			d_Check_Str = Value
		End Set
	End Property
	
	
	Public Property Read_Wait() As Short
		Get
			Read_Wait = d_Read_Wait
		End Get
		Set(ByVal Value As Short)
			d_Read_Wait = Value
		End Set
	End Property
	
	
	ReadOnly Property Answer() As Boolean
		Get
			Answer = d_Answer
		End Get
	End Property
	Public Property TestResult() As Short
		Get
			TestResult = d_TestResult
		End Get
		Set(ByVal Value As Short)
			d_TestResult = Value
		End Set
	End Property
	''' <summary>
	''' Default property, so the caller can index the dialog directly, for example dlg(2) = False to
	''' disable OptionTest_2.
	''' </summary>
	Default Public Property Mode_Enable(ByVal ModeNo As Short) As Boolean
		Get
			Mode_Enable = d_Mode_Enable(ModeNo)
		End Get
		Set(ByVal Value As Boolean)
			d_Mode_Enable(ModeNo) = Value
		End Set
	End Property
	
	
	Public Property USBType() As Short
		Get
			USBType = d_USBType
		End Get
		Set(ByVal Value As Short)
			d_USBType = Value
		End Set
	End Property
	
	''' <summary>
	''' Shows the wait cursor, tests the selected channel, then shows either the pass picture or the
	''' fail picture and the text read back.
	''' </summary>
	Private Sub TestButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestButton.Click
		Dim connect_Test As ConnectTestClass
		connect_Test = New ConnectTestClass
		
		Dim ConnectFlg As Boolean
		Dim LANPortNum As Integer
		Dim LANtimeout As Integer
		Dim Filler As Single
		Dim LanHost As String = ""
		Dim LanDeli As String = ""
		
		Dim COMMObj As Object
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		COMMObj = Nothing
		_PictureState_1.Visible = False
		_PictureState_2.Visible = False
		
		If Interface_Renamed = 1 Then
			COMMObj = RSobj(CommNo)
		ElseIf Interface_Renamed = 2 Then 
			COMMObj = GPobj(CommNo)
		ElseIf Interface_Renamed = 3 Then 
			' Each click creates a new USB object. For USBType 2 the device number is zero-based,
			' so CommNo 1 gives ECC_DeviceNo 0.
			Select Case USBType
				Case 0
					USBobj(CommNo) = New sigma_usb_shot_1221.USBClass
					USBobj(CommNo).id = CommNo
				Case 1
					USBobj(CommNo) = New sigma_usb_hit_1221.USBClass
					USBobj(CommNo).id = CommNo
				Case 2
					USBobj(CommNo) = New SGUSBECC
					USBobj(CommNo).ECC_DeviceNo = CommNo - 1
			End Select
			COMMObj = USBobj(CommNo)
		ElseIf Interface_Renamed = 4 Then 
			COMMObj = LANobj(CommNo)
			LanDeli = LANobj(CommNo).Delimiter
			LANtimeout = LANobj(CommNo).TimeOut
			LANPortNum = LANobj(CommNo).PortNum
			LanHost = LANobj(CommNo).Host
		End If
		connect_Test.Check_Mode = Check_Mode
		If Interface_Renamed = 3 Then
			Select Case USBType
				Case 0
					' Driver_Connect runs only until it first succeeds. The shared flag keeps that
					' success for later tests and other dialogs.
					If USB_SHOT_Success_Flg = False Then
						ConnectFlg = USBobj(CommNo).Driver_Connect(MainForm_hWnd)
						USB_SHOT_Success_Flg = ConnectFlg
					End If
					If USB_SHOT_Success_Flg Then
						' Waits two seconds while still handling window messages before testing.
						' USB tests pass 0 as the read wait instead of Read_Wait.
						Filler = DateAndTime.Timer
						Do While DateAndTime.Timer < (Filler + 2)
							Application.DoEvents()
						Loop 
						ConnectFlg = connect_Test.Connect_Test(Interface_Renamed, COMMObj, TextWrt.Text, TextCheck.Text, 0)
					Else
						ConnectFlg = False
					End If
				Case 1
					If USB_HIT_Success_Flg = False Then
						ConnectFlg = USBobj(CommNo).Driver_Connect(MainForm_hWnd)
						USB_HIT_Success_Flg = ConnectFlg
					End If
					If USB_HIT_Success_Flg Then
						Filler = DateAndTime.Timer
						Do While DateAndTime.Timer < (Filler + 2)
							Application.DoEvents()
						Loop 
						ConnectFlg = connect_Test.Connect_Test(Interface_Renamed, COMMObj, TextWrt.Text, TextCheck.Text, 0)
					Else
						ConnectFlg = False
					End If
				Case 2
					' This path only opens the device and exchanges no string. Connect_Test is
					' never called, so TextRed shows the Read_Str of a fresh ConnectTestClass.
					ConnectFlg = USBobj(CommNo).SGIOOpen()
				Case Else
			End Select
			
		Else
			' RS, GP and LAN channels are tested with the text box contents directly, not with
			' Wrt_Str and Check_Str.
			ConnectFlg = connect_Test.Connect_Test(Interface_Renamed, COMMObj, TextWrt.Text, TextCheck.Text, Read_Wait)
		End If
		' A USBType outside 0 to 2 leaves ConnectFlg False, so it is reported as a failure.
		If ConnectFlg Then
			TestResult = 1
			_PictureState_0.Visible = False
			_PictureState_2.Visible = False
			_PictureState_1.Visible = True
			Select Case Interface_Renamed
				Case 1
					RS_Test_Result(CommNo) = 1
				Case 2
					GP_Test_Result(CommNo) = 1
				Case 3
					USB_Test_Result(CommNo) = 1
				Case 4
					LAN_Test_Result(CommNo) = 1
				Case Else
			End Select
		Else
			TestResult = 2
			_PictureState_0.Visible = False
			_PictureState_2.Visible = True
			_PictureState_1.Visible = False
			Select Case Interface_Renamed
				Case 1
					RS_Test_Result(CommNo) = 2
				Case 2
					GP_Test_Result(CommNo) = 2
				Case 3
					USB_Test_Result(CommNo) = 2
				Case 4
					LAN_Test_Result(CommNo) = 2
					'ifaceが4の場合失敗するとセットされたLANobjが壊れてしまうため再度セットする。
					LANobj(CommNo) = New SGLAN
					LANobj(CommNo).Delimiter = LanDeli
					LANobj(CommNo).TimeOut = LANtimeout
					LANobj(CommNo).PortNum = LANPortNum
					LANobj(CommNo).Host = LanHost
				Case Else
			End Select
		End If
		
		
		TextRed.Text = connect_Test.Read_Str
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub TextCheck_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextCheck.Validating
		' Cancel is read and written back unchanged, so validation never blocks focus. It only
		' copies the text into the property.
		Dim Cancel As Boolean = eventArgs.Cancel
		Check_Str = TextCheck.Text
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub TextWrt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextWrt.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Wrt_Str = TextWrt.Text
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Each option handler keeps TextCheck enabled only for mode 3, the same rule Load applies.
	''' </summary>
	Private Sub OptionTest_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_0.Click
		Check_Mode = 0
		TextCheck.Enabled = False
	End Sub
	
	Private Sub OptionTest_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_1.Click
		Check_Mode = 1
		TextCheck.Enabled = False
	End Sub
	
	Private Sub OptionTest_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_2.Click
		Check_Mode = 2
		TextCheck.Enabled = False
	End Sub
	
	Private Sub OptionTest_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionTest_3.Click
		Check_Mode = 3
		TextCheck.Enabled = True
	End Sub
End Class
