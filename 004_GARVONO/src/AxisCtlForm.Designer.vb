Partial Class AxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		MovePulse = New Double(7) {}
		JogDir = New Boolean(7) {}
		mFRValue = New Double(7) {}
		AxisControll = New AxisCtlClass(7) {}
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		TextCurrentPos = New System.Windows.Forms.TextBox() {_TextCurrentPos_0, _TextCurrentPos_1, _TextCurrentPos_2, _TextCurrentPos_3, _TextCurrentPos_4, _TextCurrentPos_5, _TextCurrentPos_6, _TextCurrentPos_7}
		
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public TextCurrentPos() As System.Windows.Forms.TextBox
	Public WithEvents Mnu_Dsp_All As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnu_Dsp_Ax1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnu_Dsp_Ax2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnu_Dsp_Ax3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnu_Dsp_Ax4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Mnu_Dsp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents _ReturnOriginButton_0 As System.Windows.Forms.Button
	Public WithEvents _JOGnOption_0 As System.Windows.Forms.RadioButton
	Public WithEvents _JOGButton_0 As System.Windows.Forms.Button
	Public WithEvents _JOGpOption_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame8_0 As System.Windows.Forms.GroupBox
	Public WithEvents _TextPulse_0 As System.Windows.Forms.TextBox
	Public WithEvents _pFFButton_0 As System.Windows.Forms.Button
	Public WithEvents _pRRButton_0 As System.Windows.Forms.Button
	Public WithEvents _Frame4_0 As System.Windows.Forms.GroupBox
	Public WithEvents _TextSpeed_0 As System.Windows.Forms.TextBox
	Public WithEvents _Frame5_0 As System.Windows.Forms.GroupBox
	Public WithEvents _OptionOpen_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionClose_0 As System.Windows.Forms.RadioButton
    Public WithEvents _FrameOpenClose_0 As System.Windows.Forms.GroupBox
	Public WithEvents _Frame7_0 As System.Windows.Forms.GroupBox
	Public WithEvents _StopButton_0 As System.Windows.Forms.Button
	Public WithEvents _ZeroButton_0 As System.Windows.Forms.Button
	Public WithEvents _ResetButton_0 As System.Windows.Forms.Button
	Public WithEvents _TextCurrentPos_0 As System.Windows.Forms.TextBox
	Public WithEvents _LabelUnit_0 As System.Windows.Forms.Label
	Public WithEvents _Frame3_0 As System.Windows.Forms.GroupBox
	Public WithEvents _TextAxisName_0 As System.Windows.Forms.TextBox
	Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
	Public WithEvents _mRRButton_0 As System.Windows.Forms.Button
	Public WithEvents _mFFButton_0 As System.Windows.Forms.Button
    Public WithEvents _ComboSpeed_0 As System.Windows.Forms.ComboBox
    Public WithEvents _Frame6_0 As System.Windows.Forms.GroupBox
    Public WithEvents _CommandVolt_0 As System.Windows.Forms.Button
    Public WithEvents _TextCurrentVolt_0 As System.Windows.Forms.TextBox
    Public WithEvents _FrameVolt_0 As System.Windows.Forms.GroupBox
    Public WithEvents _CommandStep_0 As System.Windows.Forms.Button
    Public WithEvents _TextStep_0 As System.Windows.Forms.TextBox
    Public WithEvents _FrameStep_0 As System.Windows.Forms.GroupBox
    Public WithEvents _FrameAxis_0 As System.Windows.Forms.GroupBox
    Public WithEvents _TextAxisName_3 As System.Windows.Forms.TextBox
    Public WithEvents _Frame2_3 As System.Windows.Forms.GroupBox
    Public WithEvents _TextCurrentPos_3 As System.Windows.Forms.TextBox
    Public WithEvents _LabelUnit_3 As System.Windows.Forms.Label
    Public WithEvents _Frame3_3 As System.Windows.Forms.GroupBox
    Public WithEvents _ResetButton_3 As System.Windows.Forms.Button
    Public WithEvents _ZeroButton_3 As System.Windows.Forms.Button
    Public WithEvents _StopButton_3 As System.Windows.Forms.Button
    Public WithEvents _ComboSpeed_3 As System.Windows.Forms.ComboBox
    Public WithEvents _mFFButton_3 As System.Windows.Forms.Button
    Public WithEvents _mRRButton_3 As System.Windows.Forms.Button
    Public WithEvents _Frame6_3 As System.Windows.Forms.GroupBox
    Public WithEvents _pRRButton_3 As System.Windows.Forms.Button
    Public WithEvents _pFFButton_3 As System.Windows.Forms.Button
    Public WithEvents _TextPulse_3 As System.Windows.Forms.TextBox
    Public WithEvents _Frame4_3 As System.Windows.Forms.GroupBox
#End Region
End Class
