''' <summary>
''' Gives the user a small terminal window for typing commands to one GPIB-addressed instrument and
''' shows each command and its reply in a log box. The caller must assign the I/O object through
''' Term_IOobj before the form loads, because Load uses it without checking for Nothing. Pressing
''' Enter runs MultiSend, which echoes the command, writes it, then calls MultiRecive to poll for
''' one reply line. Closing or the Exit button sets Read_End and the object's IO_Read_Stop, which
''' ends any poll still running under DoEvents.
''' </summary>
Public Class GPIB_TerminalForm
	Inherits System.Windows.Forms.Form

    Dim d_Term_IOobj As Object = Nothing
    ''' <summary>
    ''' Set True on exit or close; MultiRecive checks it on every pass so a pending wait for a reply
    ''' ends when the window goes away.
    ''' </summary>
    Dim Read_End As Boolean
    ''' <summary>
    ''' True while a command is being sent and its reply awaited.
    ''' </summary>
    Dim Sending As Boolean

    ''' <summary>
    ''' Typed as Object, so every member used on it (Address, IO_Open_State, SGIOWrite, SGIORead,
    ''' the stop flags) is resolved at run time.
    ''' </summary>
    Public Property Term_IOobj() As Object
        Get
            Term_IOobj = d_Term_IOobj
        End Get
        Set(ByVal value As Object)
            d_Term_IOobj = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the interface name and the object's address, then returns True only when IO_Open_State
    ''' is True.
    ''' </summary>
    Private Function Set_Open() As Boolean
        Dim sRet As Boolean = False

        'Interface Setting
        LabelID.Text = "Address:"
        TextIF.Text = "GPIB"

        'Address Setting
        TextID.Text = Term_IOobj.Address

        '接続中なら
        If Term_IOobj.IO_Open_State = True Then
            sRet = True
        End If

        Return sRet
    End Function

    '=========================================================================
    '   機能  : フォームロード
    '   引数  : None
    '   戻り値: None
    '   備考  :
    '=========================================================================
    Private Sub TerminalForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sRet As Boolean

        ' Both stop flags are cleared so reads work again on an object whose reads were stopped
        ' when an earlier window closed.
        Term_IOobj.IO_Read_Stop = False
        Read_End = False

        ' Focus has no effect on a control that is not yet visible, so the form is shown before
        ' the input box is focused.
        Me.Show()
        SendText.Focus()

        sRet = Set_Open()

        ' When the device is not open, the message is shown but the form stays open; Enter then
        ' reports that communication is not connected.
        If sRet = False Then
            MsgBox("Can not use the device.", 16 + 0, Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            Exit Sub
        End If

    End Sub

    Private Sub TerminalForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Term_IOobj.IO_Read_Stop = True
        Term_IOobj.Msg_Show = True
        Read_End = True

        ' Clears this address's entry in GPTerm.
        GPTerm(Term_IOobj.address) = False
    End Sub

    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Term_IOobj Is Nothing Then Exit Sub

        If KeyCode = &HD Then
            ' DoEvents inside MultiRecive lets another Enter keypress run while a reply is
            ' awaited; this flag stops a second send from starting then.
            If Sending Then Exit Sub
            If Term_IOobj.IO_Open_State = True Then
                Sending = True
                ' The extra parentheses pass a copy of the text, so the ByRef parameter cannot
                ' write back into the text box.
                Call MultiSend((SendText.Text))
                Sending = False
            Else
                MsgBox("Communication is not connected." + vbCrLf, 48 + 0, Reflection.Assembly.GetExecutingAssembly().GetName().Name)
                SendText.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False with no message when there is no I/O object; a run-time error while writing,
    ''' or a False from MultiRecive, shows one error box and returns False.
    ''' </summary>
    Public Function MultiSend(ByRef SendStr As String) As Boolean
        On Error GoTo Err_

        If Term_IOobj Is Nothing Then Exit Function

        ReceiveText.Text = ReceiveText.Text + SendStr + vbCrLf
        SendText.Text = ""
        ReceiveText.SelectionStart = Len(ReceiveText.Text)

        'Visa Send
        Call Term_IOobj.SGIOWrite(SendStr)

        If MultiRecive() = False Then GoTo Err_

        Return True

Err_:
        MsgBox("Communication error occured.", 16, Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        Return False
    End Function

    ''' <summary>
    ''' Polls SGIORead until it gets text, Read_End is set, the object is gone, or a read returns
    ''' False. It appends at most one reply, ending in exactly one CRLF, and returns False only on a
    ''' run-time error.
    ''' </summary>
    Public Function MultiRecive() As Boolean
        Dim TermLen As Short
        Dim RetReadData As Boolean
        Dim ReadData As String = ""

        On Error GoTo Err_

        Do
            ' Keeps the window responsive and lets the Exit button or closing set Read_End while
            ' waiting.
            System.Windows.Forms.Application.DoEvents()

            If Read_End = True Then
                Exit Do
            End If

            If Term_IOobj Is Nothing Then
                Exit Do
            End If

            RetReadData = Term_IOobj.SGIORead(ReadData)

            If ReadData <> "" Then
                ReadData = DelGarbage(ReadData)

                ' Text that already contains CRLF is kept whole. Otherwise it is cut at the first
                ' CR or LF and CRLF is added: "1.23" & vbCr gives TermLen 5, Mid keeps "1.23", and
                ' the result is "1.23" & vbCrLf.
                If InStr(1, ReadData, vbCrLf) = 0 Then
                    TermLen = InStr(1, ReadData, vbCr)
                    If TermLen <> 0 Then
                        ReadData = Mid(ReadData, 1, TermLen - 1)
                        ReadData = ReadData & vbCrLf
                    Else
                        TermLen = InStr(1, ReadData, vbLf)
                        If TermLen <> 0 Then
                            ReadData = Mid(ReadData, 1, TermLen - 1)
                            ReadData = ReadData & vbCrLf
                        Else
                            ReadData = ReadData & vbCrLf
                        End If
                    End If
                End If
                ReceiveText.Text = ReceiveText.Text & ReadData

                ReceiveText.SelectionStart = Len(ReceiveText.Text)

                ReadData = ""
                Exit Do
            End If

            ' An empty read that reports success keeps polling; an empty read that reports failure
            ' ends the wait.
            If RetReadData = False Then Exit Do
        Loop

        Return True

Err_:
        Return False
    End Function

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Term_IOobj.IO_Read_Stop = True
        Read_End = True
        ' Close also raises the Closing handler, which sets the same flags and clears the GPTerm
        ' entry.
        Me.Close()
    End Sub
End Class
