Option Strict Off
Option Explicit On

''' <summary>
''' Info > Version: shows the program's title and version; OK closes it.
''' </summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Only the English setting retitles the window. With Language True, the form keeps the
        ' caption it already has.
        If Language = False Then
            Me.Text = "About " & My.Application.Info.Title
        End If
        LblTitle.Text = My.Application.Info.Title
        ' Language picks the label's prefix, Japanese when True and English otherwise, and VerStr
        ' is appended after it.
        LblVersion.Text = If(Language, "バージョン ", "Version ") & VerStr
    End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Me.Close()
    End Sub

End Class
