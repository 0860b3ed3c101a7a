<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DeviceAddDialog
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _DeviceOption_2 As System.Windows.Forms.RadioButton
    Public WithEvents _DeviceOption_1 As System.Windows.Forms.RadioButton
    Public WithEvents _DeviceOption_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    '開発環境を使用して変更することができます。  
    'コード エディタは使用しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceAddDialog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me._DeviceOption_4 = New System.Windows.Forms.RadioButton()
        Me._DeviceOption_3 = New System.Windows.Forms.RadioButton()
        Me._DeviceOption_2 = New System.Windows.Forms.RadioButton()
        Me._DeviceOption_1 = New System.Windows.Forms.RadioButton()
        Me._DeviceOption_0 = New System.Windows.Forms.RadioButton()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Controls.Add(Me._DeviceOption_4)
        Me.Frame1.Controls.Add(Me._DeviceOption_3)
        Me.Frame1.Controls.Add(Me._DeviceOption_2)
        Me.Frame1.Controls.Add(Me._DeviceOption_1)
        Me.Frame1.Controls.Add(Me._DeviceOption_0)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(303, 70)
        Me.Frame1.TabIndex = 2
        Me.Frame1.Text = "Frame1"
        '
        '_DeviceOption_4
        '
        Me._DeviceOption_4.Appearance = System.Windows.Forms.Appearance.Button
        Me._DeviceOption_4.BackColor = System.Drawing.Color.White
        Me._DeviceOption_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._DeviceOption_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DeviceOption_4.Image = CType(resources.GetObject("_DeviceOption_4.Image"), System.Drawing.Image)
        Me._DeviceOption_4.Location = New System.Drawing.Point(239, 8)
        Me._DeviceOption_4.Name = "_DeviceOption_4"
        Me._DeviceOption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DeviceOption_4.Size = New System.Drawing.Size(54, 54)
        Me._DeviceOption_4.TabIndex = 9
        Me._DeviceOption_4.TabStop = True
        Me._DeviceOption_4.Text = "外部  機器"
        Me._DeviceOption_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._DeviceOption_4.UseVisualStyleBackColor = False
        '
        '_DeviceOption_3
        '
        Me._DeviceOption_3.Appearance = System.Windows.Forms.Appearance.Button
        Me._DeviceOption_3.BackColor = System.Drawing.Color.White
        Me._DeviceOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._DeviceOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DeviceOption_3.Image = CType(resources.GetObject("_DeviceOption_3.Image"), System.Drawing.Image)
        Me._DeviceOption_3.Location = New System.Drawing.Point(182, 8)
        Me._DeviceOption_3.Name = "_DeviceOption_3"
        Me._DeviceOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DeviceOption_3.Size = New System.Drawing.Size(54, 54)
        Me._DeviceOption_3.TabIndex = 8
        Me._DeviceOption_3.TabStop = True
        Me._DeviceOption_3.Text = "輝度計"
        Me._DeviceOption_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._DeviceOption_3.UseVisualStyleBackColor = False
        '
        '_DeviceOption_2
        '
        Me._DeviceOption_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._DeviceOption_2.BackColor = System.Drawing.Color.White
        Me._DeviceOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._DeviceOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DeviceOption_2.Image = CType(resources.GetObject("_DeviceOption_2.Image"), System.Drawing.Image)
        Me._DeviceOption_2.Location = New System.Drawing.Point(125, 9)
        Me._DeviceOption_2.Name = "_DeviceOption_2"
        Me._DeviceOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DeviceOption_2.Size = New System.Drawing.Size(54, 54)
        Me._DeviceOption_2.TabIndex = 5
        Me._DeviceOption_2.TabStop = True
        Me._DeviceOption_2.Text = "制御器"
        Me._DeviceOption_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._DeviceOption_2.UseVisualStyleBackColor = False
        '
        '_DeviceOption_1
        '
        Me._DeviceOption_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._DeviceOption_1.BackColor = System.Drawing.Color.White
        Me._DeviceOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._DeviceOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DeviceOption_1.Image = CType(resources.GetObject("_DeviceOption_1.Image"), System.Drawing.Image)
        Me._DeviceOption_1.Location = New System.Drawing.Point(68, 9)
        Me._DeviceOption_1.Name = "_DeviceOption_1"
        Me._DeviceOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DeviceOption_1.Size = New System.Drawing.Size(54, 54)
        Me._DeviceOption_1.TabIndex = 4
        Me._DeviceOption_1.TabStop = True
        Me._DeviceOption_1.Text = "計測器"
        Me._DeviceOption_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._DeviceOption_1.UseVisualStyleBackColor = False
        '
        '_DeviceOption_0
        '
        Me._DeviceOption_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._DeviceOption_0.BackColor = System.Drawing.Color.White
        Me._DeviceOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._DeviceOption_0.ForeColor = System.Drawing.Color.Black
        Me._DeviceOption_0.Image = CType(resources.GetObject("_DeviceOption_0.Image"), System.Drawing.Image)
        Me._DeviceOption_0.Location = New System.Drawing.Point(11, 9)
        Me._DeviceOption_0.Name = "_DeviceOption_0"
        Me._DeviceOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DeviceOption_0.Size = New System.Drawing.Size(54, 54)
        Me._DeviceOption_0.TabIndex = 3
        Me._DeviceOption_0.TabStop = True
        Me._DeviceOption_0.Text = "ｺﾝﾄﾛｰﾗ"
        Me._DeviceOption_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._DeviceOption_0.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(160, 78)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton_Renamed.TabIndex = 0
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(67, 78)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'DeviceAddDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(308, 107)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceAddDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "機器の追加"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents _DeviceOption_4 As System.Windows.Forms.RadioButton
    Public WithEvents _DeviceOption_3 As System.Windows.Forms.RadioButton
#End Region
End Class
