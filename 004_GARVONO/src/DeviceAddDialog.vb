''' <summary>
''' Lets the user pick one of up to five device kinds and exposes the choice as a numeric code
''' through Set_Device. Load resets the code to -1. It relabels the options and sets their fonts
''' when Language is False, and hides the last two options when SGLCESFlg is False. Each option
''' click stores a code from 1 to 5, Cancel sets -1, and OK closes keeping the last clicked code.
''' </summary>
Friend Class DeviceAddDialog
    Inherits System.Windows.Forms.Form

    Private Sub Set_Fontvalue()

        On Error Resume Next 'Entry the error-handler

        Dim charSet As Byte 'Dimension the variable.
        charSet = Font.GdiCharSet 'Get the information.
    End Sub

    Private Add_Dev_Flg As Short
    ''' <summary>
    ''' Gives -1 for cancel or no choice, else 1 to 5 for options 0 to 4; clicking option 2 gives 3.
    ''' </summary>
    Public ReadOnly Property Set_Device() As Short
        Get
            Set_Device = Add_Dev_Flg
        End Get
    End Property


    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
     
        ' An option click may already have stored a code, so Cancel must overwrite it.
        Add_Dev_Flg = -1

        Me.Close()

    End Sub

    Private Sub DeviceAddDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The result stays -1 if OK is pressed with no option clicked.
        Add_Dev_Flg = -1

        If Language = False Then
            Me.Text = My.Resources.str182

            Me._DeviceOption_0.Font = New System.Drawing.Font("MS UI Gothic", 8)
            Me._DeviceOption_1.Font = New System.Drawing.Font("MS UI Gothic", 8)
            Me._DeviceOption_2.Font = New System.Drawing.Font("MS UI Gothic", 8)
            Me._DeviceOption_3.Font = New System.Drawing.Font("MS UI Gothic", 8)
            Me._DeviceOption_4.Font = New System.Drawing.Font("MS UI Gothic", 8)

            Me._DeviceOption_0.Text = My.Resources.str183
            Me._DeviceOption_1.Text = My.Resources.str184
            Me._DeviceOption_2.Text = My.Resources.str185
            Me._DeviceOption_3.Text = "Lumin..."
            Me._DeviceOption_4.Text = "External"

        End If

        ' With these options hidden, only codes 1 to 3 or -1 can result, and the form narrows to
        ' fit.
        If SGLCESFlg = False Then
            _DeviceOption_3.Visible = False  '0507
            _DeviceOption_4.Visible = False  '0507
            Me.Width = 197
            Me.Frame1.Width = 187
            Me.OKButton.Left = 9
            Me.CancelButton_Renamed.Left = 102
        End If

        If Language = True Then
            Set_Fontvalue()
        End If
    End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub _DeviceOption_0_Click(sender As Object, e As System.EventArgs) Handles _DeviceOption_0.Click
        Add_Dev_Flg = 1
    End Sub

    Private Sub _DeviceOption_1_Click(sender As Object, e As System.EventArgs) Handles _DeviceOption_1.Click
        Add_Dev_Flg = 2
    End Sub

    Private Sub _DeviceOption_2_Click(sender As Object, e As System.EventArgs) Handles _DeviceOption_2.Click
        Add_Dev_Flg = 3
    End Sub

    Private Sub _DeviceOption_3_Click(sender As Object, e As System.EventArgs) Handles _DeviceOption_3.Click
        Add_Dev_Flg = 4
    End Sub

    Private Sub _DeviceOption_4_Click(sender As Object, e As System.EventArgs) Handles _DeviceOption_4.Click
        Add_Dev_Flg = 5
    End Sub

End Class
