<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LAN_TerminalForm
#Region "Windows フォーム デザイナで生成されたコード "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents TextID As System.Windows.Forms.TextBox
    Public WithEvents TextIF As System.Windows.Forms.TextBox
    Public WithEvents LabelID As System.Windows.Forms.Label
    Public WithEvents LabelIF As System.Windows.Forms.Label
    Public WithEvents ReceiveText As System.Windows.Forms.TextBox
    Public WithEvents SendText As System.Windows.Forms.TextBox
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LAN_TerminalForm))
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.TextID = New System.Windows.Forms.TextBox
        Me.TextIF = New System.Windows.Forms.TextBox
        Me.LabelID = New System.Windows.Forms.Label
        Me.LabelIF = New System.Windows.Forms.Label
        Me.ReceiveText = New System.Windows.Forms.TextBox
        Me.SendText = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Frame2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(318, 380)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(82, 32)
        Me.ButtonExit.TabIndex = 2
        Me.ButtonExit.Text = "Exit"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TextID)
        Me.Frame2.Controls.Add(Me.TextIF)
        Me.Frame2.Controls.Add(Me.LabelID)
        Me.Frame2.Controls.Add(Me.LabelIF)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(393, 34)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        '
        'TextID
        '
        Me.TextID.AcceptsReturn = True
        Me.TextID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextID.Enabled = False
        Me.TextID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextID.Location = New System.Drawing.Point(252, 11)
        Me.TextID.MaxLength = 0
        Me.TextID.Name = "TextID"
        Me.TextID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextID.Size = New System.Drawing.Size(135, 20)
        Me.TextID.TabIndex = 7
        Me.TextID.Text = "COM1"
        Me.TextID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextIF
        '
        Me.TextIF.AcceptsReturn = True
        Me.TextIF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextIF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextIF.Enabled = False
        Me.TextIF.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextIF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIF.Location = New System.Drawing.Point(92, 11)
        Me.TextIF.MaxLength = 0
        Me.TextIF.Name = "TextIF"
        Me.TextIF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextIF.Size = New System.Drawing.Size(77, 23)
        Me.TextIF.TabIndex = 4
        Me.TextIF.Text = "RS232C"
        Me.TextIF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelID
        '
        Me.LabelID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelID.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelID.ForeColor = System.Drawing.Color.White
        Me.LabelID.Location = New System.Drawing.Point(180, 11)
        Me.LabelID.Name = "LabelID"
        Me.LabelID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelID.Size = New System.Drawing.Size(73, 19)
        Me.LabelID.TabIndex = 6
        Me.LabelID.Text = "Address:"
        Me.LabelID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelIF
        '
        Me.LabelIF.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelIF.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelIF.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIF.ForeColor = System.Drawing.Color.White
        Me.LabelIF.Location = New System.Drawing.Point(6, 11)
        Me.LabelIF.Name = "LabelIF"
        Me.LabelIF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelIF.Size = New System.Drawing.Size(90, 19)
        Me.LabelIF.TabIndex = 5
        Me.LabelIF.Text = "Interface:"
        Me.LabelIF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ReceiveText
        '
        Me.ReceiveText.AcceptsReturn = True
        Me.ReceiveText.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ReceiveText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ReceiveText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ReceiveText.Location = New System.Drawing.Point(8, 70)
        Me.ReceiveText.MaxLength = 0
        Me.ReceiveText.Multiline = True
        Me.ReceiveText.Name = "ReceiveText"
        Me.ReceiveText.ReadOnly = True
        Me.ReceiveText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReceiveText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ReceiveText.Size = New System.Drawing.Size(393, 300)
        Me.ReceiveText.TabIndex = 5
        Me.ReceiveText.TabStop = False
        Me.ReceiveText.WordWrap = False
        '
        'SendText
        '
        Me.SendText.AcceptsReturn = True
        Me.SendText.BackColor = System.Drawing.SystemColors.Window
        Me.SendText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SendText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SendText.Location = New System.Drawing.Point(8, 46)
        Me.SendText.MaxLength = 0
        Me.SendText.Name = "SendText"
        Me.SendText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SendText.Size = New System.Drawing.Size(393, 19)
        Me.SendText.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(142, 386)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(118, 22)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'LAN_TerminalForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(410, 420)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.SendText)
        Me.Controls.Add(Me.ReceiveText)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.ButtonExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LAN_TerminalForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LAN_Terminal"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
