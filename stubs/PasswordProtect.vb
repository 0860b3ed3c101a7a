' Stand-in for the Newtone ProtectKit component (Newtone.ProtectKit.Win.PasswordProtect) that
' GARVONO compiles against. There is no kit here, so the licence check stays in force: Initialize
' reports that the kit cannot be used, no lock word is given and no password unlocks.

Namespace Newtone.ProtectKit.Win

    Public Class PasswordProtect
        Inherits System.ComponentModel.Component

        ''' <summary>Initialize's code for "the kit cannot be used".</summary>
        Public Const KIT_UNUSABLE As Integer = -1
        ''' <summary>QueryProtect's code for a locked copy.</summary>
        Public Const PROTECT_LOCKED As Integer = 1

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property DllFileName As String = ""
        Public Property Stream As System.IO.MemoryStream

        Public Function Initialize(ByVal exeName As String, ByVal infoFile As String) As Integer
            Return KIT_UNUSABLE
        End Function

        Public Function GetLockword() As String
            Return ""
        End Function

        Public Function QueryProtect() As Integer
            Return PROTECT_LOCKED
        End Function

        Public Function QueryRemainDays() As Integer
            Return 0
        End Function

        Public Function QueryPcID() As String
            Return ""
        End Function

        Public Function SetPassword(ByVal password As String) As Boolean
            Return False
        End Function

        Public Function Finish() As Integer
            Return 0
        End Function
    End Class
End Namespace
