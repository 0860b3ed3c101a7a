' Stand-in for National Instruments NI-488.2 (.NET), the GPIB library GARVONO drives instruments
' through (NationalInstruments.NI4882 and the LangInt status class). It is a stand-in: there is no
' GPIB board here. A device whose primary address n has a TCP port in the environment variable
' GARVONO_GPIB_n moves its strings to and from 127.0.0.1 at that port (LoopbackLine.vb). At any
' other address no instrument listens, and the calls answer as GPIB does then: ENOL on clear,
' write and go-to-local, a timeout (TIMO, EABO) on read.

Namespace NationalInstruments.NI4882

    Public Enum TimeoutValue
        None = 0
        T10us = 1
        T30us = 2
        T100us = 3
        T300us = 4
        T1ms = 5
        T3ms = 6
        T10ms = 7
        T30ms = 8
        T100ms = 9
        T300ms = 10
        T1s = 11
        T3s = 12
        T10s = 13
        T30s = 14
        T100s = 15
        T300s = 16
        T1000s = 17
    End Enum

    Public Class GpibConstants
        Public TNONE As Integer = 0
        Public T10us As Integer = 1
        Public T30us As Integer = 2
        Public T100us As Integer = 3
        Public T300us As Integer = 4
        Public T1ms As Integer = 5
        Public T3ms As Integer = 6
        Public T10ms As Integer = 7
        Public T30ms As Integer = 8
        Public T100ms As Integer = 9
        Public T300ms As Integer = 10
        Public T1s As Integer = 11
        Public T3s As Integer = 12
        Public T10s As Integer = 13
        Public T30s As Integer = 14
        Public T100s As Integer = 15
        Public T300s As Integer = 16
        Public T1000s As Integer = 17
        Public [END] As Integer = &H2000
        Public TIMO As Integer = &H4000
    End Class

    Public Class Device
        Implements IDisposable

        ' ibsta bits and iberr codes of NI-488.2.
        Private Const ERR As Integer = &H8000, TIMO As Integer = &H4000, [END] As Integer = &H2000, CMPL As Integer = &H100
        Private Const ENOL As Integer = 2, EABO As Integer = 6
        ' The timeouts in microseconds, indexed by TimeoutValue; None (-1) waits without limit.
        Private Shared ReadOnly Microseconds() As Integer = {-1, 10, 30, 100, 300, 1000, 3000, 10000, 30000, 100000, 300000, 1000000, 3000000, 10000000, 30000000, 100000000, 300000000, 1000000000}
        Private Shared LastHandle As Integer

        Private ReadOnly d_Address As Integer
        Private ReadOnly d_Timeout As Integer
        Private d_LastStatus As Integer
        Private Line As LoopbackLine
        Private Pending As String = ""

        Public Sub New(ByVal boardNumber As Integer, ByVal primaryAddress As Byte, ByVal secondaryAddress As Byte, ByVal timeout As TimeoutValue)
            d_Address = primaryAddress
            d_Timeout = Microseconds(timeout)
            LastHandle += 1
            Handle = LastHandle
        End Sub

        Public ReadOnly Property Handle As Integer

        Public ReadOnly Property LastStatus As Integer
            Get
                Return d_LastStatus
            End Get
        End Property

        Public Sub Clear()
            If Listener() Is Nothing Then NoListener()
            Pending = ""
            Try
                Line.Receive(0)
            Catch ex As IO.IOException
                Drop()
                NoListener()
            End Try
            SetStatus(CMPL, 0)
        End Sub

        Public Sub GoToLocal()
            If Listener() Is Nothing Then NoListener()
            SetStatus(CMPL, 0)
        End Sub

        Public Sub Reset()
            Pending = ""
            SetStatus(CMPL, 0)
        End Sub

        Public Sub Write(ByVal data As String)
            If Listener() Is Nothing Then NoListener()
            Try
                Line.Send(data)
            Catch ex As IO.IOException
                Drop()
                NoListener()
            End Try
            SetStatus(CMPL, 0)
        End Sub

        ''' <summary>
        ''' Returns what the instrument has sent, up to and including the first LF, with END when
        ''' the line ended. With nothing within the timeout it returns "" with TIMO.
        ''' </summary>
        Public Function ReadString() As String
            If Listener() Is Nothing Then
                Threading.Thread.Sleep(If(d_Timeout < 0, Threading.Timeout.Infinite, d_Timeout \ 1000))
                SetStatus(ERR Or TIMO Or CMPL, EABO)
                Return ""
            End If
            Try
                If Pending.IndexOf(ControlChars.Lf) < 0 Then Pending &= Line.Receive(If(Pending = "", d_Timeout, 0))
            Catch ex As IO.IOException
                Drop()
            End Try
            If Pending = "" Then
                SetStatus(ERR Or TIMO Or CMPL, EABO)
                Return ""
            End If
            Dim n As Integer = Pending.IndexOf(ControlChars.Lf) + 1
            If n = 0 Then n = Pending.Length
            Dim data As String = Pending.Substring(0, n)
            Pending = Pending.Substring(n)
            If data(n - 1) = ControlChars.Lf Or data(n - 1) = ControlChars.Cr Then
                SetStatus(CMPL Or [END], 0)
            Else
                SetStatus(CMPL, 0)
            End If
            Return data
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Drop()
        End Sub

        ' The instrument's line, opened on first use; Nothing while none listens at the address.
        Private Function Listener() As LoopbackLine
            If Line Is Nothing Then Line = LoopbackLine.Open("GARVONO_GPIB_" & d_Address)
            Return Line
        End Function

        Private Sub Drop()
            If Line IsNot Nothing Then Line.Close()
            Line = Nothing
        End Sub

        Private Sub NoListener()
            SetStatus(ERR Or CMPL, ENOL)
            Throw New Exception("GPIB error ENOL: no listeners at address " & d_Address & ".")
        End Sub

        Private Sub SetStatus(ByVal sta As Integer, ByVal err As Integer)
            d_LastStatus = sta
            LangInt.LastIbsta = sta
            LangInt.LastIberr = err
        End Sub
    End Class
End Namespace

' The status of the last GPIB call, as NI-488.2 keeps it.
Public Class LangInt
    Friend Shared LastIbsta As Integer
    Friend Shared LastIberr As Integer

    Public ReadOnly Property ibsta As Integer
        Get
            Return LastIbsta
        End Get
    End Property

    Public ReadOnly Property iberr As Integer
        Get
            Return LastIberr
        End Get
    End Property
End Class
