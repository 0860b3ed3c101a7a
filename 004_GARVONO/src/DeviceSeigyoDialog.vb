' A modal dialog for editing one device control exchange. The caller sets the write string, read
' string, wait time, interval, interval visibility and read mode through properties, shows the
' form, and after it closes reads those properties and Answer. Load copies the properties into the
' controls. When Language is False, Load also swaps the captions for resource strings. The
' Validating handlers range-check the numbers and write edits back into the backing fields. OK
' copies the interval, read mode and read string and sets Answer to True, while Cancel leaves
' Answer False.
Option Strict Off
Option Explicit On
Friend Class DeviceSeigyoDialog
	Inherits System.Windows.Forms.Form

    Private Sub Set_Fontvalue()
        On Error Resume Next

        Dim LcId As Byte

        LcId = Me.Font.GdiCharSet
    End Sub

    Private d_Wrt_Str As String
    Public Property Wrt_Str() As String
        Get
            Wrt_Str = d_Wrt_Str
        End Get
        Set(ByVal value As String)
            d_Wrt_Str = value
        End Set
    End Property

	Private d_Red_Str As String
	Public Property Red_Str() As String
		Get
            Red_Str = d_Red_Str
		End Get
        Set(ByVal value As String)
            d_Red_Str = value
        End Set
	End Property

    ''' <summary>
    ''' Changes only in TextWaitTime_Validating, and only when the text lies in 0 to 9999; otherwise
    ''' the value set by the caller stays.
    ''' </summary>
    Private d_Wait_Time As Short
    Public Property Wait_Time() As Short
        Get
            Wait_Time = d_Wait_Time
        End Get
        Set(ByVal value As Short)
            d_Wait_Time = value
        End Set
    End Property

    Private d_Interval_Enable As Boolean
    Public Property Interval_Enable() As Boolean
        Get
            Interval_Enable = d_Interval_Enable
        End Get
        Set(ByVal value As Boolean)
            d_Interval_Enable = value
        End Set
    End Property

    ''' <summary>
    ''' OKButton_Click sets this straight from TextInterval; TextInterval_Validating only checks the
    ''' range and stores nothing.
    ''' </summary>
    Private d_Interval As Short
    Public Property Interval() As Short
        Get
            Interval = d_Interval
        End Get
        Set(ByVal value As Short)
            d_Interval = value
        End Set
    End Property

    Private d_Red_Mode As Boolean
    Public Property ReadMode() As Boolean
        Get
            ReadMode = d_Red_Mode
        End Get
        Set(ByVal value As Boolean)
            d_Red_Mode = value
        End Set
    End Property

	''' <summary>
	''' False after Load and after Cancel, and True only after OK, so callers can tell a confirmed
	''' edit from a dismissal.
	''' </summary>
	Private d_Answer As Boolean
	Public ReadOnly Property Answer() As Boolean
		Get
            Answer = d_Answer
		End Get
	End Property

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        d_Answer = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DeviceSeigyoDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Reset on every Load so that an earlier OK on a reused instance does not carry over.
        d_Answer = False
		TextSeigyo.Text = Wrt_Str
		TextRead.Text = Red_Str
        TextWaitTime.Text = CStr(Wait_Time)
        TextInterval.Text = CStr(Interval)
        FrameInterval.Visible = Interval_Enable
        ' True selects the Receive option and enables the read frame, while False selects Not
        ' receive and disables it.
        If ReadMode = True Then
            _OptionRcvMode_1.Checked = True
            Frame1.Enabled = True
        Else
            _OptionRcvMode_0.Checked = True
            Frame1.Enabled = False
        End If

        If Language = False Then
            Me.Text = My.Resources.str209
            Frame5.Text = My.Resources.str168
            Frame1.Text = My.Resources.str169
            Frame2.Text = My.Resources.str210
            FrameInterval.Text = My.Resources.str136
            OKButton.Text = My.Resources.str142
            CancelButton_Renamed.Text = My.Resources.str144

            Frame6.Text = "Reception"
            _OptionRcvMode_0.Text = "Not receive"
            _OptionRcvMode_1.Text = "Receive"
        End If
        ' When SGLCESFlg is False, the receive options are hidden and Frame1 is enabled whatever
        ' ReadMode says, then moved up to Top 30 into the space the options left.
        If SGLCESFlg = True Then
            _OptionRcvMode_0.Visible = True
            _OptionRcvMode_1.Visible = True
        Else
            _OptionRcvMode_0.Visible = False
            _OptionRcvMode_1.Visible = False
            Frame1.Enabled = True
            Frame1.Top = 30
        End If

        '*****多言語対応　2008/06/09*****
        If GARVONO.Language = True Then
            Call Set_Fontvalue()
        End If
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' CShort throws on non-numeric text, and fractional text is rounded, so "12.5" becomes 12.
        Interval = CShort(TextInterval.Text)
        ' If neither option is checked, ReadMode keeps the value it had when the dialog loaded.
        If _OptionRcvMode_0.Checked = True Then
            ReadMode = False
        ElseIf _OptionRcvMode_1.Checked = True Then
            ReadMode = True
        End If
        Red_Str = TextRead.Text
        d_Answer = True
        ' The results live in plain fields, so the caller reads them after the dialog closes rather than
        ' from the controls.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TextRead_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel
        Red_Str = TextRead.Text
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextSeigyo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSeigyo.Validating
        ' Copies the incoming Cancel flag and writes it back, so a cancel set earlier in the chain
        ' is not cleared.
        Dim Cancel As Boolean = eventArgs.Cancel
        Wrt_Str = TextSeigyo.Text
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextWaitTime_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextWaitTime.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' OrElse short-circuits, so CDbl runs only on numeric text. For example, "-1" passes
        ' IsNumeric but fails the < 0 test, shows the message and cancels, which keeps focus in
        ' the box.
        If Not IsNumeric(TextWaitTime.Text) OrElse CDbl(TextWaitTime.Text) < 0 OrElse CDbl(TextWaitTime.Text) > 9999 Then
            If Language = True Then
                MsgBox("待機時間 = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str274 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)

            End If
            Cancel = True
        Else
            Cancel = False
            ' CShort rounds fractions, so "3.7" stores 4.
            Wait_Time = CShort(TextWaitTime.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextInterval.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Same 0 to 9999 check as the wait time, but on success nothing is stored; Interval is
        ' taken later in OKButton_Click.
        If Not IsNumeric(TextInterval.Text) OrElse CDbl(TextInterval.Text) < 0 OrElse CDbl(TextInterval.Text) > 9999 Then
            If Language = True Then
                MsgBox("ｲﾝﾀｰﾊﾞﾙ = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str271 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)

            End If
            Cancel = True
        Else
            Cancel = False
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
	''' <summary>
	''' Mirrors the Not receive branch of Load and also disables TextRead so that the read string
	''' cannot be edited.
	''' </summary>
	Private Sub _OptionRcvMode_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionRcvMode_0.Click
		Frame1.Enabled = False
		TextRead.Enabled = False
	End Sub
	
    ''' <summary>
    ''' Re-enables the frame and TextRead, matching the Receive branch of Load.
    ''' </summary>
    Private Sub _OptionRcvMode_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptionRcvMode_1.Click
        Frame1.Enabled = True
        TextRead.Enabled = True
    End Sub
End Class
