Option Strict Off
Option Explicit On

''' <summary>
''' Splash shown over the main window after start-up. It shows the program's title and version and
''' closes itself when Timer1 ticks.
''' </summary>
Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LblTitle.Text = My.Application.Info.Title
        LblVersion.Text = If(Language, "バージョン ", "Version ") & VerStr
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

End Class
