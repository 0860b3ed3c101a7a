<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class StepRunForm
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdEnd As System.Windows.Forms.Button
    Public WithEvents CmdSkip As System.Windows.Forms.Button
    Public WithEvents CmdDo As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LblCell As System.Windows.Forms.Label
    Public WithEvents LblSheet As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StepRunForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.CmdEnd = New System.Windows.Forms.Button
        Me.CmdSkip = New System.Windows.Forms.Button
        Me.CmdDo = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblCell = New System.Windows.Forms.Label
        Me.LblSheet = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CmdEnd
        '
        Me.CmdEnd.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEnd.Location = New System.Drawing.Point(168, 104)
        Me.CmdEnd.Name = "CmdEnd"
        Me.CmdEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEnd.Size = New System.Drawing.Size(73, 25)
        Me.CmdEnd.TabIndex = 7
        Me.CmdEnd.Text = "終了(&E)"
        Me.CmdEnd.UseVisualStyleBackColor = False
        '
        'CmdSkip
        '
        Me.CmdSkip.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSkip.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSkip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSkip.Location = New System.Drawing.Point(88, 104)
        Me.CmdSkip.Name = "CmdSkip"
        Me.CmdSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSkip.Size = New System.Drawing.Size(73, 25)
        Me.CmdSkip.TabIndex = 6
        Me.CmdSkip.Text = "スキップ(&S)"
        Me.CmdSkip.UseVisualStyleBackColor = False
        '
        'CmdDo
        '
        Me.CmdDo.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDo.Location = New System.Drawing.Point(8, 104)
        Me.CmdDo.Name = "CmdDo"
        Me.CmdDo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDo.Size = New System.Drawing.Size(73, 25)
        Me.CmdDo.TabIndex = 5
        Me.CmdDo.Text = "実行(&R)"
        Me.CmdDo.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(24, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(201, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "現在のセルを実行しますか？"
        '
        'LblCell
        '
        Me.LblCell.BackColor = System.Drawing.SystemColors.Control
        Me.LblCell.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblCell.Location = New System.Drawing.Point(48, 32)
        Me.LblCell.Name = "LblCell"
        Me.LblCell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCell.Size = New System.Drawing.Size(97, 17)
        Me.LblCell.TabIndex = 3
        '
        'LblSheet
        '
        Me.LblSheet.BackColor = System.Drawing.SystemColors.Control
        Me.LblSheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSheet.Location = New System.Drawing.Point(48, 8)
        Me.LblSheet.Name = "LblSheet"
        Me.LblSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSheet.Size = New System.Drawing.Size(185, 17)
        Me.LblSheet.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "セル　："
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "シート："
        '
        'StepRunForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(260, 142)
        Me.Controls.Add(Me.CmdEnd)
        Me.Controls.Add(Me.CmdSkip)
        Me.Controls.Add(Me.CmdDo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblCell)
        Me.Controls.Add(Me.LblSheet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StepRunForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.[No]
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ステップ実行"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
