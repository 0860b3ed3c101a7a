<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphicAxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows Form デザイナで必要です。
		InitializeComponent()
		TextCurrentPos = New System.Windows.Forms.TextBox() {_TextCurrentPos_0, _TextCurrentPos_1, _TextCurrentPos_2}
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
	'Windows Form デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuFileLoad As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents CmdExit As System.Windows.Forms.Button
	Public CDlFileOpen As System.Windows.Forms.OpenFileDialog
	Public CDlFileSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents _OptZoom_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_2 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_3 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_4 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_5 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_6 As System.Windows.Forms.RadioButton
	Public WithEvents _OptZoom_7 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CmdAreaCenter As System.Windows.Forms.Button
	Public WithEvents CmdAreaLeft As System.Windows.Forms.Button
	Public WithEvents CmdAreaRight As System.Windows.Forms.Button
	Public WithEvents CmdAreaDown As System.Windows.Forms.Button
	Public WithEvents CmdAreaUp As System.Windows.Forms.Button
	Public WithEvents _TextCurrentPos_2 As System.Windows.Forms.TextBox
	Public WithEvents _CmdReset_2 As System.Windows.Forms.Button
	Public WithEvents _CmdROrg_2 As System.Windows.Forms.Button
	Public WithEvents _CmdReturnOrg_2 As System.Windows.Forms.Button
	Public WithEvents _FrameCtl_2 As System.Windows.Forms.GroupBox
	Public WithEvents CmbSpeed As System.Windows.Forms.ComboBox
	Public WithEvents _CmdReturnOrg_1 As System.Windows.Forms.Button
	Public WithEvents _CmdROrg_1 As System.Windows.Forms.Button
	Public WithEvents _CmdReset_1 As System.Windows.Forms.Button
	Public WithEvents _TextCurrentPos_1 As System.Windows.Forms.TextBox
	Public WithEvents _FrameCtl_1 As System.Windows.Forms.GroupBox
	Public WithEvents _TextCurrentPos_0 As System.Windows.Forms.TextBox
	Public WithEvents _CmdReset_0 As System.Windows.Forms.Button
	Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
#End Region 
	Private d_ListNum As Short
	Private CtlNum As Short
	Private CommIF As Short
	Private CommNo As Short
	Private AxisCnt As Short
	Private CommObj As Object
	Private Mark_Type As Short
	Private MovePulse(7) As Double
	Private Acc_Flg As Boolean
	Private StepVal As Integer
	Private mFRValue(7) As Double
	Private Dsp_Err As Boolean
	Public TextCurrentPos() As System.Windows.Forms.TextBox
	Private AxisControll(3) As Object
	Private AllAxisControll As Object
	Private FormLoadFlg As Boolean = True
	Private X_forPctAreaZ As Single
	Private OMEC_AllGrp As Short
	Private G_PctArea As System.Drawing.Graphics
	Private G_PctAreaZ As System.Drawing.Graphics
End Class
