' Connects to Host and PortNum over TCP and offers open, write, read and close calls that return a
' Boolean and leave IO_Error at 0 on success or at -1, -2, -3 or -4 for a failed open, close,
' write or read. SGIOOpen connects the one TcpClient made with the object, SGIOWrite sends ASCII
' text with an optional delimiter, and SGIORead gathers ASCII text until a delimiter, a character
' count or a timeout. Text received past a delimiter is kept for the next SGIORead. The read
' timeout comes from a Windows Forms timer whose Tick only sets a flag that the read loop polls.
Imports System.Windows.Forms
Imports System.Net.Sockets
Imports System.Text

Public Class SGLAN

#Region "Member Variables"
    Private d_Host As String = "localhost"
    ''' <summary>
    ''' The default target is localhost on port 9004; SGIOOpen reads Host and PortNum only when it
    ''' connects.
    ''' </summary>
    Private d_PortNum As Integer = 9004
    Private d_Delimiter As String = vbCrLf
    ''' <summary>
    ''' Seconds, limited to 0 to 600 by the setter; SGIORead passes TimeOut * 10 to Start_Timer, and
    ''' 0 turns the read timeout off.
    ''' </summary>
    Private d_TimeOut As Integer = 10
    Private IO_d_WrtAddDelimiter As Boolean = True
    Private IO_d_Open_State As Boolean = False
    ''' <summary>
    ''' Tested in SGIORead only right after a read that returned data, and never cleared in this
    ''' class.
    ''' </summary>
    Private IO_d_Read_Stop As Boolean

    Private IO_d_Error As Integer = 0            '0はエラーなし
    Private IO_d_Busy As Boolean = False

    '----DoEventsの実行可否設定

    Private IO_d_Read_DoEvents As Boolean = True


#End Region
#Region "Properties"
    Public Msg_Show As Boolean = True
    Public Property Host() As String
        Get
            Return d_Host
        End Get
        Set(ByVal Value As String)
            d_Host = Value
        End Set
    End Property

    Public Property PortNum() As Integer
        Get
            Return d_PortNum
        End Get
        Set(ByVal Value As Integer)
            d_PortNum = Value
        End Set
    End Property

    Public ReadOnly Property Available() As Integer

        Get
            Return TcpLan.Available
        End Get
    End Property

    ''' <summary>
    ''' These properties pass straight through to TcpLan; SGIORead relies on Poll and its own timer,
    ''' not on ReceiveTimeout.
    ''' </summary>
    Public Property Socket() As Socket
        Get
            Return TcpLan.Client
        End Get
        Set(ByVal Value As Socket)
            TcpLan.Client = Value
        End Set
    End Property

    Public ReadOnly Property Connected() As Boolean

        Get
            Return TcpLan.Connected
        End Get
    End Property

    Public Property ExclusiveAddressUse() As Boolean
        Get
            Return TcpLan.ExclusiveAddressUse
        End Get
        Set(ByVal Value As Boolean)
            TcpLan.ExclusiveAddressUse = Value
        End Set
    End Property

    Public Property LingerState() As LingerOption
        Get
            Return TcpLan.LingerState
        End Get
        Set(ByVal Value As LingerOption)
            TcpLan.LingerState = Value
        End Set
    End Property

    Public Property NoDelay() As Boolean
        Get
            Return TcpLan.NoDelay
        End Get
        Set(ByVal Value As Boolean)
            TcpLan.NoDelay = Value
        End Set
    End Property

    Public Property ReceiveBufferSize() As Integer
        Get
            Return TcpLan.ReceiveBufferSize
        End Get
        Set(ByVal Value As Integer)
            TcpLan.ReceiveBufferSize = Value
        End Set
    End Property

    Public Property ReceiveTimeout() As Integer
        Get
            Return TcpLan.ReceiveTimeout
        End Get
        Set(ByVal Value As Integer)
            TcpLan.ReceiveTimeout = Value
        End Set
    End Property

    Public Property SendBufferSize() As Integer
        Get
            Return TcpLan.SendBufferSize
        End Get
        Set(ByVal value As Integer)
            TcpLan.SendBufferSize = value
        End Set
    End Property


    Public Property SendTimeout() As Integer
        Get
            Return TcpLan.SendTimeout
        End Get
        Set(ByVal value As Integer)
            TcpLan.SendTimeout = value
        End Set
    End Property

    Public Property Delimiter() As String
        'RS232Cデリミタ文字の取得設定を行う
        '・Read関数で，指定されたデリミタ文字までデータを読み込む．
        '  すなわちデリミタ文字を受信しなければreadには戻らない．
        Get
            Return d_Delimiter
        End Get
        Set(ByVal Value As String)
            d_Delimiter = Value
        End Set
    End Property

    Public Property IO_WrtAddDelimiter() As Boolean
        '書き込み時デリミタ文字の自動付加の取得設定を行う
        Get
            Return IO_d_WrtAddDelimiter
        End Get
        Set(ByVal Value As Boolean)
            IO_d_WrtAddDelimiter = Value
        End Set
    End Property

    Public Property TimeOut() As Integer
        '受信時のタイムアウト設定の取得および設定を行う
        Get
            Return d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value <= 600 Then d_TimeOut = Value
        End Set
    End Property

    Public Property IO_Read_DoEvents() As Boolean
        Get
            Return IO_d_Read_DoEvents
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_DoEvents = Value
        End Set
    End Property

    Public Property IO_Read_Stop() As Boolean
        Get
            Return IO_d_Read_Stop
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_Stop = Value
        End Set
    End Property

    Public Property IO_Open_State() As Boolean
        '装置のオープンの状態を取得または設定する
        Get
            Return IO_d_Open_State
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Open_State = Value
        End Set
    End Property

    Public Property IO_Error() As Integer      '関数実行結果の取得および設定を行う
        Get
            Return IO_d_Error
        End Get
        Set(ByVal Value As Integer)
            IO_d_Error = Value
        End Set
    End Property

    Public Property IO_Busy() As Boolean       'RWS関数の状態を取得または設定する
        Get
            Return IO_d_Busy
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Busy = Value
        End Set
    End Property

