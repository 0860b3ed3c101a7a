Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

	Public WithEvents CmbInputMS As System.Windows.Forms.ComboBox
	Public WithEvents CmbInput2XX As System.Windows.Forms.ComboBox
	Public WithEvents TxtInput2XX As System.Windows.Forms.TextBox
	Public WithEvents TxtInput102 As System.Windows.Forms.TextBox
	Public WithEvents CmbInput102 As System.Windows.Forms.ComboBox
	Public WithEvents CmbInputCSG As System.Windows.Forms.ComboBox
	Public WithEvents TxtInputCSG As System.Windows.Forms.TextBox
	Public WithEvents TxtInputMINI As System.Windows.Forms.TextBox
	Public WithEvents CmbInputMINI As System.Windows.Forms.ComboBox
	Public WithEvents TextCmdTimeOut As System.Windows.Forms.TextBox
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents CmbAnsMode As System.Windows.Forms.ComboBox
	Public WithEvents FrameAnsMode As System.Windows.Forms.GroupBox
	Public WithEvents TextStopTimeOut As System.Windows.Forms.TextBox
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
#End Region
End Class
