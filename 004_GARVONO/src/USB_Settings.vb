' Dialog form that shows an ID, a delimiter choice and a timeout, and reports through State
' whether the user confirmed. The caller sets ID and TimeOut before showing it. Load copies those
' values into the controls. The timeout box writes back to TimeOut only after passing the 0 to 600
' check. OK or NG then close the form with State set to True or False.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel

Public Class USB_Settings
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------
    '   Property
    '---------------------------------------------------------------------------
    Private d_ID As Integer
    Private d_Delimiter As String
    Private d_TimeOut As Integer
    ''' <summary>
    ''' Reset on every load and set True only by the OK button, so NG or the window's close box
    ''' leave it False for the caller.
    ''' </summary>
    Private m_SetFlg As Boolean
    '---------------------------------------------------------------------------

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        m_SetFlg = False
    End Sub

    ReadOnly Property State() As Boolean
        Get
            Return m_SetFlg
        End Get
    End Property

    ''' <summary>
    ''' The value is stored in an Integer, so with Option Strict Off a string such as "42" is
    ''' converted on set and returned as "42", while non-numeric text throws InvalidCastException.
    ''' </summary>
    Property ID() As String
        '-----------------------------------------------------------------------------
        '       機能 : IDプロパティ設定
        '
        '  入力パラメータ : 
        '                 vNewValue    IEEEｱﾄﾞﾚｽ
        '  戻り値 : なし
        '-----------------------------------------------------------------------------
        Get
            Return d_ID
        End Get
        Set(ByVal vNewValue As String)
            d_ID = vNewValue
        End Set
    End Property
    Property Delimiter() As String
        '-----------------------------------------------------------------------------
        '       機能 : Delimiterプロパティ設定
        '
        '  入力パラメータ : 
        '                 vNewValue    Delimiter
        '  戻り値 : なし
        '-----------------------------------------------------------------------------
        Get
            Return d_Delimiter
        End Get
        Set(ByVal vNewValue As String)
            d_Delimiter = vNewValue
        End Set
    End Property
    Property TimeOut() As Integer
        Get
            Return d_TimeOut
        End Get
        Set(ByVal value As Integer)
            d_TimeOut = value
        End Set
    End Property

    Private Sub USB_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.m_SetFlg = False
        '-------------------------------------------------------------------------------
        'ID表示
        '-------------------------------------------------------------------------------
        Call Chg_ID_Data()

    End Sub

    Private Sub USBOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBOKButton.Click
        m_SetFlg = True
        Me.Close()
    End Sub

    Private Sub USBNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBNGButton.Click
        m_SetFlg = False
        Me.Close()
    End Sub
    Private Sub Chg_ID_Data()
        '-----------------------------------------------------------------------------
        '機能 : ID及びインターフェース切り替え
        '引数 : なし
        '戻り値 : なし
        '-----------------------------------------------------------------------------
        IDText.Text = ID

        ' Always selects the entry at index 1, so DlmList must hold at least two items or this
        ' throws.
        DlmList.Text = CStr(DlmList.Items(1))

        TimOutText.Text = CStr(TimeOut)

    End Sub

    ''' <summary>
    ''' OrElse stops before CDbl on non-numeric text. Both "abc" and "700" cancel the focus change
    ''' and keep the old TimeOut, while "12.7" passes and becomes 13 when stored in the Integer
    ''' field.
    ''' </summary>
    Private Sub TimOutText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TimOutText.Validating
        ' Validate latest change
        '
        If Not IsNumeric(TimOutText.Text) OrElse CDbl(TimOutText.Text) < 0 OrElse 600 < CDbl(TimOutText.Text) Then
            ' Cancel the event and select the text to be corrected by the user.
            MsgBox("Invalid value! TimeOut = 0 <- -> 600", vbCritical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            e.Cancel = False
            TimeOut = TimOutText.Text
        End If
    End Sub

End Class
