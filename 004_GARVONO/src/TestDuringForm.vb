''' <summary>
''' Shows a blinking notice while a communication test is in progress, with English text set only
''' when Language is False.
''' </summary>
Friend Class TestDuringForm
    Inherits System.Windows.Forms.Form
    Private WkTim As Boolean
    Private Sub Set_Fontvalue()
        On Error Resume Next
        Dim charset As Byte = Me.Font.GdiCharSet
    End Sub

    Private Sub TestDuringForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Language = False Then
            Label1.Text = "Now communicate testing..."
        End If
        If Language = True Then
            Set_Fontvalue()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' WkTim alternates on every tick, so the label is shown for 1000 ms and then hidden for
        ' 500 ms.
        If WkTim = True Then
            Me.Timer1.Interval = 1000
        Else
            Me.Timer1.Interval = 500
        End If
        Me.Label1.Visible = WkTim
        WkTim = Not WkTim
    End Sub

End Class
