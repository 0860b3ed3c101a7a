<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class GPIB_Settings
#Region "Windows フォーム デザイナによって生成されたコード "
    'フォームが Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents AdText As System.Windows.Forms.TextBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents AdList0 As System.Windows.Forms.ComboBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents AdList2 As System.Windows.Forms.ComboBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents OpEOIN As System.Windows.Forms.RadioButton
    Public WithEvents OpEOIY As System.Windows.Forms.RadioButton
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents DlmList As System.Windows.Forms.ComboBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents TimList As System.Windows.Forms.ComboBox
    Public WithEvents GPNGButton As System.Windows.Forms.Button
    Public WithEvents GPOKButton As System.Windows.Forms.Button
    Public WithEvents EOSText As System.Windows.Forms.TextBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GPIB_Settings))
        Me.Label1 = New System.Windows.Forms.Label
        Me.AdText = New System.Windows.Forms.TextBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.AdList0 = New System.Windows.Forms.ComboBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.AdList2 = New System.Windows.Forms.ComboBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.OpEOIN = New System.Windows.Forms.RadioButton
        Me.OpEOIY = New System.Windows.Forms.RadioButton
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.EOSText = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.DlmList = New System.Windows.Forms.ComboBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.TimList = New System.Windows.Forms.ComboBox
        Me.GPNGButton = New System.Windows.Forms.Button
        Me.GPOKButton = New System.Windows.Forms.Button
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Address:"
        '
        'AdText
        '
        Me.AdText.AcceptsReturn = True
        Me.AdText.BackColor = System.Drawing.SystemColors.Window
        Me.AdText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AdText.Enabled = False
        Me.AdText.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AdText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AdText.Location = New System.Drawing.Point(88, 12)
        Me.AdText.MaxLength = 0
        Me.AdText.Name = "AdText"
        Me.AdText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AdText.Size = New System.Drawing.Size(25, 20)
        Me.AdText.TabIndex = 17
        Me.AdText.Text = "1"
        Me.AdText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.AdList0)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 40)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(134, 45)
        Me.Frame4.TabIndex = 18
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Index of access board"
        '
        'AdList0
        '
        Me.AdList0.BackColor = System.Drawing.SystemColors.Window
        Me.AdList0.Cursor = System.Windows.Forms.Cursors.Default
        Me.AdList0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdList0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AdList0.Items.AddRange(New Object() {" 0", " 1", " 2", " 3", " 4", " 5", " 6", " 7", " 8", " 9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.AdList0.Location = New System.Drawing.Point(40, 18)
        Me.AdList0.Name = "AdList0"
        Me.AdList0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AdList0.Size = New System.Drawing.Size(45, 20)
        Me.AdList0.TabIndex = 15
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.AdList2)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(146, 40)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(134, 45)
        Me.Frame5.TabIndex = 19
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Secondary Address"
        '
        'AdList2
        '
        Me.AdList2.BackColor = System.Drawing.SystemColors.Window
        Me.AdList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.AdList2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AdList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AdList2.Items.AddRange(New Object() {" 0", " 1", " 2", " 3", " 4", " 5", " 6", " 7", " 8", " 9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.AdList2.Location = New System.Drawing.Point(36, 18)
        Me.AdList2.Name = "AdList2"
        Me.AdList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AdList2.Size = New System.Drawing.Size(45, 20)
        Me.AdList2.TabIndex = 14
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OpEOIN)
        Me.Frame1.Controls.Add(Me.OpEOIY)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(134, 45)
        Me.Frame1.TabIndex = 20
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "EOI"
        '
        'OpEOIN
        '
        Me.OpEOIN.BackColor = System.Drawing.SystemColors.Control
        Me.OpEOIN.Checked = True
        Me.OpEOIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.OpEOIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpEOIN.Location = New System.Drawing.Point(64, 18)
        Me.OpEOIN.Name = "OpEOIN"
        Me.OpEOIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OpEOIN.Size = New System.Drawing.Size(59, 16)
        Me.OpEOIN.TabIndex = 5
        Me.OpEOIN.TabStop = True
        Me.OpEOIN.Text = "Disable"
        Me.OpEOIN.UseVisualStyleBackColor = False
        '
        'OpEOIY
        '
        Me.OpEOIY.BackColor = System.Drawing.SystemColors.Control
        Me.OpEOIY.Cursor = System.Windows.Forms.Cursors.Default
        Me.OpEOIY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpEOIY.Location = New System.Drawing.Point(8, 18)
        Me.OpEOIY.Name = "OpEOIY"
        Me.OpEOIY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OpEOIY.Size = New System.Drawing.Size(57, 16)
        Me.OpEOIY.TabIndex = 4
        Me.OpEOIY.TabStop = True
        Me.OpEOIY.Text = "Enable"
        Me.OpEOIY.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.EOSText)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(148, 88)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(134, 45)
        Me.Frame6.TabIndex = 21
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "EOS"
        '
        'EOSText
        '
        Me.EOSText.AcceptsReturn = True
        Me.EOSText.BackColor = System.Drawing.SystemColors.Window
        Me.EOSText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EOSText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EOSText.Location = New System.Drawing.Point(32, 18)
        Me.EOSText.MaxLength = 5
        Me.EOSText.Name = "EOSText"
        Me.EOSText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EOSText.Size = New System.Drawing.Size(49, 17)
        Me.EOSText.TabIndex = 13
        Me.EOSText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.DlmList)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 138)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(134, 45)
        Me.Frame3.TabIndex = 22
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Delimiter"
        '
        'DlmList
        '
        Me.DlmList.BackColor = System.Drawing.SystemColors.Window
        Me.DlmList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DlmList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DlmList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DlmList.Items.AddRange(New Object() {"CR+LF", "CR", "LF", "None"})
        Me.DlmList.Location = New System.Drawing.Point(36, 18)
        Me.DlmList.Name = "DlmList"
        Me.DlmList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DlmList.Size = New System.Drawing.Size(64, 20)
        Me.DlmList.TabIndex = 8
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TimList)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(148, 138)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(134, 45)
        Me.Frame2.TabIndex = 23
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "TimeOut(S)"
        '
        'TimList
        '
        Me.TimList.BackColor = System.Drawing.SystemColors.Window
        Me.TimList.Cursor = System.Windows.Forms.Cursors.Default
        Me.TimList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TimList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TimList.Items.AddRange(New Object() {"   0", "   0.00001", "   0.00003", "   0.0001", "   0.0003", "   0.001", "   0.003", "   0.01", "   0.03", "   0.1", "   0.3", "   1", "   3", "  10", "  30", " 100", " 300", _
                    "1000"})
        Me.TimList.Location = New System.Drawing.Point(24, 18)
        Me.TimList.Name = "TimList"
        Me.TimList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimList.Size = New System.Drawing.Size(72, 20)
        Me.TimList.TabIndex = 9
        '
        'GPNGButton
        '
        Me.GPNGButton.BackColor = System.Drawing.SystemColors.Control
        Me.GPNGButton.CausesValidation = False
        Me.GPNGButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.GPNGButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.GPNGButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GPNGButton.Location = New System.Drawing.Point(220, 192)
        Me.GPNGButton.Name = "GPNGButton"
        Me.GPNGButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GPNGButton.Size = New System.Drawing.Size(58, 30)
        Me.GPNGButton.TabIndex = 24
        Me.GPNGButton.Text = "Cancel"
        Me.GPNGButton.UseVisualStyleBackColor = False
        '
        'GPOKButton
        '
        Me.GPOKButton.BackColor = System.Drawing.SystemColors.Control
        Me.GPOKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.GPOKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GPOKButton.Location = New System.Drawing.Point(152, 192)
        Me.GPOKButton.Name = "GPOKButton"
        Me.GPOKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GPOKButton.Size = New System.Drawing.Size(61, 30)
        Me.GPOKButton.TabIndex = 25
        Me.GPOKButton.Text = "OK"
        Me.GPOKButton.UseVisualStyleBackColor = False
        '
        'GPIB_Settings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 230)
        Me.Controls.Add(Me.GPNGButton)
        Me.Controls.Add(Me.GPOKButton)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.AdText)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GPIB_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GPIB_Settings"
        Me.Frame4.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
