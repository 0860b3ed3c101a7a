' A terminal window that sends typed lines through a late-bound device object and shows the echo
' of each line plus one reply line. Pressing Enter in SendText calls MultiSend, which echoes the
' text, writes it, pauses, then calls MultiRecive to poll for a reply and stop listening. Read_End
' and the object's IO_Read_Stop are cleared on load and set on exit or close, and Read_End ends
' any polling loop. Term_IOobj must be assigned before the form loads, because Load dereferences
' it.
Option Strict Off
Option Explicit On
Imports System.ComponentModel

Public Class USB_TerminalForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Option Strict Off allows this plain Object to be late-bound, so every member call on it is
    ''' resolved at run time.
    ''' </summary>
    Private d_Term_IOobj As Object = Nothing

    Private Read_End As Boolean
    Private Sending As Boolean

    Public Property Term_IOobj() As Object
        Get
            Return d_Term_IOobj
        End Get
        Set(ByVal Value As Object)
            d_Term_IOobj = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the device reports itself open. It also fills the ID and interface
    ''' boxes, so it needs Term_IOobj to be set.
    ''' </summary>
    Private Function Set_Open() As Boolean
        Set_Open = False

        LabelID.Text = "ID:"
        TextIF.Text = "USB"

        TextID.Text = Term_IOobj.ID

        If Term_IOobj.IO_Open_State = True Then
            Set_Open = True
        End If
    End Function

    Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Term_IOobj.IO_Read_Stop = False
        Read_End = False

        ' The form is shown before the open check, so it is already visible when the error box
        ' appears.
        Me.Show()

        SendText.Focus()

        '通信オープン状態のチェック
        If Set_Open() = False Then
            MsgBox("Can not use the device.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        End If

    End Sub

    Private Sub TerminalForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Term_IOobj.IO_Read_Stop = True

        ' Makes a MultiRecive loop that is still running exit on its next pass after DoEvents.
        Read_End = True
        ' USBオープン状態を更新
        USBTerm(Term_IOobj.ID) = False

    End Sub

    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Term_IOobj Is Nothing Then Exit Sub

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' DoEvents inside MultiRecive can deliver another Enter press during a send, and this
            ' flag drops that press.
            If Sending Then Exit Sub

            '通信オープン状態のチェック
            If Term_IOobj.IO_Open_State = True Then

                Sending = True
                ' The extra parentheses pass a copy, so the ByRef parameter cannot write back into
                ' SendText.Text.
                MultiSend((SendText.Text))
                Sending = False

            Else

                MsgBox("Communication is not connected." & vbCrLf, MsgBoxStyle.Exclamation, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
                SendText.Text = ""

            End If
        End If

    End Sub

    Public Function MultiSend(ByRef SendStr As String) As Boolean

        On Error GoTo SendErr

        If Term_IOobj Is Nothing Then Exit Function


        '送信データのエコーバック
        ReceiveText.Text = ReceiveText.Text & SendStr & vbCrLf    'エコーを表示
        SendText.Text = ""

        ' Places the caret after the last character of the log.
        ReceiveText.SelectionStart = Len(ReceiveText.Text)

        Term_IOobj.SGIOWrite(SendStr, True)

        Call System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)

        Call MultiRecive()

        Return True
' A runtime error in the write or the receive jumps here and returns False.
SendErr:

        MsgBox("Communication error occured.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        Return False

    End Function


    'データ受信処理
    Public Function MultiRecive() As Boolean

        Dim RcvStr As String
        Dim RPos As Short
        Dim RetVal As Boolean

        On Error GoTo ReceiveErr

        RcvStr = ""

        ' The loop ends when reading is stopped, the object is Nothing, a read fails, or a
        ' non-empty reply arrives. A successful but empty read polls again.
        Do While True

            System.Windows.Forms.Application.DoEvents()
            If Read_End = True Then Exit Do
            If Term_IOobj Is Nothing Then Exit Do

            If Term_IOobj.SGIORead(RcvStr, True) Then

                RetVal = True

                If RcvStr <> "" Then
                    ' The reply is cut at the first carriage return, so "OK" followed by CR LF
                    ' becomes "OK" plus vbCrLf. Without a carriage return the whole string is
                    ' kept.
                    RPos = InStr(1, RcvStr, Chr(13), CompareMethod.Binary)

                    If (RPos <> 0) Then

                        RcvStr = Mid(RcvStr, 1, RPos - 1)

                    End If

                    RcvStr = RcvStr & vbCrLf

                    ReceiveText.Text = ReceiveText.Text & RcvStr
                    ReceiveText.SelectionStart = Len(ReceiveText.Text)
                    RcvStr = ""

                    Exit Do

                End If
            Else

                RetVal = False

            End If

            If RetVal = False Then Exit Do

        Loop


        Call System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)

        ' Passes ID minus one, so ID 1 becomes 0. A False result returns False and skips the
        ' second pause.
        If Term_IOobj.SG_USBStopListen(Term_IOobj.ID - 1) = False Then

            Return False

        End If

        Call System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        Return True

ReceiveErr:

        ' error condition
        MsgBox("Communication error occured.", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        Return False

    End Function

    Private Sub ButtonExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonExit.Click

        ' Sets the same stop flags as Closing, and Close then runs Closing as well.
        Term_IOobj.IO_Read_Stop = True

        Read_End = True

        Me.Close()

    End Sub
End Class