#End Region
#Region "Methods"
    ''' <summary>
    ''' Connect blocks until the connection is made or fails, and only a failure sets -1.
    ''' </summary>
    Public Function SGIOOpen() As Boolean            'オブジェクトの初期化
        On Error GoTo L0
        IO_Error = 0
        '通信パラメータの設定
        TcpLan.Connect(Host, PortNum)
        IO_Open_State = True
        Return True
L0:
        IO_Error = -1
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIOOpen(TCP/IP) !" + vbNewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False

    End Function

    ''' <summary>
    ''' Close releases TcpLan, the single client created with this object.
    ''' </summary>
    Public Function SGIOClose() As Boolean           'オブジェクトの解放
        On Error GoTo L0
        IO_Error = 0
        TcpLan.Close()
        IO_Open_State = False
        Return True
L0:
        IO_Error = -2
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIOClose(TCP/IP) !", "TCP/IP" + vbNewLine, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Text is sent as ASCII, so characters outside that range go out as '?'. A failing GetStream,
    ''' as before any connect, and a stream that cannot write both end at L1 with -3.
    ''' </summary>
    Public Function SGIOWrite(ByVal Wcmd As Object) As Boolean         '文字列の送信
        Dim Data() As Byte
        Dim strDelimiter As String = Delimiter
        On Error GoTo L1
        IO_Error = 0
        Dim sendStr As Object
        Dim NetworkStream1 As Net.Sockets.NetworkStream
        'デリミタ文字付加指定
        If IO_WrtAddDelimiter Then
            sendStr = Wcmd + strDelimiter
        Else
            sendStr = Wcmd
        End If
        '半角文字列
        NetworkStream1 = TcpLan.GetStream
        Data = System.Text.Encoding.ASCII.GetBytes(sendStr)
        If NetworkStream1.CanWrite Then
            '文字列を送信するためのバイト配列
            NetworkStream1.Write(Data, 0, Data.Length)
        Else
            GoTo L1
        End If

        Return True

