Partial Class AxisCtlForm
    Inherits System.Windows.Forms.Form
#Region "Windows 窗體設計工具產生的程式碼 "

    Public WithEvents _TextPulse_1 As System.Windows.Forms.TextBox
    Public WithEvents _Frame4_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextSpeed_1 As System.Windows.Forms.TextBox
    Public WithEvents _Frame5_1 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionOpen_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionClose_1 As System.Windows.Forms.RadioButton
    Public WithEvents _FrameOpenClose_1 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame7_1 As System.Windows.Forms.GroupBox
    Public WithEvents _JOGpOption_1 As System.Windows.Forms.RadioButton
    Public WithEvents _JOGButton_1 As System.Windows.Forms.Button
    Public WithEvents _JOGnOption_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame8_1 As System.Windows.Forms.GroupBox
    Public WithEvents _ReturnOriginButton_1 As System.Windows.Forms.Button
    Public WithEvents _ComboSpeed_1 As System.Windows.Forms.ComboBox
    Public WithEvents _mFFButton_1 As System.Windows.Forms.Button
    Public WithEvents _mRRButton_1 As System.Windows.Forms.Button
    Public WithEvents _Frame6_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextStep_1 As System.Windows.Forms.TextBox
    Public WithEvents _CommandStep_1 As System.Windows.Forms.Button
    Public WithEvents _FrameStep_1 As System.Windows.Forms.GroupBox
    Public WithEvents _TextCurrentVolt_1 As System.Windows.Forms.TextBox
    Public WithEvents _CommandVolt_1 As System.Windows.Forms.Button
    Public WithEvents _FrameVolt_1 As System.Windows.Forms.GroupBox
    Public WithEvents _FrameAxis_1 As System.Windows.Forms.GroupBox
    Public WithEvents EndButton As System.Windows.Forms.Button
    Public WithEvents LabelErr As System.Windows.Forms.Label
#End Region
End Class
