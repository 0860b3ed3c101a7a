''' <summary>
''' A dialog that edits the LAN connection settings: delimiter, timeout in seconds, port number and
''' host name. A caller sets the four properties, shows the form, and afterwards reads State and the
''' properties. On Load the properties are copied into the controls. Each control's Validating
''' handler writes its edited value back into the matching property, while the OK and NG buttons
''' only record the outcome and close. Because values are written back on validation, the properties
''' can already hold edited values even when State is False.
''' </summary>
Public Class LAN_Settings
    ''' <summary>
    ''' Flag behind State: only the OK button sets it True, and the constructor, Load and the NG
    ''' button all set it False, so closing the window any other way leaves it False.
    ''' </summary>
    Private m_SetFlg As Boolean

    Public Sub New()
        InitializeComponent()
        m_SetFlg = False
    End Sub

    '------------------------------------------------------
    'Purpose:Windowの開き方
    '
    'Inputs: None
    '
    'Outputs:FALSE:解除 TRUE:設定
    '------------------------------------------------------
    Public ReadOnly Property State() As Boolean
        Get
            State = m_SetFlg
        End Get
    End Property

    '------------------------------------------------------
    'Purpose:入力デリミタプロパティ
    '
    'Inputs: デリミタ
    '
    'Outputs:
    '------------------------------------------------------
    Private d_Delimiter As String
    Public Property Delimiter() As String
        Get
            Delimiter = d_Delimiter
        End Get
        Set(ByVal Value As String)
            d_Delimiter = Value
        End Set
    End Property

    '------------------------------------------------------
    'Purpose:タイムアウトプロパティ
    '
    'Inputs: タイムアウト(秒)
    '
    'Outputs:タイムアウト(秒)
    '------------------------------------------------------
    Private d_TimeOut As Integer
    Public Property TimeOut() As Integer
        Get
            TimeOut = d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            d_TimeOut = Value
        End Set
    End Property

    '------------------------------------------------------
    'Purpose:ポート番号プロパティ
    '
    'Inputs: ポート番号
    '
    'Outputs:ポート番号
    '------------------------------------------------------
    Private d_PortNumber As Integer
    Public Property PortNumber() As Integer
        Get
            PortNumber = d_PortNumber
        End Get
        Set(ByVal Value As Integer)
            d_PortNumber = Value
        End Set
    End Property

    '------------------------------------------------------
    'Purpose:ホスト名プロパティ
    '
    'Inputs: ホスト名
    '
    'Outputs:ホスト名
    '------------------------------------------------------
    Private d_Host As String
    Public Property Host() As String
        Get
            Host = d_Host
        End Get
        Set(ByVal Value As String)
            d_Host = Value
        End Set
    End Property

    '------------------------------------------------------
    'Purpose:Load event occurs before the form is displayed
    '
    'Inputs: sender,e
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub LAN_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Resetting here as well as in the constructor means a form shown again after an earlier
        ' OK starts out as not set.
        m_SetFlg = False

        'ホストのデータセット
        Call Chg_ID_Data()
    End Sub

    '------------------------------------------------------
    'Purpose:Click eventOKボタンクリック
    '
    'Inputs: sender,e
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub LANOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANOKButton.Click

        ' OK only raises the flag; the values themselves are stored by the Validating handlers,
        ' not here.
        m_SetFlg = True

        Close()
    End Sub

    '------------------------------------------------------
    'Purpose:Click eventNGボタンクリック
    '
    'Inputs: sender,e
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub LANNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANNGButton.Click
        m_SetFlg = False
        Close()
    End Sub
    '------------------------------------------------------
    'Purpose:ID_Data値をフォームにセットする
    '
    'Inputs: None
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub Chg_ID_Data()

        '入力デリミタのセット
        If Delimiter = vbCrLf Then
            ' List entries 0 to 3 must be the texts that DlmList_Validating maps back to CR+LF,
            ' CR, LF and no delimiter, or a round trip changes the value; a Delimiter still at
            ' Nothing compares equal to "" in Visual Basic and selects entry 3.
            DlmList.Text = DlmList.Items.Item(0)
        ElseIf Delimiter = vbCr Then
            DlmList.Text = DlmList.Items.Item(1)
        ElseIf Delimiter = vbLf Then
            DlmList.Text = DlmList.Items.Item(2)
        ElseIf Delimiter = "" Then
            DlmList.Text = DlmList.Items.Item(3)
        Else
            ' Any other delimiter is shown as raw text, and DlmList_Validating stores that text
            ' back unchanged.
            DlmList.Text = Delimiter
        End If
        'タイムアウト
        TimOutText.Text = CStr(TimeOut)
        'ポート番号
        PortNumText.Text = CStr(PortNumber)
        'ホスト名
        HostText.Text = Host
    End Sub

    '------------------------------------------------------
    'Purpose:検証したコントロールは、
    '        そのコントロールのフォーカスを失う直前に
    '        データを検証します。
    '
    'Inputs: sender,e
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub TimOutText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TimOutText.Validating

        'タイムアウト
        If Not IsNumeric(TimOutText.Text) OrElse CDbl(TimOutText.Text) < 0 OrElse CDbl(TimOutText.Text) > 600 Then
            'タイムアウトは0以上600以下で入力してください。
            MsgBox("Invalid value! TimeOut = 0 <- -> 600", _
                    MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
            ' Cancelling keeps focus in the box until a number from 0 to 600 is entered, so this
            ' handler never stores an out-of-range TimeOut.
            e.Cancel = True
        Else
            e.Cancel = False
            ' CInt rounds fractional input to the nearest integer with ties to even, e.g. "2.5"
            ' stores 2 and "3.5" stores 4.
            TimeOut = CInt(TimOutText.Text)
        End If
    End Sub

    '------------------------------------------------------
    'Purpose:検証したコントロールは、
    '        そのコントロールのフォーカスを失う直前に
    '        データを検証します。
    '
    'Inputs: sender,e
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub PortNumText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PortNumText.Validating
        'ポート番号
        If Not IsNumeric(PortNumText.Text) OrElse CDbl(PortNumText.Text) < 0 OrElse CDbl(PortNumText.Text) > 99999 Then
            'ポート番号は0以上99999以下で入力してください。
            MsgBox("Invalid value! PortNumber = 0 <- -> 99999", _
                    MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
            ' Same handling as the timeout, with a 0 to 99999 range; focus stays in the box until
            ' the value passes.
            e.Cancel = True
        Else
            e.Cancel = False
            ' CInt rounding also applies here, e.g. "80.6" stores 81.
            PortNumber = CInt(PortNumText.Text)
        End If
    End Sub

    '------------------------------------------------------
    'Purpose:検証したコントロールは、
    '        そのコントロールのフォーカスを失う直前に
    '        データを検証します。
    '
    'Inputs: sender,e
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub HostText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles HostText.Validating
        ' The host text is stored with no check, so an empty string is accepted.
        Host = HostText.Text
    End Sub

    '------------------------------------------------------
    'Purpose:検証したコントロールは、
    '        そのコントロールのフォーカスを失う直前に
    '        データを検証します。
    '
    'Inputs: sender,e
    '
    'Outputs: None
    '------------------------------------------------------
    Private Sub DlmList_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DlmList.Validating

        '入力デリミタ
        If DlmList.Text = "CR+LF" Then
            ' The four fixed list texts map back to control characters, with "None" meaning an
            ' empty delimiter; any typed text is stored as is, e.g. ";" becomes a one-character
            ' delimiter.
            Delimiter = vbCrLf
        ElseIf DlmList.Text = "CR" Then
            Delimiter = vbCr
        ElseIf DlmList.Text = "LF" Then
            Delimiter = vbLf
        ElseIf DlmList.Text = "None" Then
            Delimiter = ""
        Else
            Delimiter = DlmList.Text
        End If
    End Sub
End Class
