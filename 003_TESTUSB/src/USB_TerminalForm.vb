' A terminal window that sends a typed line through a late-bound I/O object and shows the reply.
' Pressing Enter in SendText calls MultiSend, which echoes the line into ReceiveText, writes it
' with SGIOWrite and then calls MultiRecive. MultiRecive polls SGIORead until a reply arrives, a
' read returns False or Read_End is set. Read_End and the object's IO_Read_Stop are cleared on
' load and set on closing or Exit, so a wait in progress ends after DoEvents lets those handlers
' run.
Option Strict Off
Option Explicit On
Public Class USB_TerminalForm
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Must be assigned before the form loads, because Load reads its members without a Nothing
	''' check.
	''' </summary>
	Dim d_Term_IOobj As Object
	Public Property Term_IOobj() As Object
		Get
			'メモ: getステートメントを実装する場合は，格納されているオブジェクトのタイプに
			'      応じて，getステートメントの中にRETURNステートメントを実装してください．
			Term_IOobj = d_Term_IOobj
		End Get
		Set(ByVal Value As Object)
			'メモ: setステートメントを実装する場合は，格納されるオブジェクトのタイプに
			'      応じて，その部分のsetステートメントの中に，キーワード
			'      SetAttrによるオブジェクト宣言がなされていることを確認してください．
			d_Term_IOobj = Value
		End Set
	End Property
	
	''' <summary>
	''' Set by Closing and Exit and checked each pass of the MultiRecive loop, which is how the user
	''' can end a wait for a reply.
	''' </summary>
	Dim Read_End As Boolean
	
	''' <summary>
	''' Fills the interface and ID labels and returns True only if the object reports an open
	''' connection.
	''' </summary>
	Private Function Set_Open() As Boolean
        Dim ret_f As Boolean

        ret_f = False

        LabelID.Text = "ID:"
        TextIF.Text = "USB"
        TextID.Text = Term_IOobj.ID
        If Term_IOobj.IO_Open_State = True Then
            ret_f = True
        End If
        Set_Open = ret_f
	End Function
	
	Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim ret_f As Boolean

        Term_IOobj.IO_Read_Stop = False
        Read_End = False
		Me.Show()
		SendText.Focus()
        ret_f = Set_Open()

        ' The form stays usable when the device is closed; Enter then shows a not-connected
        ' message instead of sending.
        If ret_f = False Then
            MsgBox("Can not use the device.", MsgBoxStyle.OK Or MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
        End If
	End Sub
	
	Private Sub TerminalForm_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Term_IOobj.IO_Read_Stop = True
        Read_End = True
	End Sub
	
	Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If (Term_IOobj Is Nothing) Then Exit Sub
		
		' Only Enter (key code 13) sends, and only when the connection is open.
		If (KeyCode = 13) Then
            If (Term_IOobj.IO_Open_State = True) Then
                MultiSend((SendText.Text))
            Else
                MsgBox("Communication is not connected." & Chr(13) & Chr(10), MsgBoxStyle.OK Or MsgBoxStyle.Exclamation Or MsgBoxStyle.ApplicationModal, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
                SendText.Text = ""
            End If
        End If
	End Sub
	
	Function MultiSend(ByRef SendStr As String) As Boolean
        On Error GoTo err_trap
        If (Term_IOobj Is Nothing) Then Exit Function

        ' The sent text is echoed with CRLF first, so the reply shows on the following line.
        ReceiveText.Text = ReceiveText.Text & SendStr & Chr(13) & Chr(10)
        SendText.Text = ""
        ReceiveText.SelectionStart = Len(ReceiveText.Text)

        Call Term_IOobj.SGIOWrite(SendStr)

        ' Blocks here until MultiRecive returns, but the UI still responds through its DoEvents
        ' calls.
        Call MultiRecive()

        MultiSend = True
        Exit Function

err_trap:
        MsgBox("Communication error occured.", MsgBoxStyle.OK Or MsgBoxStyle.Critical Or MsgBoxStyle.ApplicationModal, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)

        MultiSend = False
    End Function

    Function MultiRecive() As Boolean
        On Error GoTo err_trap
        Dim ReadStr As String
        Dim ret_f As Boolean
        Dim SL As Short

        ReadStr = ""

        Do While True

            ' DoEvents lets the Close and Exit handlers run, so Read_End can become True between
            ' reads.
            System.Windows.Forms.Application.DoEvents()

            If Read_End = True Then
                Exit Do
            End If
            If (Term_IOobj Is Nothing) Then
                Exit Do
            End If
            ret_f = Term_IOobj.SGIORead(ReadStr)
            If ReadStr <> "" Then
                ' Only the part before the first carriage return is kept. For example, "OK" &
                ' Chr(13) & "X" gives SL = 3 and keeps "OK", then CRLF is appended.
                SL = InStr(1, ReadStr, Chr(13))
                If SL <> &H0 Then
                    ReadStr = Mid(ReadStr, 1, SL - 1)
                End If
                ReadStr = ReadStr & Chr(13) & Chr(10)
                ReceiveText.Text = ReceiveText.Text & ReadStr
                ReceiveText.SelectionStart = Len(ReceiveText.Text)
                ReadStr = ""
                Exit Do
            End If
            ' A read that returns nothing but True keeps polling. A False result ends the wait.
            If ret_f = False Then
                Exit Do
            End If
        Loop

        ' Runs however the loop ended, and its result becomes the function's return value.
        ret_f = Term_IOobj.SG_USBStopListen(Term_IOobj.ID - 1)
        If ret_f = False Then
            MultiRecive = False
            Exit Function
        End If

        MultiRecive = True
        Exit Function

err_trap:
        MsgBox("Communication error occured.", MsgBoxStyle.OK Or MsgBoxStyle.Critical Or MsgBoxStyle.ApplicationModal, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)

        MultiRecive = False
    End Function

	''' <summary>
	''' Sets the same flags as Closing before closing, so any wait in progress stops.
	''' </summary>
	Private Sub ButtonExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonExit.Click
		Term_IOobj.IO_Read_Stop = True
		Read_End = True
		Me.Close()
	End Sub
End Class