L1:
        IO_Error = -3
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIOWrite(TCP/IP) !" + vbNewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False

    End Function

    Public Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean              '文字列の受信
        On Error GoTo L3
        ' Static, so text left after a delimiter survives between calls on this object and is
        ' returned first by the next read; stop and error exits leave it as it is.
        Static RecvBuffer As Object
        Dim DlyRcvData As Integer
        Dim Buf() As Byte
        Dim loc As Long
        Dim i As Integer
        Dim strDelimiter As String
        Dim TimeOutflg As Boolean = False
        Dim NetworkStream1 As NetworkStream
        '通信開始


        System.Threading.Thread.Sleep(50)

        ' Every call first pauses 50 ms and pumps messages, even when nothing will be read.
        Application.DoEvents()
        IO_Busy = True
        IO_Error = 0
        strDelimiter = Delimiter
        NetworkStream1 = TcpLan.GetStream
        '一回のbuf数は制限されています(最大2048)
        ReDim Buf(1024)
        ' Leftover text skips the first poll and goes straight to the delimiter and count tests at
        ' L1, with the timer already running.
        If Len(RecvBuffer) <> 0 Then
            Start_Timer(TimeOut * 10)
            GoTo L1
        End If
        ' With nothing buffered and no bytes waiting, the read does not wait: it returns True with
        ' Rcmd "" and IO_Error 0, so a reply that has not started to arrive reads as empty.
        If NetworkStream1.DataAvailable = False Then
            IO_Busy = False
            Rcmd = ""
            Return True
        End If
        ' The default TimeOut of 10 becomes 100 tenths, a ten-second limit for the whole read.
        Start_Timer(TimeOut * 10)

        Do


            ' Under this condition the label of CancelDialog is rewritten on each pass, in
            ' Japanese when Language is True.
            If (CancelDialogShowFlg = True AndAlso StartFlg = False) Then

                If (Language = True) Then
                    ' 日本語の場合

                    CancelDialog.Label3.Text = "受信処理が終了するまで" & vbCrLf & "しばらくお待ちください"

                Else
                    ' 英語の場合

                    CancelDialog.Label3.Text = "Please wait for a while " & vbCrLf & "until receiving is completed."

                End If
            End If

            ' TimerTrack is a Windows Forms timer, so inside this loop its Tick can set Timer_Flag
            ' only through this DoEvents call.
            If IO_Read_DoEvents Then Application.DoEvents()
            ' Read is called only when Poll reports data or a closed connection, so it does not
            ' block and the timeout is checked on every pass.
            If TcpLan.Client.Poll(0, SelectMode.SelectRead) Then
                DlyRcvData = NetworkStream1.Read(Buf, 0, Buf.Length)
                ' Zero bytes after Poll reports readable means the peer closed the connection,
                ' which is handled as a read error at L3.
                If DlyRcvData = 0 Then GoTo L3
                ' Each chunk is at most 1025 bytes, the size of Buf, and is decoded as ASCII.
                RecvBuffer = RecvBuffer + System.Text.Encoding.ASCII.GetString(Buf, 0, DlyRcvData)
                ' On stop, the text just read remains in RecvBuffer for the next call.
                If IO_Read_Stop Then
                    IO_Busy = False
                    Stop_Timer()
                    BeforeReadExit()
                    Return False
                End If
            End If
