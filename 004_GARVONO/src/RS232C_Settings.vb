Option Strict Off
Option Explicit On

''' <summary>
''' Dialog that edits the RS232C port settings. The caller sets the properties before showing it;
''' Load shows them, and OK copies the controls back into the properties and sets State True.
''' Cancel leaves the properties as they were given.
''' </summary>
Public Class RS232C_Settings
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------
    '   Property
    '---------------------------------------------------------------------------
    Private d_CommPort As Integer
    ''' <summary>
    ''' Checked against each radio button's text on Load, so a rate with no matching button leaves
    ''' every button unchecked, and OK then keeps this value.
    ''' </summary>
    Private d_BaudRate As Integer
    Private d_DataBits As Integer
    Private d_Parity As System.IO.Ports.Parity
    Private d_StopBits As System.IO.Ports.StopBits
    Private d_Handshaking As System.IO.Ports.Handshake
    Private d_Delimiter As String
    Private d_TimeOut As Integer
    Private d_BinDlm As String
    Private d_InputMode As Integer
    ''' <summary>
    ''' Reset to False in New and again on every Load, so State speaks only for the most recent
    ''' showing of this instance.
    ''' </summary>
    Private m_SetFlg As Boolean
    '---------------------------------------------------------------------------

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        m_SetFlg = False
    End Sub

    ''' <summary>
    ''' Read by the caller after the dialog closes. It is True only when RSOKButton ended that
    ''' showing, and closing with the window's own close box leaves it False.
    ''' </summary>
    ReadOnly Property State() As Boolean
        Get
            Return m_SetFlg
        End Get
    End Property

    'COMポート番号
    Property CommPort() As Integer
        Get
            Return d_CommPort
        End Get
        Set(ByVal value As Integer)
            d_CommPort = value
        End Set
    End Property

    Property BaudRate() As Integer
        Get
            Return d_BaudRate
        End Get
        Set(ByVal value As Integer)
            d_BaudRate = value
        End Set
    End Property

    Property DataBits() As Integer
        Get
            Return d_DataBits
        End Get
        Set(ByVal value As Integer)
            d_DataBits = value
        End Set
    End Property

    Property Parity() As System.IO.Ports.Parity
        Get
            Return d_Parity
        End Get
        Set(ByVal value As System.IO.Ports.Parity)
            d_Parity = value
        End Set
    End Property

    Property StopBits() As System.IO.Ports.StopBits
        Get
            Return d_StopBits
        End Get
        Set(ByVal value As System.IO.Ports.StopBits)
            d_StopBits = value
        End Set
    End Property

    'フロー制御
    Property Handshaking() As System.IO.Ports.Handshake
        Get
            Return d_Handshaking
        End Get
        Set(ByVal value As System.IO.Ports.Handshake)
            d_Handshaking = value
        End Set
    End Property

    Property Delimiter() As String
        Get
            Return d_Delimiter
        End Get
        Set(ByVal value As String)
            d_Delimiter = value
        End Set
    End Property

    'タイムアウト(秒)
    Property TimeOut() As Integer
        Get
            Return d_TimeOut
        End Get
        Set(ByVal value As Integer)
            d_TimeOut = value
        End Set
    End Property

    'バイナリ受信のデリミタ(16進文字列 例:"0D"、""で無効)
    Property BinDlm() As String
        Get
            Return d_BinDlm
        End Get
        Set(ByVal value As String)
            d_BinDlm = value
        End Set
    End Property

    '0:テキスト 1:バイナリ
    Property InputMode() As Integer
        Get
            Return d_InputMode
        End Get
        Set(ByVal value As Integer)
            d_InputMode = value
        End Set
    End Property

    Private Sub RS232C_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.m_SetFlg = False
        ' Runs after the caller has set the properties, so the controls show those values rather
        ' than designer defaults.
        Call Chg_RS_Data()
    End Sub

    Private Sub RSOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSOKButton.Click
        Dim Rb As RadioButton

        ' CInt rounds a fractional entry to an integer, for example "2.5" becomes 2 and "3.5"
        ' becomes 4, because banker's rounding goes to the even number.
        CommPort = CInt(PortText.Text)
        ' A rate or list with nothing selected keeps the value that was given.
        For Each Rb In FrameBaud.Controls
            If Rb.Checked Then BaudRate = CInt(Rb.Text)
        Next
        ' The list index is offset by 5, so index 3 gives 8 data bits, matching the range
        ' Chg_RS_Data accepts.
        If DataList.SelectedIndex >= 0 Then DataBits = DataList.SelectedIndex + 5
        ' With Option Strict Off the index converts straight to the enum, so the list order must
        ' follow Parity: None 0, Odd 1, Even 2, Mark 3, Space 4.
        If ParityList.SelectedIndex >= 0 Then Parity = ParityList.SelectedIndex
        ' Mapped case by case because the StopBits enum numbers One as 1, Two as 2 and
        ' OnePointFive as 3, which do not follow the list order. StopBits.None is not offered, and
        ' no selection keeps the given value.
        Select Case StopList.SelectedIndex
            Case 0
                StopBits = System.IO.Ports.StopBits.One
            Case 1
                StopBits = System.IO.Ports.StopBits.OnePointFive
            Case 2
                StopBits = System.IO.Ports.StopBits.Two
        End Select
        ' These are checked in turn, and if none of the four buttons is checked, Handshaking keeps
        ' the value given.
        If FlwN.Checked Then Handshaking = System.IO.Ports.Handshake.None
        If FlwX.Checked Then Handshaking = System.IO.Ports.Handshake.XOnXOff
        If FlwR.Checked Then Handshaking = System.IO.Ports.Handshake.RequestToSend
        If FlwRX.Checked Then Handshaking = System.IO.Ports.Handshake.RequestToSendXOnXOff
        ' Index 3 stores an empty string. Load shows any delimiter other than CR, LF or CRLF at
        ' index 3, so a custom delimiter such as ";" becomes empty after OK.
        Select Case DlmList.SelectedIndex
            Case 0
                Delimiter = vbCrLf
            Case 1
                Delimiter = vbCr
            Case 2
                Delimiter = vbLf
            Case 3
                Delimiter = ""
        End Select
        TimeOut = CInt(TimOutText.Text)
        ' Upper-casing stores "0d" as "0D", so the hex text always reaches the caller in one case.
        BinDlm = UCase(BinDlmText.Text)
        ' Only 0 or 1 is written back, even if the caller passed some other value.
        If OpBin.Checked Then InputMode = 1 Else InputMode = 0

        ' The flag is set before Close so that it already holds when the caller's ShowDialog
        ' returns.
        m_SetFlg = True
        Me.Close()
    End Sub

    Private Sub RSNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSNGButton.Click
        m_SetFlg = False
        Me.Close()
    End Sub

    Private Sub Chg_RS_Data()
        Dim Rb As RadioButton

        PortText.Text = CStr(CommPort)
        For Each Rb In FrameBaud.Controls
            ' Every button is assigned, so at most the one whose text equals BaudRate stays
            ' checked. The button texts must be numeric or CInt raises an error.
            Rb.Checked = (CInt(Rb.Text) = BaudRate)
        Next
        ' DataList holds 5 to 8, ParityList follows the Parity values 0 to 4.
        If DataBits >= 5 And DataBits <= 8 Then DataList.SelectedIndex = DataBits - 5
        ' The comparison uses the enum's numbers, and a value outside 0 to 4 leaves the list's
        ' selection unchanged.
        If Parity >= 0 And Parity <= 4 Then ParityList.SelectedIndex = Parity
        ' StopBits.None has no case here, so the list keeps whatever index it had.
        Select Case StopBits
            Case System.IO.Ports.StopBits.One
                StopList.SelectedIndex = 0
            Case System.IO.Ports.StopBits.OnePointFive
                StopList.SelectedIndex = 1
            Case System.IO.Ports.StopBits.Two
                StopList.SelectedIndex = 2
        End Select
        Select Case Handshaking
            Case System.IO.Ports.Handshake.None
                FlwN.Checked = True
            Case System.IO.Ports.Handshake.XOnXOff
                FlwX.Checked = True
            Case System.IO.Ports.Handshake.RequestToSend
                FlwR.Checked = True
            Case System.IO.Ports.Handshake.RequestToSendXOnXOff
                FlwRX.Checked = True
        End Select
        ' Index 0 is CR+LF, 1 is CR, 2 is LF and 3 is None.
        If Delimiter = vbCrLf Then
            DlmList.SelectedIndex = 0
        ElseIf Delimiter = vbCr Then
            DlmList.SelectedIndex = 1
        ElseIf Delimiter = vbLf Then
            DlmList.SelectedIndex = 2
        Else
            ' Example: a Delimiter of "" or ";" both select index 3.
            DlmList.SelectedIndex = 3
        End If
        TimOutText.Text = CStr(TimeOut)
        BinDlmText.Text = BinDlm
        ' Any value other than 0 selects binary, so an InputMode of 2 shows binary and OK then
        ' writes 1.
        If InputMode = 0 Then OpText.Checked = True Else OpBin.Checked = True
    End Sub

    Private Sub PortText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PortText.Validating
        ' OrElse stops at the IsNumeric test, so CDbl never sees text that is not numeric. Setting
        ' e.Cancel keeps focus in the box until the port is between 1 and 255.
        If Not IsNumeric(PortText.Text) OrElse CDbl(PortText.Text) < 1 OrElse 255 < CDbl(PortText.Text) Then
            MsgBox("Invalid value! Port = 1 <- -> 255", vbCritical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub TimOutText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TimOutText.Validating
        ' SGRS232C keeps TimeOut within 0 to 600 seconds.
        If Not IsNumeric(TimOutText.Text) OrElse CDbl(TimOutText.Text) < 0 OrElse 600 < CDbl(TimOutText.Text) Then
            MsgBox("Invalid value! TimeOut = 0 <- -> 600", vbCritical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub BinDlmText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles BinDlmText.Validating
        ' One byte in hexadecimal ("0D"), or empty for none; DeviceSetDialog turns it into BinDlmVal.
        If BinDlmText.Text <> "" And Not IsNumeric("&H" & BinDlmText.Text) Then
            MsgBox("Invalid value! BinDlm = 00 <- -> FF", vbCritical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

End Class
