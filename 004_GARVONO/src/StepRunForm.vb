''' <summary>
''' Asks whether to run, skip or end at the current cell and stores the answer in StepRunType: 0 for
''' Run, 1 for Skip, 2 for Exit. Run also disables the Run and Skip buttons, so only Exit can still
''' be clicked afterwards.
''' </summary>
Friend Class StepRunForm
    Inherits System.Windows.Forms.Form

    Private Sub Set_Fontvalue()
        On Error Resume Next
        Dim charset As Byte = Me.Font.GdiCharSet
    End Sub

    Private Sub CmdDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDo.Click
        StepRunType = 0
        CmdDo.Enabled = False
        CmdSkip.Enabled = False
    End Sub

    Private Sub CmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEnd.Click
        StepRunType = 2
    End Sub

    Private Sub CmdSkip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSkip.Click
        StepRunType = 1
    End Sub

    Private Sub StepRunForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Only when Language is False are the captions replaced with English text; the True branch
        ' keeps the designer captions.
        If Language = True Then
        Else
            Me.Text = "Step Run"
            Label1.Text = "Do you run the present cell?"
            Label2.Text = "Sheet:"
            Label3.Text = "Cell  :"
            CmdDo.Text = "&Run"
            CmdSkip.Text = "&Skip"
            CmdEnd.Text = "&Exit"
        End If
        If Language = True Then
            Set_Fontvalue()
        End If
    End Sub

End Class
