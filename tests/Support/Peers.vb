Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' A line responder a test puts behind a transport: on loopback TCP (LAN, and GPIB/USB through
''' the stand-ins' settings) or on the peer end of a serial pty pair. It keeps every line it got.
''' </summary>
Public Class Responder
    Implements IDisposable

    ''' <summary>
    ''' Every complete line received, in order. The worker thread adds to it under SyncLock
    ''' Received, so readers should call Lines.
    ''' </summary>
    Public ReadOnly Received As New List(Of String)
    Private ReadOnly answer As Func(Of String, String)
    Private ReadOnly listener As TcpListener
    Private ReadOnly socat As Process
    Private ReadOnly worker As Thread
    ''' <summary>
    ''' For TCP, input and output are the same network stream. For serial, they are two FileStreams
    ''' on the peer end.
    ''' </summary>
    Private input As Stream
    Private output As Stream
    ''' <summary>
    ''' Set by Dispose, but the loops check it only between reads. A blocked read ends when Dispose
    ''' closes the listener or the streams, and the exception that follows is swallowed.
    ''' </summary>
    Private stopping As Boolean

    ''' <summary>Listens on 127.0.0.1 at a free port; answer Nothing means no reply.</summary>
    Public Sub New(ByVal answer As Func(Of String, String))
        Me.answer = answer
        ' Port 0 lets the system pick a free port, which Port reads back.
        listener = New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        worker = New Thread(AddressOf ServeTcp) With {.IsBackground = True}
        worker.Start()
    End Sub

    ''' <summary>Makes the serial line portPath (a pty pair through ../shared/serial/pair) and answers on its peer end.</summary>
    Public Sub New(ByVal portPath As String, ByVal answer As Func(Of String, String))
        Me.answer = answer
        File.Delete(portPath)
        File.Delete(portPath & ".peer")
        ' socat makes two linked ptys: portPath for the program and portPath.peer for this
        ' responder.
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & portPath & " pty,raw,echo=0,link=" & portPath & ".peer") With {.UseShellExecute = False})
        ' Waits up to 100 × 50 ms, about 5 seconds, for the peer link to appear. If it never does,
        ' opening the stream below throws.
        For i = 1 To 100
            If File.Exists(portPath & ".peer") Then Exit For
            Thread.Sleep(50)
        Next
        ' Separate streams for each way: one FileStream would share its buffer between them.
        input = New FileStream(portPath & ".peer", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        output = New FileStream(portPath & ".peer", FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
        worker = New Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            ' Only the TCP constructor sets listener, so Port is meaningful only for a TCP
            ' responder.
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Function Lines() As String()
        SyncLock Received
            Return Received.ToArray()
        End SyncLock
    End Function

    Private Sub ServeTcp()
        Try
            Do Until stopping
                ' Serves one client at a time: the next connection is accepted only after Serve
                ' returns because this one closed.
                Using client = listener.AcceptTcpClient()
                    input = client.GetStream()
                    output = input
                    Serve()
                End Using
            Loop
        Catch
        End Try
    End Sub

    Private Sub Serve()
        Dim line As New System.Text.StringBuilder
        Dim one(0) As Byte
        Try
            ' Reads one byte at a time and treats each byte as a character. "Q:" followed by CR LF
            ' gives one line "Q:", and the LF is skipped because the buffer is empty by then.
            Do While Not stopping AndAlso input.Read(one, 0, 1) = 1
                Dim c = ChrW(one(0))
                If c = vbLf Or c = vbCr Then
                    If line.Length = 0 Then Continue Do
                    Dim got = line.ToString()
                    line.Clear()
                    SyncLock Received
                        Received.Add(got)
                    End SyncLock
                    ' answer runs on the worker thread. A reply gets CR LF appended and is flushed
                    ' at once.
                    Dim reply = answer(got)
                    If reply IsNot Nothing Then
                        Dim bytes = System.Text.Encoding.ASCII.GetBytes(reply & vbCrLf)
                        output.Write(bytes, 0, bytes.Length)
                        output.Flush()
                    End If
                Else
                    line.Append(c)
                End If
            Loop
        Catch
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        stopping = True
        If listener IsNot Nothing Then listener.Stop()
        If input IsNot Nothing Then input.Dispose()
        If output IsNot Nothing Then output.Dispose()
        If socat IsNot Nothing AndAlso Not socat.HasExited Then socat.Kill()
    End Sub
End Class

''' <summary>
''' A SHOT-302GS stage on the other end of a line: each axis moves toward its target and reports
''' busy (B) until it gets there, then ready; it answers commands with OK and Q: with its status.
''' </summary>
Public Class StageResponder
    Public ReadOnly Position(1) As Long
    Private ReadOnly target(1) As Long
    ''' <summary>
    ''' Relative moves set by M: or A:, which G: turns into targets.
    ''' </summary>
    Private pending(1) As Long
    ''' <summary>
    ''' Limits how far each axis moves per Q:. For example, with 300 and a target 1000 away, four
    ''' queries report B at 300, 600, 900 and 1000, and the fifth reports R.
    ''' </summary>
    Public Property StepsPerQuery As Long = Long.MaxValue

    Public Function Answer(ByVal line As String) As String
        If line.StartsWith("Q:") Then
            Dim busy = False
            For i = 0 To 1
                Dim d = target(i) - Position(i)
                If d <> 0 Then
                    busy = True
                    Position(i) += Math.Sign(d) * Math.Min(Math.Abs(d), StepsPerQuery)
                End If
            Next
            Return Fmt(Position(0)) & "," & Fmt(Position(1)) & ",K,K," & If(busy, "B", "R")
        End If
        If line.StartsWith("M:") Then
            ' M:1+P1000 / M:W+P100+P200
            Dim axisPart = line.Substring(2, 1)
            ' With W, the k-th +/-P match goes to axis k; otherwise the digit picks the axis. For
            ' example, M:W+P100-P200 gives pending (100, -200).
            Dim moves = System.Text.RegularExpressions.Regex.Matches(line.Substring(3), "([+-])P(\d+)")
            For k = 0 To moves.Count - 1
                Dim ax = If(axisPart = "W", k, CInt(axisPart) - 1)
                pending(ax) = CLng(moves(k).Groups(2).Value) * If(moves(k).Groups(1).Value = "-", -1, 1)
            Next
        ElseIf line.StartsWith("A:") Then
            Dim axisPart = line.Substring(2, 1)
            Dim moves = System.Text.RegularExpressions.Regex.Matches(line.Substring(3), "([+-])P(\d+)")
            For k = 0 To moves.Count - 1
                Dim ax = If(axisPart = "W", k, CInt(axisPart) - 1)
                ' A: is absolute, so it is stored relative to the current position. For example,
                ' A:1+P500 at position 200 gives pending 300.
                pending(ax) = CLng(moves(k).Groups(2).Value) * If(moves(k).Groups(1).Value = "-", -1, 1) - Position(ax)
            Next
        ElseIf line.StartsWith("G:") Then
            For i = 0 To 1
                ' Starts both axes. pending is cleared, so a second G: adds nothing.
                target(i) = Position(i) + pending(i)
                pending(i) = 0
            Next
        ElseIf line.StartsWith("H:") Or line.StartsWith("R:") Then
            Dim axisPart = line.Substring(2, 1)
            For i = 0 To 1
                If axisPart = "W" Or axisPart = CStr(i + 1) Then
                    ' H: and R: both zero the position and target of the chosen axis at once, with
                    ' no busy phase.
                    Position(i) = 0 : target(i) = 0
                End If
            Next
        ElseIf line.StartsWith("L:") Then
            For i = 0 To 1
                ' Stops both axes where they are; pending moves are kept.
                target(i) = Position(i)
            Next
        End If
        ' Every line other than Q:, unknown ones included, is answered OK.
        Return "OK"
    End Function

    Private Shared Function Fmt(ByVal v As Long) As String
        ' Sign then nine digits; for example, -42 becomes "-000000042".
        Return If(v < 0, "-", "+") & Math.Abs(v).ToString("000000000")
    End Function
End Class
