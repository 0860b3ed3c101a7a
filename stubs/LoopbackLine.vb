' Part of the stand-ins for the NI-488.2 GPIB library (NI4882.vb) and the stage controllers' USB driver
' libraries (SigmaUsb.vb): the line both use to move an instrument's strings to and from a peer
' on this machine (127.0.0.1), at the TCP port that an environment variable names.

Imports System.Net
Imports System.Net.Sockets

Friend Class LoopbackLine
    Private Client As TcpClient
    Private Stream As NetworkStream

    ''' <summary>
    ''' Connects to 127.0.0.1 at the port held in the variable. Returns Nothing when the variable
    ''' holds no port number or nothing listens there.
    ''' </summary>
    Public Shared Function Open(ByVal variable As String) As LoopbackLine
        Dim port As Integer
        If Not Integer.TryParse(Environment.GetEnvironmentVariable(variable), port) Then Return Nothing
        If port <= 0 Or port > IPEndPoint.MaxPort Then Return Nothing
        Dim line As New LoopbackLine
        Try
            line.Client = New TcpClient
            line.Client.NoDelay = True
            line.Client.Connect(IPAddress.Loopback, port)
            line.Stream = line.Client.GetStream()
        Catch ex As SocketException
            line.Client.Close()
            Return Nothing
        End Try
        Return line
    End Function

    Public Sub Send(ByVal text As String)
        Dim data() As Byte = System.Text.Encoding.ASCII.GetBytes(text)
        Stream.Write(data, 0, data.Length)
    End Sub

    ''' <summary>
    ''' Waits up to waitMicroseconds (-1: without limit) for data and returns all that has arrived,
    ''' or "" when nothing came. Throws IOException when the peer has closed the line.
    ''' </summary>
    Public Function Receive(ByVal waitMicroseconds As Integer) As String
        If Not Client.Client.Poll(waitMicroseconds, SelectMode.SelectRead) Then Return ""
        Dim buf(Math.Max(Client.Available, 1) - 1) As Byte
        Dim n As Integer = Stream.Read(buf, 0, buf.Length)
        If n = 0 Then Throw New IO.IOException("The peer closed the line.")
        Return System.Text.Encoding.ASCII.GetString(buf, 0, n)
    End Function

    Public Sub Close()
        Client.Close()
    End Sub
End Class
