' Stand-in for National Instruments NI-488.2 (.NET) that GARVONO compiles against
' (NationalInstruments.NI4882 and the LangInt status class). COMPILE SURFACE ONLY: the bus
' logic is added by the stand-in issue.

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

        Public Sub New(ByVal boardNumber As Integer, ByVal primaryAddress As Byte, ByVal secondaryAddress As Byte, ByVal timeout As TimeoutValue)
        End Sub

        Public ReadOnly Property Handle As Integer
        Public ReadOnly Property LastStatus As Integer

        Public Sub Clear()
        End Sub
        Public Sub GoToLocal()
        End Sub
        Public Sub Reset()
        End Sub
        Public Sub Write(ByVal data As String)
        End Sub
        Public Function ReadString() As String
            Return ""
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Public Class LangInt
    Public ibsta As Integer
    Public iberr As Integer
End Class
