Partial Class AxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.Mnu_Dsp = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_All = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax1 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax2 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax3 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax4 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax5 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax6 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax7 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Dsp_Ax8 = New System.Windows.Forms.ToolStripMenuItem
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
		Me._FrameAxis_3 = New System.Windows.Forms.GroupBox
		Me._Frame2_3 = New System.Windows.Forms.GroupBox
		Me._TextAxisName_3 = New System.Windows.Forms.TextBox
		Me._Frame3_3 = New System.Windows.Forms.GroupBox
		Me._TextCurrentPos_3 = New System.Windows.Forms.TextBox
		Me._LabelUnit_3 = New System.Windows.Forms.Label
		Me._ResetButton_3 = New System.Windows.Forms.Button
		Me._ZeroButton_3 = New System.Windows.Forms.Button
		Me._StopButton_3 = New System.Windows.Forms.Button
		Me._Frame6_3 = New System.Windows.Forms.GroupBox
		Me._ComboSpeed_3 = New System.Windows.Forms.ComboBox
		Me._mFFButton_3 = New System.Windows.Forms.Button
		Me._mRRButton_3 = New System.Windows.Forms.Button
		Me._Frame7_3 = New System.Windows.Forms.GroupBox
		Me._Frame4_3 = New System.Windows.Forms.GroupBox
		Me._pRRButton_3 = New System.Windows.Forms.Button
		Me._pFFButton_3 = New System.Windows.Forms.Button
		Me._TextPulse_3 = New System.Windows.Forms.TextBox
		Me._Frame5_3 = New System.Windows.Forms.GroupBox
		Me._TextSpeed_3 = New System.Windows.Forms.TextBox
		Me._FrameOpenClose_3 = New System.Windows.Forms.GroupBox
		Me._OptionOpen_3 = New System.Windows.Forms.RadioButton
		Me._OptionClose_3 = New System.Windows.Forms.RadioButton
		Me._Frame8_3 = New System.Windows.Forms.GroupBox
		Me._JOGpOption_3 = New System.Windows.Forms.RadioButton
		Me._JOGButton_3 = New System.Windows.Forms.Button
		Me._JOGnOption_3 = New System.Windows.Forms.RadioButton
		Me._ReturnOriginButton_3 = New System.Windows.Forms.Button
		Me._FrameStep_3 = New System.Windows.Forms.GroupBox
		Me._TextStep_3 = New System.Windows.Forms.TextBox
		Me._CommandStep_3 = New System.Windows.Forms.Button
		Me._FrameVolt_3 = New System.Windows.Forms.GroupBox
		Me._TextCurrentVolt_3 = New System.Windows.Forms.TextBox
		Me._CommandVolt_3 = New System.Windows.Forms.Button
		Me._FrameAxis_2 = New System.Windows.Forms.GroupBox
		Me._Frame2_2 = New System.Windows.Forms.GroupBox
		Me._TextAxisName_2 = New System.Windows.Forms.TextBox
		Me._Frame3_2 = New System.Windows.Forms.GroupBox
		Me._TextCurrentPos_2 = New System.Windows.Forms.TextBox
		Me._LabelUnit_2 = New System.Windows.Forms.Label
		Me._ResetButton_2 = New System.Windows.Forms.Button
		Me._ZeroButton_2 = New System.Windows.Forms.Button
		Me._StopButton_2 = New System.Windows.Forms.Button
		Me._Frame6_2 = New System.Windows.Forms.GroupBox
		Me._ComboSpeed_2 = New System.Windows.Forms.ComboBox
		Me._mFFButton_2 = New System.Windows.Forms.Button
		Me._mRRButton_2 = New System.Windows.Forms.Button
		Me._Frame7_2 = New System.Windows.Forms.GroupBox
		Me._Frame4_2 = New System.Windows.Forms.GroupBox
		Me._pRRButton_2 = New System.Windows.Forms.Button
		Me._pFFButton_2 = New System.Windows.Forms.Button
		Me._TextPulse_2 = New System.Windows.Forms.TextBox
		Me._Frame5_2 = New System.Windows.Forms.GroupBox
		Me._TextSpeed_2 = New System.Windows.Forms.TextBox
		Me._FrameOpenClose_2 = New System.Windows.Forms.GroupBox
		Me._OptionOpen_2 = New System.Windows.Forms.RadioButton
		Me._OptionClose_2 = New System.Windows.Forms.RadioButton
		Me._Frame8_2 = New System.Windows.Forms.GroupBox
		Me._JOGpOption_2 = New System.Windows.Forms.RadioButton
		Me._JOGButton_2 = New System.Windows.Forms.Button
		Me._JOGnOption_2 = New System.Windows.Forms.RadioButton
		Me._ReturnOriginButton_2 = New System.Windows.Forms.Button
		Me._FrameStep_2 = New System.Windows.Forms.GroupBox
		Me._TextStep_2 = New System.Windows.Forms.TextBox
		Me._CommandStep_2 = New System.Windows.Forms.Button
		Me._FrameVolt_2 = New System.Windows.Forms.GroupBox
		Me._TextCurrentVolt_2 = New System.Windows.Forms.TextBox
		Me._CommandVolt_2 = New System.Windows.Forms.Button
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
		Me._ComboSpeed_4 = New System.Windows.Forms.ComboBox
		Me._ComboSpeed_5 = New System.Windows.Forms.ComboBox
		Me._ComboSpeed_6 = New System.Windows.Forms.ComboBox
		Me._ComboSpeed_7 = New System.Windows.Forms.ComboBox
		Me._Frame2_4 = New System.Windows.Forms.GroupBox
		Me._TextAxisName_4 = New System.Windows.Forms.TextBox
		Me._Frame2_5 = New System.Windows.Forms.GroupBox
		Me._TextAxisName_5 = New System.Windows.Forms.TextBox
		Me._Frame2_6 = New System.Windows.Forms.GroupBox
		Me._TextAxisName_6 = New System.Windows.Forms.TextBox
		Me._Frame2_7 = New System.Windows.Forms.GroupBox
		Me._TextAxisName_7 = New System.Windows.Forms.TextBox
		Me._Frame3_4 = New System.Windows.Forms.GroupBox
		Me._TextCurrentPos_4 = New System.Windows.Forms.TextBox
		Me._LabelUnit_4 = New System.Windows.Forms.Label
		Me._Frame3_5 = New System.Windows.Forms.GroupBox
		Me._TextCurrentPos_5 = New System.Windows.Forms.TextBox
		Me._LabelUnit_5 = New System.Windows.Forms.Label
		Me._Frame3_6 = New System.Windows.Forms.GroupBox
		Me._TextCurrentPos_6 = New System.Windows.Forms.TextBox
		Me._LabelUnit_6 = New System.Windows.Forms.Label
		Me._Frame3_7 = New System.Windows.Forms.GroupBox
		Me._TextCurrentPos_7 = New System.Windows.Forms.TextBox
		Me._LabelUnit_7 = New System.Windows.Forms.Label
		Me._Frame4_4 = New System.Windows.Forms.GroupBox
		Me._TextPulse_4 = New System.Windows.Forms.TextBox
		Me._pFFButton_4 = New System.Windows.Forms.Button
		Me._pRRButton_4 = New System.Windows.Forms.Button
		Me._Frame4_5 = New System.Windows.Forms.GroupBox
		Me._TextPulse_5 = New System.Windows.Forms.TextBox
		Me._pFFButton_5 = New System.Windows.Forms.Button
		Me._pRRButton_5 = New System.Windows.Forms.Button
		Me._Frame4_6 = New System.Windows.Forms.GroupBox
		Me._TextPulse_6 = New System.Windows.Forms.TextBox
		Me._pFFButton_6 = New System.Windows.Forms.Button
		Me._pRRButton_6 = New System.Windows.Forms.Button
		Me._Frame4_7 = New System.Windows.Forms.GroupBox
		Me._TextPulse_7 = New System.Windows.Forms.TextBox
		Me._pFFButton_7 = New System.Windows.Forms.Button
		Me._pRRButton_7 = New System.Windows.Forms.Button
		Me._Frame5_4 = New System.Windows.Forms.GroupBox
		Me._TextSpeed_4 = New System.Windows.Forms.TextBox
		Me._Frame5_5 = New System.Windows.Forms.GroupBox
		Me._TextSpeed_5 = New System.Windows.Forms.TextBox
		Me._Frame5_6 = New System.Windows.Forms.GroupBox
		Me._TextSpeed_6 = New System.Windows.Forms.TextBox
		Me._Frame5_7 = New System.Windows.Forms.GroupBox
		Me._TextSpeed_7 = New System.Windows.Forms.TextBox
		Me._Frame6_4 = New System.Windows.Forms.GroupBox
		Me._mRRButton_4 = New System.Windows.Forms.Button
		Me._mFFButton_4 = New System.Windows.Forms.Button
		Me._Frame6_5 = New System.Windows.Forms.GroupBox
		Me._mRRButton_5 = New System.Windows.Forms.Button
		Me._mFFButton_5 = New System.Windows.Forms.Button
		Me._Frame6_6 = New System.Windows.Forms.GroupBox
		Me._mRRButton_6 = New System.Windows.Forms.Button
		Me._mFFButton_6 = New System.Windows.Forms.Button
		Me._Frame6_7 = New System.Windows.Forms.GroupBox
		Me._mRRButton_7 = New System.Windows.Forms.Button
		Me._mFFButton_7 = New System.Windows.Forms.Button
		Me._Frame7_4 = New System.Windows.Forms.GroupBox
		Me._Frame7_5 = New System.Windows.Forms.GroupBox
		Me._Frame7_6 = New System.Windows.Forms.GroupBox
		Me._Frame7_7 = New System.Windows.Forms.GroupBox
		Me._Frame8_4 = New System.Windows.Forms.GroupBox
		Me._JOGnOption_4 = New System.Windows.Forms.RadioButton
		Me._JOGButton_4 = New System.Windows.Forms.Button
		Me._JOGpOption_4 = New System.Windows.Forms.RadioButton
		Me._Frame8_5 = New System.Windows.Forms.GroupBox
		Me._JOGnOption_5 = New System.Windows.Forms.RadioButton
		Me._JOGButton_5 = New System.Windows.Forms.Button
		Me._JOGpOption_5 = New System.Windows.Forms.RadioButton
		Me._Frame8_6 = New System.Windows.Forms.GroupBox
		Me._JOGnOption_6 = New System.Windows.Forms.RadioButton
		Me._JOGButton_6 = New System.Windows.Forms.Button
		Me._JOGpOption_6 = New System.Windows.Forms.RadioButton
		Me._Frame8_7 = New System.Windows.Forms.GroupBox
		Me._JOGnOption_7 = New System.Windows.Forms.RadioButton
		Me._JOGButton_7 = New System.Windows.Forms.Button
		Me._JOGpOption_7 = New System.Windows.Forms.RadioButton
		Me._FrameAxis_4 = New System.Windows.Forms.GroupBox
		Me._ReturnOriginButton_4 = New System.Windows.Forms.Button
		Me._StopButton_4 = New System.Windows.Forms.Button
		Me._ZeroButton_4 = New System.Windows.Forms.Button
		Me._ResetButton_4 = New System.Windows.Forms.Button
		Me._FrameAxis_5 = New System.Windows.Forms.GroupBox
		Me._ReturnOriginButton_5 = New System.Windows.Forms.Button
		Me._StopButton_5 = New System.Windows.Forms.Button
		Me._ZeroButton_5 = New System.Windows.Forms.Button
		Me._ResetButton_5 = New System.Windows.Forms.Button
		Me._FrameAxis_6 = New System.Windows.Forms.GroupBox
		Me._ReturnOriginButton_6 = New System.Windows.Forms.Button
		Me._StopButton_6 = New System.Windows.Forms.Button
		Me._ZeroButton_6 = New System.Windows.Forms.Button
		Me._ResetButton_6 = New System.Windows.Forms.Button
		Me._FrameAxis_7 = New System.Windows.Forms.GroupBox
		Me._ReturnOriginButton_7 = New System.Windows.Forms.Button
		Me._StopButton_7 = New System.Windows.Forms.Button
		Me._ZeroButton_7 = New System.Windows.Forms.Button
		Me._ResetButton_7 = New System.Windows.Forms.Button
		Me.MainMenu1.SuspendLayout()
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
		Me._FrameAxis_3.SuspendLayout()
		Me._Frame2_3.SuspendLayout()
		Me._Frame3_3.SuspendLayout()
		Me._Frame6_3.SuspendLayout()
		Me._Frame7_3.SuspendLayout()
		Me._Frame4_3.SuspendLayout()
		Me._Frame5_3.SuspendLayout()
		Me._FrameOpenClose_3.SuspendLayout()
		Me._Frame8_3.SuspendLayout()
		Me._FrameStep_3.SuspendLayout()
		Me._FrameVolt_3.SuspendLayout()
		Me._FrameAxis_2.SuspendLayout()
		Me._Frame2_2.SuspendLayout()
		Me._Frame3_2.SuspendLayout()
		Me._Frame6_2.SuspendLayout()
		Me._Frame7_2.SuspendLayout()
		Me._Frame4_2.SuspendLayout()
		Me._Frame5_2.SuspendLayout()
		Me._FrameOpenClose_2.SuspendLayout()
		Me._Frame8_2.SuspendLayout()
		Me._FrameStep_2.SuspendLayout()
		Me._FrameVolt_2.SuspendLayout()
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
		Me._Frame2_4.SuspendLayout()
		Me._Frame2_5.SuspendLayout()
		Me._Frame2_6.SuspendLayout()
		Me._Frame2_7.SuspendLayout()
		Me._Frame3_4.SuspendLayout()
		Me._Frame3_5.SuspendLayout()
		Me._Frame3_6.SuspendLayout()
		Me._Frame3_7.SuspendLayout()
		Me._Frame4_4.SuspendLayout()
		Me._Frame4_5.SuspendLayout()
		Me._Frame4_6.SuspendLayout()
		Me._Frame4_7.SuspendLayout()
		Me._Frame5_4.SuspendLayout()
		Me._Frame5_5.SuspendLayout()
		Me._Frame5_6.SuspendLayout()
		Me._Frame5_7.SuspendLayout()
		Me._Frame6_4.SuspendLayout()
		Me._Frame6_5.SuspendLayout()
		Me._Frame6_6.SuspendLayout()
		Me._Frame6_7.SuspendLayout()
		Me._Frame7_4.SuspendLayout()
		Me._Frame7_5.SuspendLayout()
		Me._Frame7_6.SuspendLayout()
		Me._Frame7_7.SuspendLayout()
		Me._Frame8_4.SuspendLayout()
		Me._Frame8_5.SuspendLayout()
		Me._Frame8_6.SuspendLayout()
		Me._Frame8_7.SuspendLayout()
		Me._FrameAxis_4.SuspendLayout()
		Me._FrameAxis_5.SuspendLayout()
		Me._FrameAxis_6.SuspendLayout()
		Me._FrameAxis_7.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Dsp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(1144, 26)
		Me.MainMenu1.TabIndex = 138
		'
		'Mnu_Dsp
		'
		Me.Mnu_Dsp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Dsp_All, Me.Mnu_Dsp_Ax1, Me.Mnu_Dsp_Ax2, Me.Mnu_Dsp_Ax3, Me.Mnu_Dsp_Ax4, Me.Mnu_Dsp_Ax5, Me.Mnu_Dsp_Ax6, Me.Mnu_Dsp_Ax7, Me.Mnu_Dsp_Ax8})
		Me.Mnu_Dsp.Name = "Mnu_Dsp"
		Me.Mnu_Dsp.Size = New System.Drawing.Size(44, 22)
		Me.Mnu_Dsp.Text = "表示"
		'
		'Mnu_Dsp_All
		'
		Me.Mnu_Dsp_All.Name = "Mnu_Dsp_All"
		Me.Mnu_Dsp_All.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_All.Text = "すべて表示"
		'
		'Mnu_Dsp_Ax1
		'
		Me.Mnu_Dsp_Ax1.Name = "Mnu_Dsp_Ax1"
		Me.Mnu_Dsp_Ax1.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax1.Text = "1軸"
		'
		'Mnu_Dsp_Ax2
		'
		Me.Mnu_Dsp_Ax2.Name = "Mnu_Dsp_Ax2"
		Me.Mnu_Dsp_Ax2.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax2.Text = "2軸"
		'
		'Mnu_Dsp_Ax3
		'
		Me.Mnu_Dsp_Ax3.Name = "Mnu_Dsp_Ax3"
		Me.Mnu_Dsp_Ax3.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax3.Text = "3軸"
		'
		'Mnu_Dsp_Ax4
		'
		Me.Mnu_Dsp_Ax4.Name = "Mnu_Dsp_Ax4"
		Me.Mnu_Dsp_Ax4.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax4.Text = "4軸"
		'
		'Mnu_Dsp_Ax5
		'
		Me.Mnu_Dsp_Ax5.Name = "Mnu_Dsp_Ax5"
		Me.Mnu_Dsp_Ax5.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax5.Text = "5軸"
		'
		'Mnu_Dsp_Ax6
		'
		Me.Mnu_Dsp_Ax6.Name = "Mnu_Dsp_Ax6"
		Me.Mnu_Dsp_Ax6.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax6.Text = "6軸"
		'
		'Mnu_Dsp_Ax7
		'
		Me.Mnu_Dsp_Ax7.Name = "Mnu_Dsp_Ax7"
		Me.Mnu_Dsp_Ax7.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax7.Text = "7軸"
		'
		'Mnu_Dsp_Ax8
		'
		Me.Mnu_Dsp_Ax8.Name = "Mnu_Dsp_Ax8"
		Me.Mnu_Dsp_Ax8.Size = New System.Drawing.Size(136, 22)
		Me.Mnu_Dsp_Ax8.Text = "8軸"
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
		Me._FrameAxis_0.Location = New System.Drawing.Point(0, 24)
		Me._FrameAxis_0.Name = "_FrameAxis_0"
		Me._FrameAxis_0.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAxis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAxis_0.Size = New System.Drawing.Size(568, 136)
		Me._FrameAxis_0.TabIndex = 1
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
		Me._Frame4_0.Text = "移動量"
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
		Me._LabelUnit_0.Text = "パルス"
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
		'_FrameAxis_3
		'
		Me._FrameAxis_3.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAxis_3.Controls.Add(Me._Frame2_3)
		Me._FrameAxis_3.Controls.Add(Me._Frame3_3)
		Me._FrameAxis_3.Controls.Add(Me._ResetButton_3)
		Me._FrameAxis_3.Controls.Add(Me._ZeroButton_3)
		Me._FrameAxis_3.Controls.Add(Me._StopButton_3)
		Me._FrameAxis_3.Controls.Add(Me._Frame6_3)
		Me._FrameAxis_3.Controls.Add(Me._Frame7_3)
		Me._FrameAxis_3.Controls.Add(Me._Frame8_3)
		Me._FrameAxis_3.Controls.Add(Me._ReturnOriginButton_3)
		Me._FrameAxis_3.Controls.Add(Me._FrameStep_3)
		Me._FrameAxis_3.Controls.Add(Me._FrameVolt_3)
		Me._FrameAxis_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAxis_3.Location = New System.Drawing.Point(0, 438)
		Me._FrameAxis_3.Name = "_FrameAxis_3"
		Me._FrameAxis_3.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAxis_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAxis_3.Size = New System.Drawing.Size(568, 136)
		Me._FrameAxis_3.TabIndex = 76
		Me._FrameAxis_3.TabStop = False
		'
		'_Frame2_3
		'
		Me._Frame2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Frame2_3.Controls.Add(Me._TextAxisName_3)
		Me._Frame2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame2_3.Location = New System.Drawing.Point(6, 9)
		Me._Frame2_3.Name = "_Frame2_3"
		Me._Frame2_3.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame2_3.Size = New System.Drawing.Size(199, 40)
		Me._Frame2_3.TabIndex = 99
		Me._Frame2_3.TabStop = False
		Me._Frame2_3.Text = "軸名"
		'
		'_TextAxisName_3
		'
		Me._TextAxisName_3.AcceptsReturn = True
		Me._TextAxisName_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextAxisName_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextAxisName_3.Enabled = False
		Me._TextAxisName_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextAxisName_3.Location = New System.Drawing.Point(6, 15)
		Me._TextAxisName_3.MaxLength = 0
		Me._TextAxisName_3.Name = "_TextAxisName_3"
		Me._TextAxisName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextAxisName_3.Size = New System.Drawing.Size(187, 19)
		Me._TextAxisName_3.TabIndex = 100
		'
		'_Frame3_3
		'
		Me._Frame3_3.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_3.Controls.Add(Me._TextCurrentPos_3)
		Me._Frame3_3.Controls.Add(Me._LabelUnit_3)
		Me._Frame3_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame3_3.Location = New System.Drawing.Point(6, 51)
		Me._Frame3_3.Name = "_Frame3_3"
		Me._Frame3_3.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_3.Size = New System.Drawing.Size(154, 40)
		Me._Frame3_3.TabIndex = 96
		Me._Frame3_3.TabStop = False
		Me._Frame3_3.Text = "現在位置"
		'
		'_TextCurrentPos_3
		'
		Me._TextCurrentPos_3.AcceptsReturn = True
		Me._TextCurrentPos_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._TextCurrentPos_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextCurrentPos_3.Enabled = False
		Me._TextCurrentPos_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._TextCurrentPos_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextCurrentPos_3.Location = New System.Drawing.Point(6, 15)
		Me._TextCurrentPos_3.MaxLength = 0
		Me._TextCurrentPos_3.Name = "_TextCurrentPos_3"
		Me._TextCurrentPos_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextCurrentPos_3.Size = New System.Drawing.Size(103, 20)
		Me._TextCurrentPos_3.TabIndex = 97
		Me._TextCurrentPos_3.Text = "0"
		Me._TextCurrentPos_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'_LabelUnit_3
		'
		Me._LabelUnit_3.BackColor = System.Drawing.SystemColors.Control
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
		Me.InitializeComponentPart5()
	End Sub
#End Region
End Class
