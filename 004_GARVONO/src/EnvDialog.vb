' Backs a modal settings dialog for measurement runs. It covers what happens to Excel at the end,
' Excel's window mode, the separator character, the space count, time writing, return to origin,
' auto test, the beep and an end-of-plan symbol. The caller fills the public properties before the
' form loads, and Load copies them into the controls. As the user edits, control handlers write
' straight back into the same private fields. OK and Cancel only set Answer before closing, so
' Answer is what tells the two apart, since edits already sit in the fields either way.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports NationalInstruments
Imports System.ComponentModel

Friend Class EnvDialog
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set False on every Load and True only by OK, so a dialog closed any other way reports False.
	''' </summary>
	Private d_Answer As Boolean
	Private d_Ex_Close As Boolean
	Private d_Ex_MsgClose As Boolean
	''' <summary>
	''' Holds at most one character, because both the Separator setter and the text box validation
	''' reduce input to a single character.
	''' </summary>
	Private d_Separator As String
	''' <summary>
	''' Kept within 0 to 99 by both the SpaceNum setter and TextSpace validation.
	''' </summary>
	Private d_SpaceNum As Short
	Private d_Time_Wrt As Boolean
	Private d_ReturnOrg As Boolean
	''' <summary>
	''' Indexes the three _OptionExcelSize radio buttons: 0, 1 or 2.
	''' </summary>
	Private d_ExcelDisplayMode As Short
	Private d_Auto_Test As Boolean
    Private d_Beep_Sound As Boolean
    '2012/10/24
    Private d_PlanEndStrFlg As Boolean              '計測終了記号使用判定
    ''' <summary>
    ''' Stays non-empty through the PlanEndCellStr setter, but TxtEndStr_Validating writes it
    ''' directly.
    ''' </summary>
    Private d_PlanEndCellStr As String              '計測終了記号セル(既定値'END')

    Private Sub Set_Fontvalue()
        ' under constraction  27.08.08
        Dim i As Byte

        On Error Resume Next
        i = Me.Font.GdiCharSet

    End Sub
    
    Private Sub CheckAutoTest_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAutoTest.CheckStateChanged

        If CheckAutoTest.CheckState = CheckState.Unchecked Then
            d_Auto_Test = False
        Else
            d_Auto_Test = True
        End If
    End Sub

	''' <summary>
	''' Restores defaults: Excel stays open, the close message is checked, the separator is ",", the
	''' space count is 15, time writing is off, return to origin is on, auto test is off, there is
	''' no beep and the end symbol "END" is unused. Fields are also set directly after each control
	''' change, because changing Text in code raises no Validating event and setting Checked in code
	''' raises no Click event.
	''' </summary>
	Private Sub CommandInit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandInit.Click
        Me._OptionExcel_0.Checked = True
        Me.FrameMsg.Enabled = False
        Me.CheckExcelMsg.Enabled = False
        d_Ex_Close = False
        Me.CheckExcelMsg.CheckState = CheckState.Checked
        d_Ex_MsgClose = True
        Me.TextSeparator.Text = ","
        d_Separator = Me.TextSeparator.Text
        ' Assigning Text in code bypasses TextSpace_Validating, so the field is filled from the
        ' same text here.
        Me.TextSpace.Text = CStr(15)
        d_SpaceNum = CShort(Me.TextSpace.Text)
        Me.CheckTimeWrt.CheckState = CheckState.Unchecked
        d_Time_Wrt = False
        Me.CheckReturnOrigin.CheckState = CheckState.Checked
        d_ReturnOrg = True

        d_ExcelDisplayMode = 0
        If d_ExcelDisplayMode = 0 Then
            _OptionExcelSize_0.Checked = True
        ElseIf d_ExcelDisplayMode = 1 Then
            _OptionExcelSize_1.Checked = True
        ElseIf d_ExcelDisplayMode = 2 Then
            _OptionExcelSize_2.Checked = True
        End If

        Me.d_Auto_Test = False
        Me.CheckAutoTest.CheckState = CheckState.Unchecked


        'BEEP音
        Me.d_Beep_Sound = False
        ' The beep and end-symbol options react only to Click, which setting Checked in code does
        ' not raise, so d_Beep_Sound and d_PlanEndStrFlg are assigned explicitly above.
        Me._OptionBeep_0.Checked = True
        Me._OptionBeep_1.Checked = False

        '2012/10/24
        Me.d_PlanEndStrFlg = False
        Me._OptEndStr_0.Checked = True
        Me._OptEndStr_1.Checked = False
        Me.TxtEndStr.Enabled = False
        Me.d_PlanEndCellStr = "END"
        Me.TxtEndStr.Text = "END"

    End Sub

    ''' <summary>
    ''' Copies the property values into the controls. Any property set after this point is not shown
    ''' on screen. Setting a CheckState or Checked here raises the CheckStateChanged and
    ''' CheckedChanged handlers, which write back the value just loaded and so leave the fields
    ''' unchanged.
    ''' </summary>
    Private Sub EnvDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Answer = False
        ' With Language False, captions are replaced from resources and English literals.
        ' Otherwise the designer captions stay as they are.
        If Language = False Then
            Me.Text = My.Resources.str226
            Me.Frame2.Text = My.Resources.str223
            Me.Frame4.Text = My.Resources.str219
            Me.Frame5.Text = My.Resources.str224
            Me.Label1.Text = My.Resources.str225
            Me.Frame8.Text = My.Resources.str221
            Me.CommandInit.Text = My.Resources.str220
            Me.CancelButton_Renamed.Text = My.Resources.str144
            Me.CheckAutoTest.Font = New System.Drawing.Font("MS UI Gothic", 8)
            Me.CheckAutoTest.Text = My.Resources.str227
            Me.Frame7.Text = My.Resources.str121
            Me.CheckTimeWrt.Font = New System.Drawing.Font("MS UI Gothic", 8)
            Me.CheckTimeWrt.Text = My.Resources.str228
            Me.CheckReturnOrigin.Font = New System.Drawing.Font("MS UI Gothic", 8)
            Me.CheckReturnOrigin.Text = My.Resources.str229
            Me.FrameMsg.Text = My.Resources.str230
            Me.CheckExcelMsg.Text = My.Resources.str231
            Me.Frame3.Text = My.Resources.str232
            Me._OptionExcel_0.Text = "Do not close Excel when measurement ends."
            Me._OptionExcel_1.Text = My.Resources.str234
            Me.Frame6.Text = My.Resources.str235
            Me._OptionExcelSize_0.Text = My.Resources.str236
            Me._OptionExcelSize_1.Text = "Run at normal size without scrolling."
            Me._OptionExcelSize_2.Text = "Run minimized and restore the size after measurement."

            Me._OptionBeep_0.Text = "Not sound beep"
            Me._OptionBeep_1.Text = "Sound beep"

            '2012/10/24
            Me.GroupBox2.Text = "End Symbol"
            Me._OptEndStr_0.Text = "Not Use"
            Me._OptEndStr_1.Text = "Use"
        End If

        ' The close-message option only makes sense when Excel is closed at the end, so its frame
        ' is enabled only in that case.
        If Ex_Close = False Then
            Me._OptionExcel_0.Checked = True
            Me.FrameMsg.Enabled = False
            Me.CheckExcelMsg.Enabled = False
        Else
            Me._OptionExcel_1.Checked = True
            Me.FrameMsg.Enabled = True
            Me.CheckExcelMsg.Enabled = True
        End If

        If Ex_MsgClose = False Then
            Me.CheckExcelMsg.CheckState = CheckState.Unchecked
        Else
            Me.CheckExcelMsg.CheckState = CheckState.Checked
        End If
        ' The text boxes get the stored values without validation. Input passes through the checks
        ' only when the user leaves the box.
        Me.TextSeparator.Text = Me.Separator
        Me.TextSpace.Text = CStr(Me.SpaceNum)
        If Time_Wrt = False Then
            Me.CheckTimeWrt.CheckState = CheckState.Unchecked
        Else
            Me.CheckTimeWrt.CheckState = CheckState.Checked
        End If
        If Return_Origin = False Then
            Me.CheckReturnOrigin.CheckState = CheckState.Unchecked
        Else
            Me.CheckReturnOrigin.CheckState = CheckState.Checked
        End If
        If Me.ExcelDisplayMode = 0 Then
            Me._OptionExcelSize_0.Checked = True
        ElseIf Me.ExcelDisplayMode = 1 Then
            Me._OptionExcelSize_1.Checked = True
        ElseIf Me.ExcelDisplayMode = 2 Then
            Me._OptionExcelSize_2.Checked = True
        End If
        If Me.Auto_Test = True Then
            Me.CheckAutoTest.CheckState = CheckState.Checked
        Else
            Me.CheckAutoTest.CheckState = CheckState.Unchecked
        End If

        'BEEP音 2008/3/18
        If Me.Beep_Sound = True Then
            ' Both buttons are set explicitly, and the Click handlers do not run, so Beep_Sound
            ' keeps the value the caller gave.
            Me._OptionBeep_0.Checked = False
            Me._OptionBeep_1.Checked = True
        Else
            Me._OptionBeep_0.Checked = True
            Me._OptionBeep_1.Checked = False
        End If

        '2012/10/24
        If Me.PlanEndStrFlg = True Then
            ' The symbol text box can be edited only while the end symbol is in use, which mirrors
            ' _OptEndStr_1_Click.
            Me._OptEndStr_0.Checked = False
            Me._OptEndStr_1.Checked = True
            Me.TxtEndStr.Enabled = True
        Else
            Me._OptEndStr_0.Checked = True
            Me._OptEndStr_1.Checked = False
            Me.TxtEndStr.Enabled = False
        End If
        ' Filled regardless of the flag, so the stored symbol survives switching the option off
        ' and on again.
        Me.TxtEndStr.Text = Me.PlanEndCellStr

        If Language = True Then
            Set_Fontvalue()
        End If

    End Sub

	''' <summary>
	''' Closing does not undo edits already written into the fields, so the caller must check Answer
	''' before reading them.
	''' </summary>
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Answer = False
        Me.Close()
	End Sub

	Private Sub CheckExcelMsg_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckExcelMsg.CheckStateChanged
		If CheckExcelMsg.CheckState = CheckState.Unchecked Then
			d_Ex_MsgClose = False
		Else
			d_Ex_MsgClose = True
		End If
	End Sub

	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Me.Answer = True
        Me.Close()
	End Sub

	''' <summary>
	''' CheckedChanged fires on both the button losing the check and the one gaining it, so each
	''' handler acts only when its own button becomes checked.
	''' </summary>
	Private Sub _OptionExcel_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionExcel_0.CheckedChanged
		If _OptionExcel_0.Checked = True Then
			d_Ex_Close = False
			Me.FrameMsg.Enabled = False
			Me.CheckExcelMsg.Enabled = False
		End If
	End Sub

	Private Sub _OptionExcel_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionExcel_1.CheckedChanged
		If _OptionExcel_1.Checked = True Then
			d_Ex_Close = True
			Me.FrameMsg.Enabled = True
			Me.CheckExcelMsg.Enabled = True
		End If
	End Sub

	''' <summary>
	''' Together the three handlers keep d_ExcelDisplayMode equal to the index of the checked size
	''' button.
	''' </summary>
	Private Sub _OptionExcelSize_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionExcelSize_0.CheckedChanged
        If _OptionExcelSize_0.Checked = True Then
            d_ExcelDisplayMode = 0
        End If
	End Sub

	Private Sub _OptionExcelSize_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionExcelSize_1.CheckedChanged
        If _OptionExcelSize_1.Checked = True Then
            d_ExcelDisplayMode = 1
        End If
	End Sub

	Private Sub _OptionExcelSize_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionExcelSize_2.CheckedChanged
        If _OptionExcelSize_2.Checked = True Then
            d_ExcelDisplayMode = 2
        End If
	End Sub

	Private Sub TextSeparator_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSeparator.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' Any length other than one fails: an empty box and ",;" are both rejected, and ";" is
		' accepted.
		If Len(TextSeparator.Text) <> 1 Then
			If Language = True Then
                MsgBox("区切り文字を１文字指定してください。", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			Else
                MsgBox(My.Resources.str1027, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			End If
			' A cancelled Validating keeps focus in the text box until a single character is
			' entered.
			Cancel = True
		Else
			d_Separator = TextSeparator.Text
			Cancel = False
		End If
		eventArgs.Cancel = Cancel
	End Sub

	''' <summary>
	''' MaxLength 2 allows text like "99" or "1.". CDbl("1.") = 1 passes the 0..99 check, and CShort
	''' converts it to 1.
	''' </summary>
	Private Sub TextSpace_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpace.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' OrElse stops at IsNumeric, so CDbl never sees non-numeric text such as "ab".
		If IsNumeric(TextSpace.Text) = False OrElse CDbl(TextSpace.Text) < 0 OrElse CDbl(TextSpace.Text) > 99 Then
			If Language = True Then
                MsgBox("ｽﾍﾟｰｽ = 0 - 99", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			Else
                MsgBox(My.Resources.str224 & " = 0 - 99", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			End If
			Cancel = True
		Else
			' CShort rounds to the nearest even number, so the text ".5" passes the range check as
			' 0.5 and is stored as 0.
			d_SpaceNum = CShort(TextSpace.Text)
			Cancel = False
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub CheckTimeWrt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTimeWrt.CheckStateChanged
		If CheckTimeWrt.CheckState = CheckState.Unchecked Then
			d_Time_Wrt = False
		Else
			d_Time_Wrt = True
		End If
	End Sub

	Private Sub CheckReturnOrigin_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckReturnOrigin.CheckStateChanged
		If CheckReturnOrigin.CheckState = CheckState.Unchecked Then
			d_ReturnOrg = False
		Else
			d_ReturnOrg = True
		End If
	End Sub

    ''' <summary>
    ''' Read by the caller after the dialog closes: True only after OK.
    ''' </summary>
    Public Property Answer() As Boolean
        Get
            Answer = d_Answer
        End Get
        Set(ByVal Value As Boolean)
            d_Answer = Value
        End Set
    End Property

	Public Property Ex_Close() As Boolean
		Get
			Ex_Close = d_Ex_Close
		End Get
		Set(ByVal Value As Boolean)
			d_Ex_Close = Value
		End Set
	End Property

	Public Property Ex_MsgClose() As Boolean
		Get
			Ex_MsgClose = d_Ex_MsgClose
		End Get
		Set(ByVal Value As Boolean)
			d_Ex_MsgClose = Value
		End Set
	End Property

	Public Property Separator() As String
		Get
			Separator = d_Separator
		End Get
		Set(ByVal Value As String)
			' An empty value leaves the old separator. A longer one keeps only its first
			' character, so ";," becomes ";".
			If Len(Value) > 0 Then
				d_Separator = Mid(Value, 1, 1)
			End If
		End Set
	End Property

	Public Property SpaceNum() As Short
		Get
			SpaceNum = d_SpaceNum
		End Get
		Set(ByVal Value As Short)
			' Out-of-range values are ignored without error, so assigning 120 leaves the previous
			' count in place.
			If Value < 0 Or Value > 99 Then
			Else
				d_SpaceNum = Value
			End If
		End Set
	End Property

	Public Property Time_Wrt() As Boolean
		Get
			Time_Wrt = d_Time_Wrt
		End Get
		Set(ByVal Value As Boolean)
            d_Time_Wrt = Value
        End Set
    End Property

    Public Property Return_Origin() As Boolean
        Get
            Return_Origin = d_ReturnOrg
        End Get
        Set(ByVal Value As Boolean)
            d_ReturnOrg = Value
        End Set
    End Property

    Public Property ExcelDisplayMode() As Short
        Get
            ExcelDisplayMode = d_ExcelDisplayMode
        End Get
        Set(ByVal Value As Short)
            ' Only 0, 1 and 2 are stored. Any other value keeps the current mode and leaves Load's
            ' size buttons as the designer set them.
            If Value < 0 Or Value > 2 Then
            Else
                d_ExcelDisplayMode = Value
            End If
        End Set
    End Property

    Public Property Auto_Test() As Boolean
        Get
            Auto_Test = d_Auto_Test
        End Get
        Set(ByVal Value As Boolean)
            d_Auto_Test = Value
        End Set
    End Property

    Public Property Beep_Sound() As Boolean
        Get
            Beep_Sound = Me.d_Beep_Sound
        End Get
        Set(ByVal Value As Boolean)
            Me.d_Beep_Sound = Value
        End Set
    End Property

    '2012/10/24
    Public Property PlanEndStrFlg() As Boolean
        Get
            PlanEndStrFlg = d_PlanEndStrFlg
        End Get
        Set(ByVal Value As Boolean)
            d_PlanEndStrFlg = Value
        End Set
    End Property

    Public Property PlanEndCellStr() As String
        Get
            PlanEndCellStr = d_PlanEndCellStr
        End Get
        Set(ByVal Value As String)
            ' An empty string is ignored, so the default "END" from CommandInit or a previous
            ' value remains.
            If Len(Value) > 0 Then
                d_PlanEndCellStr = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The beep options are handled on Click rather than CheckedChanged, so only user clicks change
    ''' Beep_Sound. Load and CommandInit set it themselves.
    ''' </summary>
    Private Sub _OptionBeep_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionBeep_0.Click
        Me.Beep_Sound = False
    End Sub

    Private Sub _OptionBeep_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionBeep_1.Click
        Me.Beep_Sound = True
    End Sub

    '2012/10/24
    Private Sub _OptEndStr_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptEndStr_0.Click
        ' The flag and the text box's enabled state are changed together, as in Load and
        ' CommandInit.
        Me.PlanEndStrFlg = False
        Me.TxtEndStr.Enabled = False
    End Sub

    Private Sub _OptEndStr_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptEndStr_1.Click
        Me.PlanEndStrFlg = True
        Me.TxtEndStr.Enabled = True
    End Sub


    Private Sub TxtEndStr_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEndStr.Validating
        ' Writes the field directly rather than through PlanEndCellStr, so, unlike the setter, an
        ' empty text is stored as is.
        Me.d_PlanEndCellStr = Me.TxtEndStr.Text
    End Sub

End Class
