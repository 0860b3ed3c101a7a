<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormatDialog
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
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
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public CDlOpen As System.Windows.Forms.OpenFileDialog
	Public CDlSave As System.Windows.Forms.SaveFileDialog
	Public CDlFont As System.Windows.Forms.FontDialog
	Public CDlColor As System.Windows.Forms.ColorDialog
	Public CDlPrint As System.Windows.Forms.PrintDialog
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	Public WithEvents TxtWait As System.Windows.Forms.TextBox
	Public WithEvents LblWaitEx As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents LblWait As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents TxtComm As System.Windows.Forms.TextBox
	Public WithEvents LblCommInfo As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents LblCommEx As System.Windows.Forms.Label
	Public WithEvents LblComm As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents TxtWaitUntil As System.Windows.Forms.TextBox
	Public WithEvents LblWaitUntilEx As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents LblWaitUntil As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Frame18 As System.Windows.Forms.GroupBox
    Friend WithEvents DGVWaitUntil As System.Windows.Forms.DataGridView
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormatDialog))
        Me.CDlOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CDlSave = New System.Windows.Forms.SaveFileDialog()
        Me.CDlFont = New System.Windows.Forms.FontDialog()
        Me.CDlColor = New System.Windows.Forms.ColorDialog()
        Me.CDlPrint = New System.Windows.Forms.PrintDialog()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.TxtWait = New System.Windows.Forms.TextBox()
        Me.LblWaitEx = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblWait = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.TxtComm = New System.Windows.Forms.TextBox()
        Me.LblCommInfo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblCommEx = New System.Windows.Forms.Label()
        Me.LblComm = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame18 = New System.Windows.Forms.GroupBox()
        Me.DGVWaitUntil = New System.Windows.Forms.DataGridView()
        Me.TxtWaitUntil = New System.Windows.Forms.TextBox()
        Me.LblWaitUntilEx = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblWaitUntil = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Frame8.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame18.SuspendLayout()
        CType(Me.DGVWaitUntil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(336, 380)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(73, 25)
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.Text = "OK"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.TxtWait)
        Me.Frame8.Controls.Add(Me.LblWaitEx)
        Me.Frame8.Controls.Add(Me.Label2)
        Me.Frame8.Controls.Add(Me.LblWait)
        Me.Frame8.Controls.Add(Me.Label11)
        Me.Frame8.Controls.Add(Me.Label10)
        Me.Frame8.ForeColor = System.Drawing.Color.Blue
        Me.Frame8.Location = New System.Drawing.Point(8, 8)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(401, 65)
        Me.Frame8.TabIndex = 12
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "ｳｪｲﾄ用書式指定"
        '
        'TxtWait
        '
        Me.TxtWait.AcceptsReturn = True
        Me.TxtWait.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWait.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtWait.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtWait.Location = New System.Drawing.Point(88, 16)
        Me.TxtWait.MaxLength = 1
        Me.TxtWait.Name = "TxtWait"
        Me.TxtWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtWait.Size = New System.Drawing.Size(17, 19)
        Me.TxtWait.TabIndex = 1
        Me.TxtWait.Text = "W"
        Me.TxtWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblWaitEx
        '
        Me.LblWaitEx.BackColor = System.Drawing.SystemColors.Control
        Me.LblWaitEx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWaitEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblWaitEx.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblWaitEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblWaitEx.Location = New System.Drawing.Point(200, 40)
        Me.LblWaitEx.Name = "LblWaitEx"
        Me.LblWaitEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblWaitEx.Size = New System.Drawing.Size(97, 17)
        Me.LblWaitEx.TabIndex = 18
        Me.LblWaitEx.Text = "LblWaitEx"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(150, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "例 ："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblWait
        '
        Me.LblWait.BackColor = System.Drawing.SystemColors.Control
        Me.LblWait.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWait.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblWait.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblWait.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblWait.Location = New System.Drawing.Point(48, 40)
        Me.LblWait.Name = "LblWait"
        Me.LblWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblWait.Size = New System.Drawing.Size(97, 17)
        Me.LblWait.TabIndex = 15
        Me.LblWait.Text = "LblWait"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(16, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "書式："
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(69, 17)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "ｳｪｲﾄ用記号："
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TxtComm)
        Me.Frame3.Controls.Add(Me.LblCommInfo)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.LblCommEx)
        Me.Frame3.Controls.Add(Me.LblComm)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.ForeColor = System.Drawing.Color.Blue
        Me.Frame3.Location = New System.Drawing.Point(8, 80)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(401, 129)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "通信用書式指定"
        '
        'TxtComm
        '
        Me.TxtComm.AcceptsReturn = True
        Me.TxtComm.BackColor = System.Drawing.SystemColors.Window
        Me.TxtComm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtComm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtComm.Location = New System.Drawing.Point(88, 16)
        Me.TxtComm.MaxLength = 1
        Me.TxtComm.Name = "TxtComm"
        Me.TxtComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtComm.Size = New System.Drawing.Size(17, 19)
        Me.TxtComm.TabIndex = 2
        Me.TxtComm.Text = "F"
        Me.TxtComm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblCommInfo
        '
        Me.LblCommInfo.BackColor = System.Drawing.SystemColors.Control
        Me.LblCommInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCommInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCommInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblCommInfo.Location = New System.Drawing.Point(62, 60)
        Me.LblCommInfo.Name = "LblCommInfo"
        Me.LblCommInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCommInfo.Size = New System.Drawing.Size(337, 41)
        Me.LblCommInfo.TabIndex = 21
        Me.LblCommInfo.Text = "LblCommInfo"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(4, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "例 ："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblCommEx
        '
        Me.LblCommEx.BackColor = System.Drawing.SystemColors.Control
        Me.LblCommEx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCommEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCommEx.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCommEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblCommEx.Location = New System.Drawing.Point(48, 104)
        Me.LblCommEx.Name = "LblCommEx"
        Me.LblCommEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCommEx.Size = New System.Drawing.Size(313, 17)
        Me.LblCommEx.TabIndex = 19
        Me.LblCommEx.Text = "LblCommEx"
        '
        'LblComm
        '
        Me.LblComm.BackColor = System.Drawing.SystemColors.Control
        Me.LblComm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblComm.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblComm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblComm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblComm.Location = New System.Drawing.Point(48, 40)
        Me.LblComm.Name = "LblComm"
        Me.LblComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblComm.Size = New System.Drawing.Size(313, 17)
        Me.LblComm.TabIndex = 16
        Me.LblComm.Text = "LblComm"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(16, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(37, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "書式："
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "通信用記号："
        '
        'Frame18
        '
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.DGVWaitUntil)
        Me.Frame18.Controls.Add(Me.TxtWaitUntil)
        Me.Frame18.Controls.Add(Me.LblWaitUntilEx)
        Me.Frame18.Controls.Add(Me.Label5)
        Me.Frame18.Controls.Add(Me.LblWaitUntil)
        Me.Frame18.Controls.Add(Me.Label16)
        Me.Frame18.Controls.Add(Me.Label17)
        Me.Frame18.ForeColor = System.Drawing.Color.Blue
        Me.Frame18.Location = New System.Drawing.Point(8, 216)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame18.Size = New System.Drawing.Size(401, 161)
        Me.Frame18.TabIndex = 6
        Me.Frame18.TabStop = False
        Me.Frame18.Text = "受信待ち用書式設定"
        '
        'DGVWaitUntil
        '
        Me.DGVWaitUntil.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVWaitUntil.Location = New System.Drawing.Point(8, 64)
        Me.DGVWaitUntil.Name = "DGVWaitUntil"
        Me.DGVWaitUntil.RowTemplate.Height = 21
        Me.DGVWaitUntil.Size = New System.Drawing.Size(383, 90)
        Me.DGVWaitUntil.TabIndex = 25
        '
        'TxtWaitUntil
        '
        Me.TxtWaitUntil.AcceptsReturn = True
        Me.TxtWaitUntil.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWaitUntil.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtWaitUntil.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtWaitUntil.Location = New System.Drawing.Point(112, 16)
        Me.TxtWaitUntil.MaxLength = 1
        Me.TxtWaitUntil.Name = "TxtWaitUntil"
        Me.TxtWaitUntil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtWaitUntil.Size = New System.Drawing.Size(17, 19)
        Me.TxtWaitUntil.TabIndex = 3
        Me.TxtWaitUntil.Text = "V"
        Me.TxtWaitUntil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblWaitUntilEx
        '
        Me.LblWaitUntilEx.BackColor = System.Drawing.SystemColors.Control
        Me.LblWaitUntilEx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWaitUntilEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblWaitUntilEx.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblWaitUntilEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblWaitUntilEx.Location = New System.Drawing.Point(200, 40)
        Me.LblWaitUntilEx.Name = "LblWaitUntilEx"
        Me.LblWaitUntilEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblWaitUntilEx.Size = New System.Drawing.Size(97, 17)
        Me.LblWaitUntilEx.TabIndex = 23
        Me.LblWaitUntilEx.Text = "LblWaitUntilEx"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(148, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "例 ："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblWaitUntil
        '
        Me.LblWaitUntil.BackColor = System.Drawing.SystemColors.Control
        Me.LblWaitUntil.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWaitUntil.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblWaitUntil.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblWaitUntil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblWaitUntil.Location = New System.Drawing.Point(48, 40)
        Me.LblWaitUntil.Name = "LblWaitUntil"
        Me.LblWaitUntil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblWaitUntil.Size = New System.Drawing.Size(97, 17)
        Me.LblWaitUntil.TabIndex = 22
        Me.LblWaitUntil.Text = "LblWaitUntil"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(16, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(89, 17)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "受信待ち用記号："
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(16, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(37, 17)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "書式："
        '
        'FormatDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(417, 408)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame18)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormatDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "書式設定"
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame18.ResumeLayout(False)
        Me.Frame18.PerformLayout()
        CType(Me.DGVWaitUntil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
