<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USB_Settings
#Region "Windows フォーム デザイナで生成されたコード "
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents IDText As System.Windows.Forms.TextBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents DlmList As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents USBNGButton As System.Windows.Forms.Button
    Public WithEvents USBOKButton As System.Windows.Forms.Button
    Public WithEvents TimOutText As System.Windows.Forms.TextBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USB_Settings))
        Me.IDText = New System.Windows.Forms.TextBox
        Me.USBNGButton = New System.Windows.Forms.Button
        Me.USBOKButton = New System.Windows.Forms.Button
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.TimOutText = New System.Windows.Forms.TextBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.DlmList = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.SuspendLayout()
        '
        'IDText
        '
        Me.IDText.AcceptsReturn = True
        Me.IDText.BackColor = System.Drawing.SystemColors.Window
        Me.IDText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.IDText.Enabled = False
        Me.IDText.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IDText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IDText.Location = New System.Drawing.Point(38, 8)
        Me.IDText.MaxLength = 0
        Me.IDText.Name = "IDText"
        Me.IDText.ReadOnly = True
        Me.IDText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IDText.Size = New System.Drawing.Size(28, 20)
        Me.IDText.TabIndex = 13
        Me.IDText.Text = "1"
        Me.IDText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'USBNGButton
        '
        Me.USBNGButton.BackColor = System.Drawing.SystemColors.Control
        Me.USBNGButton.CausesValidation = False
        Me.USBNGButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.USBNGButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.USBNGButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.USBNGButton.Location = New System.Drawing.Point(136, 90)
        Me.USBNGButton.Name = "USBNGButton"
        Me.USBNGButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.USBNGButton.Size = New System.Drawing.Size(50, 35)
        Me.USBNGButton.TabIndex = 8
        Me.USBNGButton.Text = "Cancel"
        Me.USBNGButton.UseVisualStyleBackColor = False
        '
        'USBOKButton
        '
        Me.USBOKButton.BackColor = System.Drawing.SystemColors.Control
        Me.USBOKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.USBOKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.USBOKButton.Location = New System.Drawing.Point(74, 90)
        Me.USBOKButton.Name = "USBOKButton"
        Me.USBOKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.USBOKButton.Size = New System.Drawing.Size(55, 35)
        Me.USBOKButton.TabIndex = 11
        Me.USBOKButton.Text = "OK"
        Me.USBOKButton.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TimOutText)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(6, 38)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(86, 42)
        Me.Frame7.TabIndex = 10
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "TimeOut(S)"
        '
        'TimOutText
        '
        Me.TimOutText.AcceptsReturn = True
        Me.TimOutText.BackColor = System.Drawing.SystemColors.Window
        Me.TimOutText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TimOutText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TimOutText.Location = New System.Drawing.Point(17, 16)
        Me.TimOutText.MaxLength = 3
        Me.TimOutText.Name = "TimOutText"
        Me.TimOutText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimOutText.Size = New System.Drawing.Size(47, 16)
        Me.TimOutText.TabIndex = 4
        Me.TimOutText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.DlmList)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(98, 38)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(85, 42)
        Me.Frame6.TabIndex = 9
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Delimiter"
        '
        'DlmList
        '
        Me.DlmList.BackColor = System.Drawing.SystemColors.Window
        Me.DlmList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DlmList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DlmList.Enabled = False
        Me.DlmList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DlmList.Items.AddRange(New Object() {"CR+LF", "CR", "LF", "None"})
        Me.DlmList.Location = New System.Drawing.Point(12, 15)
        Me.DlmList.Name = "DlmList"
        Me.DlmList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DlmList.Size = New System.Drawing.Size(63, 20)
        Me.DlmList.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(29, 18)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "ID:"
        '
        'USB_Settings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(192, 132)
        Me.Controls.Add(Me.IDText)
        Me.Controls.Add(Me.USBNGButton)
        Me.Controls.Add(Me.USBOKButton)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "USB_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "USB_Settings"
        Me.Frame7.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
