' Shows measurement progress on a bar running from 0 to InstRowsCnt and lets the user pause it.
' Stop keeps control inside CmdStop_Click until Continue or Exit clears PauseFlg. Exit also sets
' the shared StopMeasFlg before it releases the pause.
Option Strict Off
Option Explicit On
Friend Class FrmDuring
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True only while CmdStop_Click is waiting. Continue, Exit or a new load clears it.
    ''' </summary>
    Dim PauseFlg As Boolean
    Private Sub Set_Fontvalue()
        Dim i As Byte
        On Error Resume Next
        i = Font.GdiCharSet
    End Sub
    Private Sub CmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdContinue.Click
        PauseFlg = False
    End Sub

    Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
        ' This is set before the pause is cleared, so the flag is already true when the waiting
        ' Stop handler returns.
        StopMeasFlg = True
        PauseFlg = False
    End Sub

    Sub CmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStop.Click
        CmdContinue.Visible = True
        CmdExit.Visible = True
        CmdStop.Visible = False
        PauseFlg = True
        ' DoEvents lets the Continue and Exit clicks run inside this loop, and those clicks are
        ' the only way the loop ends.
        Do While PauseFlg
            System.Windows.Forms.Application.DoEvents()
        Loop
        CmdContinue.Visible = False
        CmdExit.Visible = False
        CmdStop.Visible = True
    End Sub

    Private Sub FrmDuring_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.Title & " 計測中"
        LblRow.Font = New System.Drawing.Font("MS UI Gothic", 9)
        If Language = False Then
            Text = My.Application.Info.Title & " " & My.Resources.str130
            CmdStop.Text = My.Resources.str576
            LblRow.Font = New System.Drawing.Font("MS UI Gothic", 8)
            CmdContinue.Text = My.Resources.str577
            CmdExit.Text = My.Resources.str117
        End If
        PBar1.Minimum = 0
        PBar1.Maximum = InstRowsCnt
        PBar1.Value = 0
        CmdContinue.Visible = False
        CmdExit.Visible = False
        PauseFlg = False
        If Language = True Then Set_Fontvalue()
    End Sub
End Class
