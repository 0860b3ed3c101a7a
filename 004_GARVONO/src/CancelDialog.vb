Option Strict Off
Option Explicit On

''' <summary>
''' Shown during a sheet run. The stop button ends the run (StartFlg False), and with All_Stop True
''' also the remaining sheets (AllStartFlg False). The run closes the dialog when it has stopped.
''' </summary>
Friend Class CancelDialog
    Inherits System.Windows.Forms.Form

    '全シートの実行を中止する時はTRUE
    Public All_Stop As Boolean

    Private Sub CancelDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Language = False Then
            Me.Text = "Running"
            Label3.Text = "Running..."
            CmdStop.Text = "&Stop"
        End If
        ' While it is shown, SGLAN tells a stopped run to wait for the pending reply here.
        CancelDialogShowFlg = True
    End Sub

    Private Sub CmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStop.Click
        StartFlg = False
        If All_Stop = True Then
            AllStartFlg = False
        End If
        CmdStop.Enabled = False
    End Sub

    Private Sub CancelDialog_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        CancelDialogShowFlg = False
    End Sub

End Class
