' Provides a dialog for editing one SGGPIB settings object. On load, Chg_Addr_Data copies the
' object's values into the controls. Each control's change or validation handler then writes the
' user's choice straight back into m_GPIB as it happens. The caller sets GPIB_Data before showing
' the form, then reads State after it closes to learn whether OK was pressed, and reads GPIB_Data
' for the values. Because edits land in m_GPIB immediately, the OK and cancel paths differ only in
' the flag they leave.
Option Strict Off
Option Explicit On
Public Class GPIB_Settings
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Supplies the NI-488.2 timeout codes that TimList positions are mapped to and from.
    ''' </summary>
    Private GPCONST As New NationalInstruments.NI4882.GpibConstants
    ''' <summary>
    ''' This default instance is what the form edits if the caller never assigns GPIB_Data.
    ''' </summary>
    Private m_GPIB As New SGGPIB
    ''' <summary>
    ''' True only after the OK button closed the form.
    ''' </summary>
    Private m_SetFlg As Boolean
#Region "初期化"
    '**************************************************************************************
    '   機能　：　コンストラクタ
    '   備考　：　
    '**************************************************************************************
    Public Sub New()
        MyBase.New()
        '   この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        m_SetFlg = False
    End Sub
    ''' <summary>
    ''' Assign this before the form loads, because Load reads it to fill the controls. Read it after
    ''' closing, since the handlers change this same object.
    ''' </summary>
    Public Property GPIB_Data() As SGGPIB
        '   機能　：　設定データ
        '   備考　：　
        Get
            GPIB_Data = m_GPIB
        End Get
        Set(ByVal GPIB As SGGPIB)
            m_GPIB = GPIB
        End Set
    End Property

    ''' <summary>
    ''' Any way of closing other than OK, such as the window's close box, leaves this False as set
    ''' by Load.
    ''' </summary>
    Public ReadOnly Property State() As Boolean
        '   機能　：　確定状態
        '   備考　：　
        Get
            State = m_SetFlg
        End Get
    End Property

    Private Sub GPIB_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '   機能　：　起動 
        '   備考　：　

        m_SetFlg = False
        ' Setting the lists' Text here can select items and so run their SelectedIndexChanged
        ' handlers. Those handlers map each position back to the value it came from.
        Chg_Addr_Data()
    End Sub

    Private Sub GPNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPNGButton.Click
        '   機能　：　キャンセルボタン
        '   備考　：　
        m_SetFlg = False
        Me.Close()
    End Sub

    Private Sub GPOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPOKButton.Click
        '   機能　：　OKボタン
        '   備考　：　
        m_SetFlg = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index and Address2 are used directly as item positions in AdList0 and AdList2, so they must
    ''' lie within those lists' item counts.
    ''' </summary>
    Private Sub Chg_Addr_Data()
        '   機能　：　表示内容
        '   備考　：　

        AdText.Text = CStr(m_GPIB.Address)
        AdList0.Text = AdList0.Items.Item(CInt(m_GPIB.Index))
        AdList2.Text = AdList2.Items.Item(CInt(m_GPIB.Address2))
        If m_GPIB.EOI Then OpEOIY.Checked = True Else OpEOIN.Checked = True
        EOSText.Text = CStr(m_GPIB.EOS)
        ' The list order is 0 = CRLF, 1 = CR, 2 = LF and 3 = any other delimiter.
        ' DlmList_SelectedIndexChanged uses the same order, but it turns item 3 into an empty
        ' delimiter.
        If m_GPIB.Delimiter = vbCr Then
            DlmList.Text = DlmList.Items.Item(1)
        ElseIf m_GPIB.Delimiter = vbLf Then
            DlmList.Text = DlmList.Items.Item(2)
        ElseIf m_GPIB.Delimiter = vbCrLf Then
            DlmList.Text = DlmList.Items.Item(0)
        Else
            DlmList.Text = DlmList.Items.Item(3)
        End If
        ' Items 1 to 17 hold the codes T10us up to T1000s in ascending order. Item 0 catches every
        ' other code, including TNONE. This table must stay in step with
        ' TimList_SelectedIndexChanged. For example, T1ms shows item 5, and index 5 maps back to
        ' T1ms.
        If m_GPIB.TimeOut = GPCONST.T10us Then
            TimList.Text = TimList.Items.Item(1)
        ElseIf m_GPIB.TimeOut = GPCONST.T30us Then
            TimList.Text = TimList.Items.Item(2)
        ElseIf m_GPIB.TimeOut = GPCONST.T100us Then
            TimList.Text = TimList.Items.Item(3)
        ElseIf m_GPIB.TimeOut = GPCONST.T300us Then
            TimList.Text = TimList.Items.Item(4)
        ElseIf m_GPIB.TimeOut = GPCONST.T1ms Then
            TimList.Text = TimList.Items.Item(5)
        ElseIf m_GPIB.TimeOut = GPCONST.T3ms Then
            TimList.Text = TimList.Items.Item(6)
        ElseIf m_GPIB.TimeOut = GPCONST.T10ms Then
            TimList.Text = TimList.Items.Item(7)
        ElseIf m_GPIB.TimeOut = GPCONST.T30ms Then
            TimList.Text = TimList.Items.Item(8)
        ElseIf m_GPIB.TimeOut = GPCONST.T100ms Then
            TimList.Text = TimList.Items.Item(9)
        ElseIf m_GPIB.TimeOut = GPCONST.T300ms Then
            TimList.Text = TimList.Items.Item(10)
        ElseIf m_GPIB.TimeOut = GPCONST.T1s Then
            TimList.Text = TimList.Items.Item(11)
        ElseIf m_GPIB.TimeOut = GPCONST.T3s Then
            TimList.Text = TimList.Items.Item(12)
        ElseIf m_GPIB.TimeOut = GPCONST.T10s Then
            TimList.Text = TimList.Items.Item(13)
        ElseIf m_GPIB.TimeOut = GPCONST.T30s Then
            TimList.Text = TimList.Items.Item(14)
        ElseIf m_GPIB.TimeOut = GPCONST.T100s Then
            TimList.Text = TimList.Items.Item(15)
        ElseIf m_GPIB.TimeOut = GPCONST.T300s Then
            TimList.Text = TimList.Items.Item(16)
        ElseIf m_GPIB.TimeOut = GPCONST.T1000s Then
            TimList.Text = TimList.Items.Item(17)
        Else
            TimList.Text = TimList.Items.Item(0)
        End If
    End Sub

    ''' <summary>
    ''' SelectedIndex is stored as is, so a cleared selection would store -1.
    ''' </summary>
    Private Sub AdList0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdList0.SelectedIndexChanged
        '   機能　：　インデックス
        '   備考　：　
        m_GPIB.Index = AdList0.SelectedIndex
    End Sub

    Private Sub AdList2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdList2.SelectedIndexChanged
        '   機能　：　アドレス2
        '   備考　：　
        m_GPIB.Address2 = AdList2.SelectedIndex
    End Sub

    ''' <summary>
    ''' This is the inverse of the timeout table in Chg_Addr_Data. Index 0, and -1 when nothing is
    ''' selected, both fall to TNONE.
    ''' </summary>
    Private Sub TimList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimList.SelectedIndexChanged
        If TimList.SelectedIndex = 1 Then
            m_GPIB.TimeOut = GPCONST.T10us
        ElseIf TimList.SelectedIndex = 2 Then
            m_GPIB.TimeOut = GPCONST.T30us
        ElseIf TimList.SelectedIndex = 3 Then
            m_GPIB.TimeOut = GPCONST.T100us
        ElseIf TimList.SelectedIndex = 4 Then
            m_GPIB.TimeOut = GPCONST.T300us
        ElseIf TimList.SelectedIndex = 5 Then
            m_GPIB.TimeOut = GPCONST.T1ms
        ElseIf TimList.SelectedIndex = 6 Then
            m_GPIB.TimeOut = GPCONST.T3ms
        ElseIf TimList.SelectedIndex = 7 Then
            m_GPIB.TimeOut = GPCONST.T10ms
        ElseIf TimList.SelectedIndex = 8 Then
            m_GPIB.TimeOut = GPCONST.T30ms
        ElseIf TimList.SelectedIndex = 9 Then
            m_GPIB.TimeOut = GPCONST.T100ms
        ElseIf TimList.SelectedIndex = 10 Then
            m_GPIB.TimeOut = GPCONST.T300ms
        ElseIf TimList.SelectedIndex = 11 Then
            m_GPIB.TimeOut = GPCONST.T1s
        ElseIf TimList.SelectedIndex = 12 Then
            m_GPIB.TimeOut = GPCONST.T3s
        ElseIf TimList.SelectedIndex = 13 Then
            m_GPIB.TimeOut = GPCONST.T10s
        ElseIf TimList.SelectedIndex = 14 Then
            m_GPIB.TimeOut = GPCONST.T30s
        ElseIf TimList.SelectedIndex = 15 Then
            m_GPIB.TimeOut = GPCONST.T100s
        ElseIf TimList.SelectedIndex = 16 Then
            m_GPIB.TimeOut = GPCONST.T300s
        ElseIf TimList.SelectedIndex = 17 Then
            m_GPIB.TimeOut = GPCONST.T1000s
        Else
            m_GPIB.TimeOut = GPCONST.TNONE
        End If
    End Sub

    ''' <summary>
    ''' An index of 3 or higher, or -1, yields an empty delimiter.
    ''' </summary>
    Private Sub DlmList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DlmList.SelectedIndexChanged
        '   機能　：　デリミタ
        '   備考　：　
        If DlmList.SelectedIndex = 0 Then
            m_GPIB.Delimiter = vbCrLf
        ElseIf DlmList.SelectedIndex = 1 Then
            m_GPIB.Delimiter = vbCr
        ElseIf DlmList.SelectedIndex = 2 Then
            m_GPIB.Delimiter = vbLf
        Else
            m_GPIB.Delimiter = ""
        End If
    End Sub

    ''' <summary>
    ''' The handler ignores Checked and sets True on every change, including unchecking. The
    ''' resulting EOI therefore depends on which of the two buttons' events runs last.
    ''' </summary>
    Private Sub OpEOIY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpEOIY.CheckedChanged
        '   機能　：　EOI有効
        '   備考　：　
        m_GPIB.EOI = True
    End Sub
    ''' <summary>
    ''' Mirrors OpEOIY: it sets False on any change of this button's checked state.
    ''' </summary>
    Private Sub OpEOIN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpEOIN.CheckedChanged
        '   機能　：　EOI無効
        '   備考　：　
        m_GPIB.EOI = False
    End Sub

    ''' <summary>
    ''' Accepts a numeric text from 0 to 32767. For example, "10" stores 10, while "-1" or "abc"
    ''' shows the message and keeps focus in the box.
    ''' </summary>
    Private Sub EOSText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EOSText.Validating
        '   機能　：　EOS
        '   備考　：　
        If Not IsNumeric(EOSText.Text) OrElse CDbl(EOSText.Text) < 0 OrElse CDbl(EOSText.Text) > 32767 Then
            MsgBox("Invalid value!", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
            ' Cancelling the Validating event keeps focus in EOSText until the text is valid.
            e.Cancel = True
        Else
            e.Cancel = False
            ' CInt rounds fractional input to the nearest integer, with ties going to even: "10.6"
            ' becomes 11 and "10.5" becomes 10.
            m_GPIB.EOS = CInt(EOSText.Text)
        End If
    End Sub
#End Region

End Class
