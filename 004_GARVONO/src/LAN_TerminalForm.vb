' Provides a line-oriented TCP/IP terminal over a late-bound I/O object assigned through
' Term_IOobj before the form is shown. On show, it displays the host, checks the connection and
' does one receive. Pressing Enter sends the typed line through MultiSend, which echoes the line,
' writes it and then waits in MultiRecive. That wait polls SGIORead while pumping messages, and it
' also ends when the form closes or Exit is clicked.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class LAN_TerminalForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナ サポート コード "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        d_Term_IOobj = Nothing
    End Sub
#End Region

    Dim d_Term_IOobj As Object
    ''' <summary>
    ''' Set by closing or Exit so the polling loop in MultiRecive stops on its next pass.
    ''' </summary>
    Dim Read_End As Boolean
    ''' <summary>
    ''' DoEvents inside MultiRecive can deliver another Enter while a send is in progress, and this
    ''' flag drops that Enter instead of nesting sends.
    ''' </summary>
    Dim Sending As Boolean

#Region "Property"
    Public Property Term_IOobj() As Object
        Get
            Term_IOobj = d_Term_IOobj
        End Get
        Set(ByVal Value As Object)
            d_Term_IOobj = Value
        End Set
    End Property
#End Region

#Region "Form Proc"
    Private Function Set_Open() As Boolean
        Set_Open = False

        LabelID.Text = "Host/IP:"
        TextIF.Text = "TCP/IP"

        TextID.Text = Term_IOobj.Host
        If Term_IOobj.IO_Open_State = True Then
            Set_Open = True
        End If
    End Function

    Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        Dim Ret As Boolean

        ' Clearing both stop flags lets a form shown again after an earlier close read again.
        Term_IOobj.IO_Read_Stop = False
        Read_End = False
        Me.Show()
        SendText.Focus()

        Ret = Set_Open()
        If Not Ret Then
            MsgBox("Can not use the device.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            Exit Sub
        End If

        MultiRecive()

    End Sub

    Private Sub TerminalForm_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Any MultiRecive loop still waiting sees these flags after its next DoEvents and leaves.
        Term_IOobj.IO_Read_Stop = True
        Term_IOobj.Msg_Show = True
        Read_End = True

        LANTerm(1) = False

    End Sub

    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
        Dim KeyAscii As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Send_data As String

        If Term_IOobj Is Nothing Then Exit Sub

        ' 13 is the key code of Enter, and only Enter sends.
        If KeyAscii = 13 Then
            If Sending Then Exit Sub
            If Term_IOobj.IO_Open_State = True Then
                Send_data = SendText.Text
                Sending = True
                Call MultiSend(Send_data)
                Sending = False

            Else
                MsgBox("Communication is not connected." & vbCr & vbLf, MsgBoxStyle.Exclamation, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
                SendText.Text = ""
            End If
        End If

    End Sub

    Public Function MultiSend(ByRef SendStr As String) As Boolean
        On Error GoTo Term_Error

        If Term_IOobj Is Nothing Then
            Exit Function
        End If

        ' The sent line is echoed before writing, so the log shows command then reply.
        ReceiveText.Text = ReceiveText.Text & SendStr & VB.vbCrLf

        SendText.Text = ""

        ReceiveText.SelectionStart = Len(ReceiveText.Text)

        Term_IOobj.SGIOWrite(SendStr)

        ' The send returns only after a reply, a failed read or a close.
        Call MultiRecive()

        MultiSend = True
        Exit Function

Term_Error:
        MsgBox("Communication error occured.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        MultiSend = False

    End Function

    Public Function MultiRecive() As Boolean
        Dim Result As Boolean
        Dim Read_Data As String
        Dim Recive_data As String
        Dim Char_Pos As Short

        On Error GoTo Term_Error

        Read_Data = ""

ReciveStart:
        ' Pumping messages here is what lets a close or Exit click set Read_End during the poll.
        System.Windows.Forms.Application.DoEvents()
        If Read_End = True Then GoTo ReciveExit

        If Not (Term_IOobj Is Nothing) Then
            ' Non-empty data ends the loop after one chunk. Empty data with a False result also
            ' ends it. Otherwise polling repeats.
            Result = Term_IOobj.SGIORead(Read_Data)

            If Read_Data <> "" Then
                Recive_data = DelGarbage(Read_Data)
                Read_Data = Recive_data

                ' Data without CR LF is cut at its first CR, else its first LF, then ended with CR
                ' LF, so "OK" & vbCr & "x" becomes "OK" & vbCrLf.
                If InStr(1, Read_Data, vbCrLf) = 0 Then
                    Char_Pos = InStr(1, Read_Data, VB.vbCr)
                    If Char_Pos <> 0 Then
                        Read_Data = Mid(Read_Data, 1, Char_Pos - 1)
                        Read_Data = Read_Data & vbCrLf
                    Else
                        Char_Pos = InStr(1, Read_Data, VB.vbLf)
                        If Char_Pos <> 0 Then
                            Read_Data = Mid(Read_Data, 1, Char_Pos - 1)
                            Read_Data = Read_Data & vbCrLf
                        Else
                            Read_Data = Read_Data & vbCrLf
                        End If
                    End If
                End If

                ReceiveText.Text = ReceiveText.Text & Read_Data
                ReceiveText.SelectionStart = Len(ReceiveText.Text)
                Read_Data = ""
                GoTo ReciveExit
            End If

            If Result = False Then
                GoTo ReciveExit
            End If
        End If
        GoTo ReciveStart

ReciveExit:
        MultiRecive = True
        Exit Function

' Run-time errors from the late-bound calls land here and return False.
Term_Error:
        MsgBox("Communication error occured.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        MultiRecive = False

    End Function

    Private Sub ButtonExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonExit.Click
        Term_IOobj.IO_Read_Stop = True
        Read_End = True
        Me.Close()
    End Sub
#End Region

End Class
