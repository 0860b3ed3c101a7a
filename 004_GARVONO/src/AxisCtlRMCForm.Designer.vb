<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AxisCtlRMCForm
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents _FrameAxis_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame6_0 As System.Windows.Forms.GroupBox
    Public WithEvents _mRRButton_0 As System.Windows.Forms.Button
    Public WithEvents _mFFButton_0 As System.Windows.Forms.Button
    Public WithEvents _ComboSpeed_0 As System.Windows.Forms.ComboBox
    Public WithEvents _ReturnOriginButton_0 As System.Windows.Forms.Button
    Public WithEvents _Frame8_0 As System.Windows.Forms.GroupBox
    Public WithEvents _JOGnOption_0 As System.Windows.Forms.RadioButton
    Public WithEvents _JOGButton_0 As System.Windows.Forms.Button
    Public WithEvents _JOGpOption_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame7_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame5_0 As System.Windows.Forms.GroupBox
    Public WithEvents _TextSpeed_0 As System.Windows.Forms.TextBox
    Public WithEvents _Frame4_0 As System.Windows.Forms.GroupBox
    Public WithEvents _TextPulse_0 As System.Windows.Forms.TextBox
    Public WithEvents _pFFButton_0 As System.Windows.Forms.Button
    Public WithEvents _pRRButton_0 As System.Windows.Forms.Button
    Public WithEvents _FrameOpenClose_0 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionOpen_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionClose_0 As System.Windows.Forms.RadioButton
    Public WithEvents _StopButton_0 As System.Windows.Forms.Button
    Public WithEvents _ZeroButton_0 As System.Windows.Forms.Button
    Public WithEvents _ResetButton_0 As System.Windows.Forms.Button
    Public WithEvents _Frame3_0 As System.Windows.Forms.GroupBox
    Public WithEvents _TextCurrentPos_0 As System.Windows.Forms.TextBox
    Public WithEvents _LabelUnit_0 As System.Windows.Forms.Label
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents _TextAxisName_0 As System.Windows.Forms.TextBox
    Public WithEvents _FrameStep_0 As System.Windows.Forms.GroupBox
    Public WithEvents _CommandStep_0 As System.Windows.Forms.Button
    Public WithEvents _TextStep_0 As System.Windows.Forms.TextBox
    Public WithEvents _FrameVolt_0 As System.Windows.Forms.GroupBox
    Public WithEvents _CommandVolt_0 As System.Windows.Forms.Button
    Public WithEvents _TextCurrentVolt_0 As System.Windows.Forms.TextBox
    Public WithEvents _FrameAxis_1 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame2_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextAxisName_1 As System.Windows.Forms.TextBox
    Public WithEvents _Frame3_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextCurrentPos_1 As System.Windows.Forms.TextBox
    Public WithEvents _LabelUnit_1 As System.Windows.Forms.Label
    Public WithEvents _ResetButton_1 As System.Windows.Forms.Button
    Public WithEvents _ZeroButton_1 As System.Windows.Forms.Button
    Public WithEvents _StopButton_1 As System.Windows.Forms.Button
    Public WithEvents _Frame7_1 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame4_1 As System.Windows.Forms.GroupBox
    Public WithEvents _pRRButton_1 As System.Windows.Forms.Button
    Public WithEvents _pFFButton_1 As System.Windows.Forms.Button
    Public WithEvents _TextPulse_1 As System.Windows.Forms.TextBox
    Public WithEvents _Frame5_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextSpeed_1 As System.Windows.Forms.TextBox
    Public WithEvents _FrameOpenClose_1 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionOpen_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionClose_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame8_1 As System.Windows.Forms.GroupBox
    Public WithEvents _JOGpOption_1 As System.Windows.Forms.RadioButton
    Public WithEvents _JOGButton_1 As System.Windows.Forms.Button
    Public WithEvents _JOGnOption_1 As System.Windows.Forms.RadioButton
    Public WithEvents _ReturnOriginButton_1 As System.Windows.Forms.Button
    Public WithEvents _Frame6_1 As System.Windows.Forms.GroupBox
    Public WithEvents _ComboSpeed_1 As System.Windows.Forms.ComboBox
    Public WithEvents _mFFButton_1 As System.Windows.Forms.Button
    Public WithEvents _mRRButton_1 As System.Windows.Forms.Button
    Public WithEvents _FrameStep_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextStep_1 As System.Windows.Forms.TextBox
    Public WithEvents _CommandStep_1 As System.Windows.Forms.Button
    Public WithEvents _FrameVolt_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextCurrentVolt_1 As System.Windows.Forms.TextBox
    Public WithEvents _CommandVolt_1 As System.Windows.Forms.Button
    Public WithEvents EndButton As System.Windows.Forms.Button
    Public WithEvents LabelErr As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlRMCForm))
        Me._FrameAxis_0 = New System.Windows.Forms.GroupBox
        Me._Frame6_0 = New System.Windows.Forms.GroupBox
        Me._mRRButton_0 = New System.Windows.Forms.Button
        Me._mFFButton_0 = New System.Windows.Forms.Button
        Me._ComboSpeed_0 = New System.Windows.Forms.ComboBox
        Me._ReturnOriginButton_0 = New System.Windows.Forms.Button
        Me._Frame8_0 = New System.Windows.Forms.GroupBox
        Me._JOGnOption_0 = New System.Windows.Forms.RadioButton
        Me._JOGButton_0 = New System.Windows.Forms.Button
        Me._JOGpOption_0 = New System.Windows.Forms.RadioButton
        Me._Frame7_0 = New System.Windows.Forms.GroupBox
        Me._Frame5_0 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_0 = New System.Windows.Forms.TextBox
        Me._Frame4_0 = New System.Windows.Forms.GroupBox
        Me._TextPulse_0 = New System.Windows.Forms.TextBox
        Me._pFFButton_0 = New System.Windows.Forms.Button
        Me._pRRButton_0 = New System.Windows.Forms.Button
        Me._FrameOpenClose_0 = New System.Windows.Forms.GroupBox
        Me._OptionOpen_0 = New System.Windows.Forms.RadioButton
        Me._OptionClose_0 = New System.Windows.Forms.RadioButton
        Me._StopButton_0 = New System.Windows.Forms.Button
        Me._ZeroButton_0 = New System.Windows.Forms.Button
        Me._ResetButton_0 = New System.Windows.Forms.Button
        Me._Frame3_0 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_0 = New System.Windows.Forms.TextBox
        Me._LabelUnit_0 = New System.Windows.Forms.Label
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_0 = New System.Windows.Forms.TextBox
        Me._FrameStep_0 = New System.Windows.Forms.GroupBox
        Me._CommandStep_0 = New System.Windows.Forms.Button
        Me._TextStep_0 = New System.Windows.Forms.TextBox
        Me._FrameVolt_0 = New System.Windows.Forms.GroupBox
        Me._CommandVolt_0 = New System.Windows.Forms.Button
        Me._TextCurrentVolt_0 = New System.Windows.Forms.TextBox
        Me._FrameAxis_1 = New System.Windows.Forms.GroupBox
        Me._Frame2_1 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_1 = New System.Windows.Forms.TextBox
        Me._Frame3_1 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_1 = New System.Windows.Forms.TextBox
        Me._LabelUnit_1 = New System.Windows.Forms.Label
        Me._ResetButton_1 = New System.Windows.Forms.Button
        Me._ZeroButton_1 = New System.Windows.Forms.Button
        Me._StopButton_1 = New System.Windows.Forms.Button
        Me._Frame7_1 = New System.Windows.Forms.GroupBox
        Me._Frame4_1 = New System.Windows.Forms.GroupBox
        Me._pRRButton_1 = New System.Windows.Forms.Button
        Me._pFFButton_1 = New System.Windows.Forms.Button
        Me._TextPulse_1 = New System.Windows.Forms.TextBox
        Me._Frame5_1 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_1 = New System.Windows.Forms.TextBox
        Me._FrameOpenClose_1 = New System.Windows.Forms.GroupBox
        Me._OptionOpen_1 = New System.Windows.Forms.RadioButton
        Me._OptionClose_1 = New System.Windows.Forms.RadioButton
        Me._Frame8_1 = New System.Windows.Forms.GroupBox
        Me._JOGpOption_1 = New System.Windows.Forms.RadioButton
        Me._JOGButton_1 = New System.Windows.Forms.Button
        Me._JOGnOption_1 = New System.Windows.Forms.RadioButton
        Me._ReturnOriginButton_1 = New System.Windows.Forms.Button
        Me._Frame6_1 = New System.Windows.Forms.GroupBox
        Me._ComboSpeed_1 = New System.Windows.Forms.ComboBox
        Me._mFFButton_1 = New System.Windows.Forms.Button
        Me._mRRButton_1 = New System.Windows.Forms.Button
        Me._FrameStep_1 = New System.Windows.Forms.GroupBox
        Me._TextStep_1 = New System.Windows.Forms.TextBox
        Me._CommandStep_1 = New System.Windows.Forms.Button
        Me._FrameVolt_1 = New System.Windows.Forms.GroupBox
        Me._TextCurrentVolt_1 = New System.Windows.Forms.TextBox
        Me._CommandVolt_1 = New System.Windows.Forms.Button
        Me.EndButton = New System.Windows.Forms.Button
        Me.LabelErr = New System.Windows.Forms.Label
        Me._FrameAxis_0.SuspendLayout()
        Me._Frame6_0.SuspendLayout()
        Me._Frame8_0.SuspendLayout()
        Me._Frame7_0.SuspendLayout()
        Me._Frame5_0.SuspendLayout()
        Me._Frame4_0.SuspendLayout()
        Me._FrameOpenClose_0.SuspendLayout()
        Me._Frame3_0.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me._FrameStep_0.SuspendLayout()
        Me._FrameVolt_0.SuspendLayout()
        Me._FrameAxis_1.SuspendLayout()
        Me._Frame2_1.SuspendLayout()
        Me._Frame3_1.SuspendLayout()
        Me._Frame7_1.SuspendLayout()
        Me._Frame4_1.SuspendLayout()
        Me._Frame5_1.SuspendLayout()
        Me._FrameOpenClose_1.SuspendLayout()
        Me._Frame8_1.SuspendLayout()
        Me._Frame6_1.SuspendLayout()
        Me._FrameStep_1.SuspendLayout()
        Me._FrameVolt_1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_FrameAxis_0
        '
        Me._FrameAxis_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_0.Controls.Add(Me._Frame6_0)
        Me._FrameAxis_0.Controls.Add(Me._ReturnOriginButton_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame8_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame7_0)
        Me._FrameAxis_0.Controls.Add(Me._StopButton_0)
        Me._FrameAxis_0.Controls.Add(Me._ZeroButton_0)
        Me._FrameAxis_0.Controls.Add(Me._ResetButton_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame3_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame2_0)
        Me._FrameAxis_0.Controls.Add(Me._FrameStep_0)
        Me._FrameAxis_0.Controls.Add(Me._FrameVolt_0)
        Me._FrameAxis_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_0.Location = New System.Drawing.Point(3, 2)
        Me._FrameAxis_0.Name = "_FrameAxis_0"
        Me._FrameAxis_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_0.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_0.TabIndex = 27
        Me._FrameAxis_0.TabStop = False
        '
        '_Frame6_0
        '
        Me._Frame6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_0.Controls.Add(Me._mRRButton_0)
        Me._Frame6_0.Controls.Add(Me._mFFButton_0)
        Me._Frame6_0.Controls.Add(Me._ComboSpeed_0)
        Me._Frame6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_0.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_0.Name = "_Frame6_0"
        Me._Frame6_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_0.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_0.TabIndex = 9
        Me._Frame6_0.TabStop = False
        Me._Frame6_0.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_mRRButton_0
        '
        Me._mRRButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_0.Image = CType(resources.GetObject("_mRRButton_0.Image"), System.Drawing.Image)
        Me._mRRButton_0.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_0.Name = "_mRRButton_0"
        Me._mRRButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_0.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_0.TabIndex = 19
        Me._mRRButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_0.UseVisualStyleBackColor = False
        '
        '_mFFButton_0
        '
        Me._mFFButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_0.Image = CType(resources.GetObject("_mFFButton_0.Image"), System.Drawing.Image)
        Me._mFFButton_0.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_0.Name = "_mFFButton_0"
        Me._mFFButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_0.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_0.TabIndex = 18
        Me._mFFButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_0.UseVisualStyleBackColor = False
        '
        '_ComboSpeed_0
        '
        Me._ComboSpeed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_0.ForeColor = System.Drawing.Color.Blue
        Me._ComboSpeed_0.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_0.Name = "_ComboSpeed_0"
        Me._ComboSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_0.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_0.TabIndex = 10
        '
        '_ReturnOriginButton_0
        '
        Me._ReturnOriginButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_0.Image = CType(resources.GetObject("_ReturnOriginButton_0.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_0.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_0.Name = "_ReturnOriginButton_0"
        Me._ReturnOriginButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_0.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_0.TabIndex = 25
        Me._ReturnOriginButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_0.UseVisualStyleBackColor = False
        '
        '_Frame8_0
        '
        Me._Frame8_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_0.Controls.Add(Me._JOGnOption_0)
        Me._Frame8_0.Controls.Add(Me._JOGButton_0)
        Me._Frame8_0.Controls.Add(Me._JOGpOption_0)
        Me._Frame8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_0.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_0.Name = "_Frame8_0"
        Me._Frame8_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_0.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_0.TabIndex = 20
        Me._Frame8_0.TabStop = False
        Me._Frame8_0.Text = "JOG"
        '
        '_JOGnOption_0
        '
        Me._JOGnOption_0.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_0.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_0.Name = "_JOGnOption_0"
        Me._JOGnOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_0.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_0.TabIndex = 24
        Me._JOGnOption_0.TabStop = True
        Me._JOGnOption_0.Text = "-"
        Me._JOGnOption_0.UseVisualStyleBackColor = False
        '
        '_JOGButton_0
        '
        Me._JOGButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_0.Image = CType(resources.GetObject("_JOGButton_0.Image"), System.Drawing.Image)
        Me._JOGButton_0.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_0.Name = "_JOGButton_0"
        Me._JOGButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_0.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_0.TabIndex = 23
        Me._JOGButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_0.UseVisualStyleBackColor = False
        '
        '_JOGpOption_0
        '
        Me._JOGpOption_0.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_0.Checked = True
        Me._JOGpOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_0.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_0.Name = "_JOGpOption_0"
        Me._JOGpOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_0.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_0.TabIndex = 21
        Me._JOGpOption_0.TabStop = True
        Me._JOGpOption_0.Text = "+"
        Me._JOGpOption_0.UseVisualStyleBackColor = False
        '
        '_Frame7_0
        '
        Me._Frame7_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_0.Controls.Add(Me._Frame5_0)
        Me._Frame7_0.Controls.Add(Me._Frame4_0)
        Me._Frame7_0.Controls.Add(Me._FrameOpenClose_0)
        Me._Frame7_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_0.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_0.Name = "_Frame7_0"
        Me._Frame7_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_0.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_0.TabIndex = 11
        Me._Frame7_0.TabStop = False
        Me._Frame7_0.Text = "指定量移動"
        '
        '_Frame5_0
        '
        Me._Frame5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_0.Controls.Add(Me._TextSpeed_0)
        Me._Frame5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_0.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_0.Name = "_Frame5_0"
        Me._Frame5_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_0.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_0.TabIndex = 16
        Me._Frame5_0.TabStop = False
        Me._Frame5_0.Text = "速度"
        '
        '_TextSpeed_0
        '
        Me._TextSpeed_0.AcceptsReturn = True
        Me._TextSpeed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_0.Enabled = False
        Me._TextSpeed_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_0.ForeColor = System.Drawing.Color.Black
        Me._TextSpeed_0.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_0.MaxLength = 0
        Me._TextSpeed_0.Name = "_TextSpeed_0"
        Me._TextSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_0.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_0.TabIndex = 17
        Me._TextSpeed_0.Text = "-"
        Me._TextSpeed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Frame4_0
        '
        Me._Frame4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_0.Controls.Add(Me._TextPulse_0)
        Me._Frame4_0.Controls.Add(Me._pFFButton_0)
        Me._Frame4_0.Controls.Add(Me._pRRButton_0)
        Me._Frame4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_0.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_0.Name = "_Frame4_0"
        Me._Frame4_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_0.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_0.TabIndex = 12
        Me._Frame4_0.TabStop = False
        Me._Frame4_0.Text = "移動量(μｍ)"
        '
        '_TextPulse_0
        '
        Me._TextPulse_0.AcceptsReturn = True
        Me._TextPulse_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPulse_0.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_0.MaxLength = 0
        Me._TextPulse_0.Name = "_TextPulse_0"
        Me._TextPulse_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_0.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_0.TabIndex = 15
        Me._TextPulse_0.Text = "1000"
        Me._TextPulse_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_pFFButton_0
        '
        Me._pFFButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_0.Image = CType(resources.GetObject("_pFFButton_0.Image"), System.Drawing.Image)
        Me._pFFButton_0.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_0.Name = "_pFFButton_0"
        Me._pFFButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_0.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_0.TabIndex = 14
        Me._pFFButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_0.UseVisualStyleBackColor = False
        '
        '_pRRButton_0
        '
        Me._pRRButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_0.Image = CType(resources.GetObject("_pRRButton_0.Image"), System.Drawing.Image)
        Me._pRRButton_0.Location = New System.Drawing.Point(154, 15)
        Me._pRRButton_0.Name = "_pRRButton_0"
        Me._pRRButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_0.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_0.TabIndex = 13
        Me._pRRButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_0.UseVisualStyleBackColor = False
        '
        '_FrameOpenClose_0
        '
        Me._FrameOpenClose_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_0.Controls.Add(Me._OptionOpen_0)
        Me._FrameOpenClose_0.Controls.Add(Me._OptionClose_0)
        Me._FrameOpenClose_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameOpenClose_0.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_0.Name = "_FrameOpenClose_0"
        Me._FrameOpenClose_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_0.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_0.TabIndex = 104
        Me._FrameOpenClose_0.TabStop = False
        Me._FrameOpenClose_0.Text = "FULLCL"
        '
        '_OptionOpen_0
        '
        Me._OptionOpen_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionOpen_0.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_0.Name = "_OptionOpen_0"
        Me._OptionOpen_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_0.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_0.TabIndex = 106
        Me._OptionOpen_0.TabStop = True
        Me._OptionOpen_0.Text = "TRACK"
        Me._OptionOpen_0.UseVisualStyleBackColor = False
        '
        '_OptionClose_0
        '
        Me._OptionClose_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionClose_0.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_0.Name = "_OptionClose_0"
        Me._OptionClose_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_0.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_0.TabIndex = 105
        Me._OptionClose_0.TabStop = True
        Me._OptionClose_0.Text = "LOCK"
        Me._OptionClose_0.UseVisualStyleBackColor = False
        '
        '_StopButton_0
        '
        Me._StopButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_0.Image = CType(resources.GetObject("_StopButton_0.Image"), System.Drawing.Image)
        Me._StopButton_0.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_0.Name = "_StopButton_0"
        Me._StopButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_0.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_0.TabIndex = 8
        Me._StopButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_0.UseVisualStyleBackColor = False
        '
        '_ZeroButton_0
        '
        Me._ZeroButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_0.Image = CType(resources.GetObject("_ZeroButton_0.Image"), System.Drawing.Image)
        Me._ZeroButton_0.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_0.Name = "_ZeroButton_0"
        Me._ZeroButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_0.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_0.TabIndex = 7
        Me._ZeroButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_0.UseVisualStyleBackColor = False
        '
        '_ResetButton_0
        '
        Me._ResetButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_0.Image = CType(resources.GetObject("_ResetButton_0.Image"), System.Drawing.Image)
        Me._ResetButton_0.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_0.Name = "_ResetButton_0"
        Me._ResetButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_0.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_0.TabIndex = 6
        Me._ResetButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_0.UseVisualStyleBackColor = False
        '
        '_Frame3_0
        '
        Me._Frame3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_0.Controls.Add(Me._TextCurrentPos_0)
        Me._Frame3_0.Controls.Add(Me._LabelUnit_0)
        Me._Frame3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame3_0.Location = New System.Drawing.Point(6, 51)
        Me._Frame3_0.Name = "_Frame3_0"
        Me._Frame3_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_0.Size = New System.Drawing.Size(154, 40)
        Me._Frame3_0.TabIndex = 4
        Me._Frame3_0.TabStop = False
        Me._Frame3_0.Text = "現在位置"
        '
        '_TextCurrentPos_0
        '
        Me._TextCurrentPos_0.AcceptsReturn = True
        Me._TextCurrentPos_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_0.Enabled = False
        Me._TextCurrentPos_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentPos_0.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_0.MaxLength = 0
        Me._TextCurrentPos_0.Name = "_TextCurrentPos_0"
        Me._TextCurrentPos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_0.Size = New System.Drawing.Size(103, 20)
        Me._TextCurrentPos_0.TabIndex = 5
        Me._TextCurrentPos_0.Text = "0"
        Me._TextCurrentPos_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_0
        '
        Me._LabelUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnit_0.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_0.Name = "_LabelUnit_0"
        Me._LabelUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_0.Size = New System.Drawing.Size(45, 17)
        Me._LabelUnit_0.TabIndex = 22
        Me._LabelUnit_0.Text = "μｍ"
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_0.Controls.Add(Me._TextAxisName_0)
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_0.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(199, 40)
        Me._Frame2_0.TabIndex = 2
        Me._Frame2_0.TabStop = False
        Me._Frame2_0.Text = "軸名"
        '
        '_TextAxisName_0
        '
        Me._TextAxisName_0.AcceptsReturn = True
        Me._TextAxisName_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_0.Enabled = False
        Me._TextAxisName_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextAxisName_0.Location = New System.Drawing.Point(6, 15)
        Me._TextAxisName_0.MaxLength = 0
        Me._TextAxisName_0.Name = "_TextAxisName_0"
        Me._TextAxisName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_0.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_0.TabIndex = 3
        '
        '_FrameStep_0
        '
        Me._FrameStep_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_0.Controls.Add(Me._CommandStep_0)
        Me._FrameStep_0.Controls.Add(Me._TextStep_0)
        Me._FrameStep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameStep_0.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_0.Name = "_FrameStep_0"
        Me._FrameStep_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_0.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_0.TabIndex = 125
        Me._FrameStep_0.TabStop = False
        Me._FrameStep_0.Text = "ｽﾃｯﾌﾟ数"
        '
        '_CommandStep_0
        '
        Me._CommandStep_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_0.Image = CType(resources.GetObject("_CommandStep_0.Image"), System.Drawing.Image)
        Me._CommandStep_0.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_0.Name = "_CommandStep_0"
        Me._CommandStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_0.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_0.TabIndex = 127
        Me._CommandStep_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_0.UseVisualStyleBackColor = False
        '
        '_TextStep_0
        '
        Me._TextStep_0.AcceptsReturn = True
        Me._TextStep_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextStep_0.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_0.MaxLength = 5
        Me._TextStep_0.Name = "_TextStep_0"
        Me._TextStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_0.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_0.TabIndex = 126
        Me._TextStep_0.Text = "12000"
        Me._TextStep_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameVolt_0
        '
        Me._FrameVolt_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_0.Controls.Add(Me._CommandVolt_0)
        Me._FrameVolt_0.Controls.Add(Me._TextCurrentVolt_0)
        Me._FrameVolt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameVolt_0.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_0.Name = "_FrameVolt_0"
        Me._FrameVolt_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_0.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_0.TabIndex = 113
        Me._FrameVolt_0.TabStop = False
        Me._FrameVolt_0.Text = "印加電圧"
        '
        '_CommandVolt_0
        '
        Me._CommandVolt_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_0.Image = CType(resources.GetObject("_CommandVolt_0.Image"), System.Drawing.Image)
        Me._CommandVolt_0.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_0.Name = "_CommandVolt_0"
        Me._CommandVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_0.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_0.TabIndex = 115
        Me._CommandVolt_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_0.UseVisualStyleBackColor = False
        '
        '_TextCurrentVolt_0
        '
        Me._TextCurrentVolt_0.AcceptsReturn = True
        Me._TextCurrentVolt_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_0.Enabled = False
        Me._TextCurrentVolt_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentVolt_0.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_0.MaxLength = 0
        Me._TextCurrentVolt_0.Name = "_TextCurrentVolt_0"
        Me._TextCurrentVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_0.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_0.TabIndex = 114
        Me._TextCurrentVolt_0.Text = "1234567890.999"
        Me._TextCurrentVolt_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameAxis_1
        '
        Me._FrameAxis_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_1.Controls.Add(Me._Frame2_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame3_1)
        Me._FrameAxis_1.Controls.Add(Me._ResetButton_1)
        Me._FrameAxis_1.Controls.Add(Me._ZeroButton_1)
        Me._FrameAxis_1.Controls.Add(Me._StopButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame7_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame8_1)
        Me._FrameAxis_1.Controls.Add(Me._ReturnOriginButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame6_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameStep_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameVolt_1)
        Me._FrameAxis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameAxis_1.Location = New System.Drawing.Point(3, 140)
        Me._FrameAxis_1.Name = "_FrameAxis_1"
        Me._FrameAxis_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_1.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_1.TabIndex = 28
        Me._FrameAxis_1.TabStop = False
        '
        '_Frame2_1
        '
        Me._Frame2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_1.Controls.Add(Me._TextAxisName_1)
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_1.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(199, 40)
        Me._Frame2_1.TabIndex = 49
        Me._Frame2_1.TabStop = False
        Me._Frame2_1.Text = "軸名"
        '
        '_TextAxisName_1
        '
        Me._TextAxisName_1.AcceptsReturn = True
        Me._TextAxisName_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_1.Enabled = False
        Me._TextAxisName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextAxisName_1.Location = New System.Drawing.Point(6, 15)
        Me._TextAxisName_1.MaxLength = 0
        Me._TextAxisName_1.Name = "_TextAxisName_1"
        Me._TextAxisName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_1.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_1.TabIndex = 50
        '
        '_Frame3_1
        '
        Me._Frame3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_1.Controls.Add(Me._TextCurrentPos_1)
        Me._Frame3_1.Controls.Add(Me._LabelUnit_1)
        Me._Frame3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame3_1.Location = New System.Drawing.Point(6, 51)
        Me._Frame3_1.Name = "_Frame3_1"
        Me._Frame3_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_1.Size = New System.Drawing.Size(154, 40)
        Me._Frame3_1.TabIndex = 46
        Me._Frame3_1.TabStop = False
        Me._Frame3_1.Text = "現在位置"
        '
        '_TextCurrentPos_1
        '
        Me._TextCurrentPos_1.AcceptsReturn = True
        Me._TextCurrentPos_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_1.Enabled = False
        Me._TextCurrentPos_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentPos_1.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_1.MaxLength = 0
        Me._TextCurrentPos_1.Name = "_TextCurrentPos_1"
        Me._TextCurrentPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_1.Size = New System.Drawing.Size(103, 20)
        Me._TextCurrentPos_1.TabIndex = 47
        Me._TextCurrentPos_1.Text = "0"
        Me._TextCurrentPos_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_1
        '
        Me._LabelUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnit_1.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_1.Name = "_LabelUnit_1"
        Me._LabelUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_1.Size = New System.Drawing.Size(45, 16)
        Me._LabelUnit_1.TabIndex = 48
        Me._LabelUnit_1.Text = "μｍ"
        '
        '_ResetButton_1
        '
        Me._ResetButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_1.Image = CType(resources.GetObject("_ResetButton_1.Image"), System.Drawing.Image)
        Me._ResetButton_1.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_1.Name = "_ResetButton_1"
        Me._ResetButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_1.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_1.TabIndex = 45
        Me._ResetButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_1.UseVisualStyleBackColor = False
        '
        '_ZeroButton_1
        '
        Me._ZeroButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_1.Image = CType(resources.GetObject("_ZeroButton_1.Image"), System.Drawing.Image)
        Me._ZeroButton_1.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_1.Name = "_ZeroButton_1"
        Me._ZeroButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_1.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_1.TabIndex = 44
        Me._ZeroButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_1.UseVisualStyleBackColor = False
        '
        '_StopButton_1
        '
        Me._StopButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_1.Image = CType(resources.GetObject("_StopButton_1.Image"), System.Drawing.Image)
        Me._StopButton_1.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_1.Name = "_StopButton_1"
        Me._StopButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_1.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_1.TabIndex = 43
        Me._StopButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_1.UseVisualStyleBackColor = False
        '
        '_Frame7_1
        '
        Me._Frame7_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_1.Controls.Add(Me._Frame4_1)
        Me._Frame7_1.Controls.Add(Me._Frame5_1)
        Me._Frame7_1.Controls.Add(Me._FrameOpenClose_1)
        Me._Frame7_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame7_1.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_1.Name = "_Frame7_1"
        Me._Frame7_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_1.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_1.TabIndex = 32
        Me._Frame7_1.TabStop = False
        Me._Frame7_1.Text = "指定量移動"
        '
        '_Frame4_1
        '
        Me._Frame4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_1.Controls.Add(Me._pRRButton_1)
        Me._Frame4_1.Controls.Add(Me._pFFButton_1)
        Me._Frame4_1.Controls.Add(Me._TextPulse_1)
        Me._Frame4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame4_1.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_1.Name = "_Frame4_1"
        Me._Frame4_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_1.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_1.TabIndex = 35
        Me._Frame4_1.TabStop = False
        Me._Frame4_1.Text = "移動量(μｍ)"
        '
        '_pRRButton_1
        '
        Me._pRRButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_1.Image = CType(resources.GetObject("_pRRButton_1.Image"), System.Drawing.Image)
        Me._pRRButton_1.Location = New System.Drawing.Point(153, 15)
        Me._pRRButton_1.Name = "_pRRButton_1"
        Me._pRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_1.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_1.TabIndex = 38
        Me._pRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_1.UseVisualStyleBackColor = False
        '
        '_pFFButton_1
        '
        Me._pFFButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_1.Image = CType(resources.GetObject("_pFFButton_1.Image"), System.Drawing.Image)
        Me._pFFButton_1.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_1.Name = "_pFFButton_1"
        Me._pFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_1.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_1.TabIndex = 37
        Me._pFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_1.UseVisualStyleBackColor = False
        '
        '_TextPulse_1
        '
        Me._TextPulse_1.AcceptsReturn = True
        Me._TextPulse_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextPulse_1.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_1.MaxLength = 0
        Me._TextPulse_1.Name = "_TextPulse_1"
        Me._TextPulse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_1.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_1.TabIndex = 36
        Me._TextPulse_1.Text = "1000"
        Me._TextPulse_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Frame5_1
        '
        Me._Frame5_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_1.Controls.Add(Me._TextSpeed_1)
        Me._Frame5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame5_1.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_1.Name = "_Frame5_1"
        Me._Frame5_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_1.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_1.TabIndex = 33
        Me._Frame5_1.TabStop = False
        Me._Frame5_1.Text = "速度"
        '
        '_TextSpeed_1
        '
        Me._TextSpeed_1.AcceptsReturn = True
        Me._TextSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_1.Enabled = False
        Me._TextSpeed_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_1.ForeColor = System.Drawing.Color.Black
        Me._TextSpeed_1.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_1.MaxLength = 0
        Me._TextSpeed_1.Name = "_TextSpeed_1"
        Me._TextSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_1.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_1.TabIndex = 34
        Me._TextSpeed_1.Text = "-"
        Me._TextSpeed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameOpenClose_1
        '
        Me._FrameOpenClose_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_1.Controls.Add(Me._OptionOpen_1)
        Me._FrameOpenClose_1.Controls.Add(Me._OptionClose_1)
        Me._FrameOpenClose_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameOpenClose_1.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_1.Name = "_FrameOpenClose_1"
        Me._FrameOpenClose_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_1.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_1.TabIndex = 101
        Me._FrameOpenClose_1.TabStop = False
        Me._FrameOpenClose_1.Text = "FULLCL"
        '
        '_OptionOpen_1
        '
        Me._OptionOpen_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionOpen_1.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_1.Name = "_OptionOpen_1"
        Me._OptionOpen_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_1.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_1.TabIndex = 103
        Me._OptionOpen_1.TabStop = True
        Me._OptionOpen_1.Text = "TRACK"
        Me._OptionOpen_1.UseVisualStyleBackColor = False
        '
        '_OptionClose_1
        '
        Me._OptionClose_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionClose_1.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_1.Name = "_OptionClose_1"
        Me._OptionClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_1.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_1.TabIndex = 102
        Me._OptionClose_1.TabStop = True
        Me._OptionClose_1.Text = "LOCK"
        Me._OptionClose_1.UseVisualStyleBackColor = False
        '
        '_Frame8_1
        '
        Me._Frame8_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_1.Controls.Add(Me._JOGpOption_1)
        Me._Frame8_1.Controls.Add(Me._JOGButton_1)
        Me._Frame8_1.Controls.Add(Me._JOGnOption_1)
        Me._Frame8_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame8_1.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_1.Name = "_Frame8_1"
        Me._Frame8_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_1.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_1.TabIndex = 28
        Me._Frame8_1.TabStop = False
        Me._Frame8_1.Text = "JOG"
        '
        '_JOGpOption_1
        '
        Me._JOGpOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_1.Checked = True
        Me._JOGpOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGpOption_1.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_1.Name = "_JOGpOption_1"
        Me._JOGpOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_1.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_1.TabIndex = 31
        Me._JOGpOption_1.TabStop = True
        Me._JOGpOption_1.Text = "+"
        Me._JOGpOption_1.UseVisualStyleBackColor = False
        '
        '_JOGButton_1
        '
        Me._JOGButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_1.Image = CType(resources.GetObject("_JOGButton_1.Image"), System.Drawing.Image)
        Me._JOGButton_1.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_1.Name = "_JOGButton_1"
        Me._JOGButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_1.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_1.TabIndex = 30
        Me._JOGButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_1.UseVisualStyleBackColor = False
        '
        '_JOGnOption_1
        '
        Me._JOGnOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGnOption_1.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_1.Name = "_JOGnOption_1"
        Me._JOGnOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_1.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_1.TabIndex = 29
        Me._JOGnOption_1.TabStop = True
        Me._JOGnOption_1.Text = "-"
        Me._JOGnOption_1.UseVisualStyleBackColor = False
        '
        '_ReturnOriginButton_1
        '
        Me._ReturnOriginButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_1.Image = CType(resources.GetObject("_ReturnOriginButton_1.Image"), System.Drawing.Image)
        Me._ReturnOriginButton_1.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_1.Name = "_ReturnOriginButton_1"
        Me._ReturnOriginButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_1.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_1.TabIndex = 27
        Me._ReturnOriginButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_1.UseVisualStyleBackColor = False
        '
        '_Frame6_1
        '
        Me._Frame6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_1.Controls.Add(Me._ComboSpeed_1)
        Me._Frame6_1.Controls.Add(Me._mFFButton_1)
        Me._Frame6_1.Controls.Add(Me._mRRButton_1)
        Me._Frame6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame6_1.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_1.Name = "_Frame6_1"
        Me._Frame6_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_1.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_1.TabIndex = 39
        Me._Frame6_1.TabStop = False
        Me._Frame6_1.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_ComboSpeed_1
        '
        Me._ComboSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_1.ForeColor = System.Drawing.Color.Blue
        Me._ComboSpeed_1.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_1.Name = "_ComboSpeed_1"
        Me._ComboSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_1.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_1.TabIndex = 42
        '
        '_mFFButton_1
        '
        Me._mFFButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_1.Image = CType(resources.GetObject("_mFFButton_1.Image"), System.Drawing.Image)
        Me._mFFButton_1.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_1.Name = "_mFFButton_1"
        Me._mFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_1.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_1.TabIndex = 41
        Me._mFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_1.UseVisualStyleBackColor = False
        '
        '_mRRButton_1
        '
        Me._mRRButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_1.Image = CType(resources.GetObject("_mRRButton_1.Image"), System.Drawing.Image)
        Me._mRRButton_1.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_1.Name = "_mRRButton_1"
        Me._mRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_1.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_1.TabIndex = 40
        Me._mRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_1.UseVisualStyleBackColor = False
        '
        '_FrameStep_1
        '
        Me._FrameStep_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_1.Controls.Add(Me._TextStep_1)
        Me._FrameStep_1.Controls.Add(Me._CommandStep_1)
        Me._FrameStep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameStep_1.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_1.Name = "_FrameStep_1"
        Me._FrameStep_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_1.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_1.TabIndex = 128
        Me._FrameStep_1.TabStop = False
        Me._FrameStep_1.Text = "ｽﾃｯﾌﾟ数"
        '
        '_TextStep_1
        '
        Me._TextStep_1.AcceptsReturn = True
        Me._TextStep_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextStep_1.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_1.MaxLength = 5
        Me._TextStep_1.Name = "_TextStep_1"
        Me._TextStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_1.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_1.TabIndex = 130
        Me._TextStep_1.Text = "12000"
        Me._TextStep_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandStep_1
        '
        Me._CommandStep_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_1.Image = CType(resources.GetObject("_CommandStep_1.Image"), System.Drawing.Image)
        Me._CommandStep_1.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_1.Name = "_CommandStep_1"
        Me._CommandStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_1.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_1.TabIndex = 129
        Me._CommandStep_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_1.UseVisualStyleBackColor = False
        '
        '_FrameVolt_1
        '
        Me._FrameVolt_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_1.Controls.Add(Me._TextCurrentVolt_1)
        Me._FrameVolt_1.Controls.Add(Me._CommandVolt_1)
        Me._FrameVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameVolt_1.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_1.Name = "_FrameVolt_1"
        Me._FrameVolt_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_1.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_1.TabIndex = 116
        Me._FrameVolt_1.TabStop = False
        Me._FrameVolt_1.Text = "印加電圧"
        '
        '_TextCurrentVolt_1
        '
        Me._TextCurrentVolt_1.AcceptsReturn = True
        Me._TextCurrentVolt_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_1.Enabled = False
        Me._TextCurrentVolt_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextCurrentVolt_1.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_1.MaxLength = 0
        Me._TextCurrentVolt_1.Name = "_TextCurrentVolt_1"
        Me._TextCurrentVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_1.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_1.TabIndex = 118
        Me._TextCurrentVolt_1.Text = "1234567890.999"
        Me._TextCurrentVolt_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandVolt_1
        '
        Me._CommandVolt_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_1.Image = CType(resources.GetObject("_CommandVolt_1.Image"), System.Drawing.Image)
        Me._CommandVolt_1.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_1.Name = "_CommandVolt_1"
        Me._CommandVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_1.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_1.TabIndex = 117
        Me._CommandVolt_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_1.UseVisualStyleBackColor = False
        '
        'EndButton
        '
        Me.EndButton.BackColor = System.Drawing.SystemColors.Control
        Me.EndButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EndButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndButton.Location = New System.Drawing.Point(480, 282)
        Me.EndButton.Name = "EndButton"
        Me.EndButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndButton.Size = New System.Drawing.Size(91, 37)
        Me.EndButton.TabIndex = 138
        Me.EndButton.Text = "終了"
        Me.EndButton.UseVisualStyleBackColor = False
        '
        'LabelErr
        '
        Me.LabelErr.BackColor = System.Drawing.SystemColors.Control
        Me.LabelErr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelErr.ForeColor = System.Drawing.Color.Red
        Me.LabelErr.Location = New System.Drawing.Point(56, 292)
        Me.LabelErr.Name = "LabelErr"
        Me.LabelErr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelErr.Size = New System.Drawing.Size(381, 15)
        Me.LabelErr.TabIndex = 139
        Me.LabelErr.Text = "エラー発生のため操作できません。処理を終了してください。"
        Me.LabelErr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelErr.Visible = False
        '
        'AxisCtlRMCForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 325)
        Me.Controls.Add(Me.EndButton)
        Me.Controls.Add(Me.LabelErr)
        Me.Controls.Add(Me._FrameAxis_0)
        Me.Controls.Add(Me._FrameAxis_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AxisCtlRMCForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AxisCtlRMCForm"
        Me._FrameAxis_0.ResumeLayout(False)
        Me._Frame6_0.ResumeLayout(False)
        Me._Frame8_0.ResumeLayout(False)
        Me._Frame7_0.ResumeLayout(False)
        Me._Frame5_0.ResumeLayout(False)
        Me._Frame5_0.PerformLayout()
        Me._Frame4_0.ResumeLayout(False)
        Me._Frame4_0.PerformLayout()
        Me._FrameOpenClose_0.ResumeLayout(False)
        Me._Frame3_0.ResumeLayout(False)
        Me._Frame3_0.PerformLayout()
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_0.PerformLayout()
        Me._FrameStep_0.ResumeLayout(False)
        Me._FrameStep_0.PerformLayout()
        Me._FrameVolt_0.ResumeLayout(False)
        Me._FrameVolt_0.PerformLayout()
        Me._FrameAxis_1.ResumeLayout(False)
        Me._Frame2_1.ResumeLayout(False)
        Me._Frame2_1.PerformLayout()
        Me._Frame3_1.ResumeLayout(False)
        Me._Frame3_1.PerformLayout()
        Me._Frame7_1.ResumeLayout(False)
        Me._Frame4_1.ResumeLayout(False)
        Me._Frame4_1.PerformLayout()
        Me._Frame5_1.ResumeLayout(False)
        Me._Frame5_1.PerformLayout()
        Me._FrameOpenClose_1.ResumeLayout(False)
        Me._Frame8_1.ResumeLayout(False)
        Me._Frame6_1.ResumeLayout(False)
        Me._FrameStep_1.ResumeLayout(False)
        Me._FrameStep_1.PerformLayout()
        Me._FrameVolt_1.ResumeLayout(False)
        Me._FrameVolt_1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