L1:
            If strDelimiter <> "" Then      'デリミタ文字指定のとき
                ' With RecvBuffer "OK" & vbCrLf & "NEXT", loc is 3, Rcmd takes 3 - 1 + 2 = 4
                ' characters, i is 8 - 4 = 4 and RecvBuffer keeps "NEXT".
                loc = InStr(1, RecvBuffer, strDelimiter, CompareMethod.Binary)
                If loc <> 0 Then        'デリミタ文字の受信があったとき
                    Rcmd = Mid(RecvBuffer, 1, loc - 1 + Len(strDelimiter))
                    i = Len(RecvBuffer) - Len(Rcmd)
                    If i >= 1 Then
                        RecvBuffer = Mid(RecvBuffer, Len(Rcmd) + 1, i)
                    Else
                        RecvBuffer = ""
                    End If
                    Exit Do
                End If
            End If
            If Rnum <> 0 Then               '受信文字数指定のとき
                ' The count is a minimum: the whole buffer is returned and cleared, so nothing
                ' carries over to the next call.
                If Len(RecvBuffer) >= Rnum Then
                    Rcmd = RecvBuffer
                    RecvBuffer = ""
                    Exit Do
                End If
            End If

            ' With TimeOut 0 this block is skipped, and the loop ends only on a delimiter, the
            ' count, a stop after data, or an error.
            If TimeOut Then      'タイムアウト設定
                If Check_Timer() = True Then
                    Stop_Timer()
                    TimeOutflg = True
                End If

                If TimeOutflg = True Then
                    If (Msg_Show) Then
                        MessageBox.Show("Comunnication is TimeOut in SGIORead(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                    Rcmd = RecvBuffer
                    RecvBuffer = ""
                    ' With no delimiter set, text received before the timeout counts as success:
                    ' the loop exits and True is returned with IO_Error 0. Otherwise the partial
                    ' text is still in Rcmd, the buffer is emptied, and False is returned with -4.
                    If strDelimiter = "" Then   'デリミタ未指定でデータを受信した場合
                        If Rcmd <> "" Then
                            Exit Do
                        End If
                    End If

                    IO_Busy = False
                    IO_Error = -4

                    BeforeReadExit()
                    Return False
                End If

            End If
        Loop
        IO_Busy = False
        Stop_Timer()

        BeforeReadExit()

        If IO_Read_Stop Then
            Return False
        End If
        Return True

' Reached on exceptions and on a closed connection; the timer stops, RecvBuffer keeps its
' contents, and the dialog is closed as on the other exits.
L3:

        Stop_Timer()
        IO_Busy = False
        IO_Error = -4
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIORead(TCP/IP) !" + vbNewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        BeforeReadExit()

        Return False
    End Function

    ''' <summary>
    ''' Called on each exit from SGIORead taken after the timer starts, closing CancelDialog under
    ''' the same test the loop uses for its label; the early no-data return does not call it.
    ''' </summary>
    Private Sub BeforeReadExit()
        If (CancelDialogShowFlg = True AndAlso StartFlg = False) Then
            ' 測定中フラグが立っている場合（測定中に中止ボタンを押した場合、中止ダイアログを表示する）

            '＜測定中フラグがオンの場合がある意味（問題）はコメントを参照＞
            '＜測定中に中止ボタンを押すと何故測定中フラグがオンかは理由を調べる必要あり＞

            CancelDialog.Close()

        End If

    End Sub

#End Region
#Region "Internal Variables"
    Private TcpLan As New System.Net.Sockets.TcpClient
    Private WithEvents TimerTrack As New System.Windows.Forms.Timer
    Private Timer_Flag As Boolean
#End Region
#Region "Internal Methods"
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False
        ' Interval arrives in tenths of a second: 100 becomes 10000 ms. 0 leaves the timer off.
        If Interval <= 0 Then Return
        TimerTrack.Interval = CInt(Interval * 100)
        TimerTrack.Enabled = True
    End Sub

    ''' <summary>
    ''' Disabling leaves Timer_Flag as it is; only Start_Timer clears it, so each read that reaches
    ''' the loop begins with the flag False.
    ''' </summary>
    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub

    Private Function Check_Timer() As Boolean
        Return Timer_Flag
    End Function
    ''' <summary>
    ''' Tick only sets the flag; Check_Timer in the read loop turns it into a timeout.
    ''' </summary>
    Private Sub TimerTrack_Tick(ByVal Sender As Object, ByVal e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub

#End Region

End Class
