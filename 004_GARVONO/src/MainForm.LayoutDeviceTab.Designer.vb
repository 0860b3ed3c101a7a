Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.Mnu_File = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Load = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Tmp1 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_DeviceFile_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_DeviceFile_Load = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Tmp2 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_File_End = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Env = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Env_SGTERM = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Env_SGEMCS = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info_Tmp1 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_Info_Ver = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info_Tmp2 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_Info_Regi = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StartExcel = New System.Windows.Forms.Button
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame1 = New System.Windows.Forms.Panel
        Me.Frame11 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextCntLAN = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Frame18 = New System.Windows.Forms.GroupBox
        Me.TextCntUSB = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Frame17 = New System.Windows.Forms.GroupBox
        Me.TextCntGPIB = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Frame16 = New System.Windows.Forms.GroupBox
        Me.TextCntRS232C = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Frame15 = New System.Windows.Forms.GroupBox
        Me.TextCntEnableSeigyo = New System.Windows.Forms.TextBox
        Me.TextCntSeigyo = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Frame14 = New System.Windows.Forms.GroupBox
        Me.TextCntKeisoku = New System.Windows.Forms.TextBox
        Me.TextCntEnableKeisoku = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Frame13 = New System.Windows.Forms.GroupBox
        Me.TextCntEnableMark = New System.Windows.Forms.TextBox
        Me.TextCntMark = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.CommandAdd = New System.Windows.Forms.Button
        Me.CommandDel = New System.Windows.Forms.Button
        Me.CommandSet = New System.Windows.Forms.Button
        Me.CommandTerm = New System.Windows.Forms.Button
        Me.CommandCtl = New System.Windows.Forms.Button
        Me.CommandClear = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.Panel
        Me.ComboFuncMain = New System.Windows.Forms.ComboBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.CommandEnd = New System.Windows.Forms.Button
        Me.FrameProgInfo = New System.Windows.Forms.GroupBox
        Me.LabelDay = New System.Windows.Forms.Label
        Me.LabelInfo = New System.Windows.Forms.Label
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.CommandEnd2 = New System.Windows.Forms.Button
        Me.StopMes = New System.Windows.Forms.Button
        Me.StartMes = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._OptionForm_0 = New System.Windows.Forms.RadioButton
        Me._OptionForm_1 = New System.Windows.Forms.RadioButton
        Me._OptionForm_2 = New System.Windows.Forms.RadioButton
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.TextFile = New System.Windows.Forms.TextBox
        Me.CommandRefFile = New System.Windows.Forms.Button
        Me.LabelMesTitle = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.Panel
        Me.AddCommand = New System.Windows.Forms.Button
        Me.CommandEnv = New System.Windows.Forms.Button
        Me._FrameInfo_0 = New System.Windows.Forms.GroupBox
        Me.Frame12 = New System.Windows.Forms.GroupBox
        Me.TextMesNum = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.FrameTrgIO = New System.Windows.Forms.GroupBox
        Me.ShapeIO = New System.Windows.Forms.PictureBox
        Me.ShapeTrg = New System.Windows.Forms.PictureBox
        Me.TextIO = New System.Windows.Forms.TextBox
        Me._Label3_0 = New System.Windows.Forms.Label
        Me._LabelIO_0 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me._TextMove_0 = New System.Windows.Forms.TextBox
        Me._TextPitch_0 = New System.Windows.Forms.TextBox
        Me._TextSpeed_0 = New System.Windows.Forms.TextBox
        Me._TextSpeed_1 = New System.Windows.Forms.TextBox
        Me._TextMove_1 = New System.Windows.Forms.TextBox
        Me._TextSpeed_2 = New System.Windows.Forms.TextBox
        Me._TextMove_2 = New System.Windows.Forms.TextBox
        Me._TextPitch_1 = New System.Windows.Forms.TextBox
        Me._TextPitch_2 = New System.Windows.Forms.TextBox
        Me._TextSpeed_3 = New System.Windows.Forms.TextBox
        Me._TextMove_3 = New System.Windows.Forms.TextBox
        Me._TextPitch_3 = New System.Windows.Forms.TextBox
        Me._LabelCont1_0 = New System.Windows.Forms.Label
        Me._LabelCont1_1 = New System.Windows.Forms.Label
        Me._LabelCont1_2 = New System.Windows.Forms.Label
        Me._LabelCont1_3 = New System.Windows.Forms.Label
        Me._LabelSpd_0 = New System.Windows.Forms.Label
        Me._LabelMove_0 = New System.Windows.Forms.Label
        Me._LabelPitch_0 = New System.Windows.Forms.Label
        Me._LabelSpd_1 = New System.Windows.Forms.Label
        Me._LabelMove_1 = New System.Windows.Forms.Label
        Me._LabelSpd_2 = New System.Windows.Forms.Label
        Me._LabelMove_2 = New System.Windows.Forms.Label
        Me._LabelPitch_1 = New System.Windows.Forms.Label
        Me._LabelPitch_2 = New System.Windows.Forms.Label
        Me._LabelSpd_3 = New System.Windows.Forms.Label
        Me._LabelMove_3 = New System.Windows.Forms.Label
        Me._LabelPitch_3 = New System.Windows.Forms.Label
        Me.DelCommand = New System.Windows.Forms.Button
        Me.ClearCommand = New System.Windows.Forms.Button
        Me._FrameInfo_2 = New System.Windows.Forms.GroupBox
        Me.TextSeigyo = New System.Windows.Forms.TextBox
        Me.TextKakunin = New System.Windows.Forms.TextBox
        Me.TextTaiki = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Frame10 = New System.Windows.Forms.Panel
        Me.ComboFunc = New System.Windows.Forms.ComboBox
        Me.CommandStage = New System.Windows.Forms.Button
        Me.Frame6 = New System.Windows.Forms.Panel
        Me.TextCnt = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ListViewUse = New System.Windows.Forms.ListView
        Me._FrameInfo_1 = New System.Windows.Forms.GroupBox
        Me.Frame9 = New System.Windows.Forms.GroupBox
        Me.TextDummy = New System.Windows.Forms.TextBox
        Me.TextReTryS = New System.Windows.Forms.TextBox
        Me.TextReTryNum = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.TextEditLength = New System.Windows.Forms.TextBox
        Me.TextEditStart = New System.Windows.Forms.TextBox
        Me.TextDataEdit = New System.Windows.Forms.TextBox
        Me.TextDataDiv = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextSokutei = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._FrameInfo_3 = New System.Windows.Forms.GroupBox
        Me.LabelMsg = New System.Windows.Forms.Label
        Me.LabelMesCnt = New System.Windows.Forms.Label
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.CommandEnd3 = New System.Windows.Forms.Button
        Me.FrameExcel = New System.Windows.Forms.Panel
        Me.Frame19 = New System.Windows.Forms.GroupBox
        Me.CmdSaveFileRef = New System.Windows.Forms.Button
        Me.TxtSaveFile = New System.Windows.Forms.TextBox
        Me.Frame24 = New System.Windows.Forms.GroupBox
        Me.ListMeasDev = New System.Windows.Forms.ListBox
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdDefault = New System.Windows.Forms.Button
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me._OptSave_2 = New System.Windows.Forms.RadioButton
        Me._OptSave_1 = New System.Windows.Forms.RadioButton
        Me._OptSave_0 = New System.Windows.Forms.RadioButton
        Me.CmdExcelClear = New System.Windows.Forms.Button
        Me.Frame23 = New System.Windows.Forms.GroupBox
        Me.CmbFGridT = New System.Windows.Forms.ComboBox
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.Frame22 = New System.Windows.Forms.GroupBox
        Me._OptClearStartPos_1 = New System.Windows.Forms.RadioButton
        Me._OptClearStartPos_0 = New System.Windows.Forms.RadioButton
        Me.ChkDispErrMsg = New System.Windows.Forms.CheckBox
        Me.ChkInstStartMsg = New System.Windows.Forms.CheckBox
        Me.ChkReturnStartPos = New System.Windows.Forms.CheckBox
        Me.ChkMultiSheet = New System.Windows.Forms.CheckBox
        Me.CmdInstFileRef = New System.Windows.Forms.Button
        Me.TxtInstFile = New System.Windows.Forms.TextBox
        Me.LblClearStartPos = New System.Windows.Forms.Label
        Me.Frame21 = New System.Windows.Forms.GroupBox
        Me.TxtComment = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Frame20 = New System.Windows.Forms.GroupBox
        Me.CmbDevList = New System.Windows.Forms.ComboBox
        Me.CmdDevSet = New System.Windows.Forms.Button
        Me.FrameMarkDev = New System.Windows.Forms.GroupBox
        Me.CmbMarkDev = New System.Windows.Forms.ComboBox
        Me.TxtMark = New System.Windows.Forms.TextBox
        Me.TxtNoMark = New System.Windows.Forms.TextBox
        Me.LblMarkDev = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Frame25 = New System.Windows.Forms.GroupBox
        Me.CmbMeasType = New System.Windows.Forms.ComboBox
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.LabelSt = New System.Windows.Forms.Label
        Me.Frame3_Term = New System.Windows.Forms.GroupBox
        Me.CmdListRun = New System.Windows.Forms.Button
        Me.CmdStepRun = New System.Windows.Forms.Button
        Me.CmdProgramRun = New System.Windows.Forms.Button
        Me.Frame2_Term = New System.Windows.Forms.GroupBox
        Me.CmdRunTestStop = New System.Windows.Forms.Button
        Me.CmdRunTest = New System.Windows.Forms.Button
        Me.CommandEnd4 = New System.Windows.Forms.Button
        Me.Frame11_Term = New System.Windows.Forms.GroupBox
        Me.CmdSpeedUp = New System.Windows.Forms.Button
        Me.DGVSheet = New System.Windows.Forms.DataGridView
        Me.DGVSheet_CL1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVSheet_CL2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVSheet_CL3 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.CmdGridSheetClear = New System.Windows.Forms.Button
        Me.CmdGetSheet = New System.Windows.Forms.Button
        Me.Frame5_Term = New System.Windows.Forms.GroupBox
        Me.CmdRefInstBook = New System.Windows.Forms.Button
        Me.TxtInstBook = New System.Windows.Forms.TextBox
        Me.FramSheetAll = New System.Windows.Forms.GroupBox
        Me.FramSheetAllOut = New System.Windows.Forms.GroupBox
        Me.TxtOutSheet = New System.Windows.Forms.TextBox
        Me.CmdRefOutBook = New System.Windows.Forms.Button
        Me.TxtOutBook = New System.Windows.Forms.TextBox
        Me.LblSheetAllSheet = New System.Windows.Forms.Label
        Me.LblSheetAllBook = New System.Windows.Forms.Label
        Me.CmbDevice = New System.Windows.Forms.ComboBox
        Me.CmbIOType = New System.Windows.Forms.ComboBox
        Me.Label1_Term = New System.Windows.Forms.Label
        Me.Label19_Term = New System.Windows.Forms.Label
        Me.LblFramSheetAll = New System.Windows.Forms.Label
        Me.FramRange = New System.Windows.Forms.GroupBox
        Me.DGVGrid = New System.Windows.Forms.DataGridView
        Me.DGVGrid_CL1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVGrid_CL2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVGrid_CL3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVGrid_CL4 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVGrid_CL5 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DGVGrid_CL6 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVGrid_CL7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CmdGridClear = New System.Windows.Forms.Button
        Me.LblFramRange = New System.Windows.Forms.Label
        Me.FramCell = New System.Windows.Forms.GroupBox
        Me.Frame13_Term = New System.Windows.Forms.GroupBox
        Me.Label10_Term = New System.Windows.Forms.Label
        Me.Label11_Term = New System.Windows.Forms.Label
        Me.LblFormatWait = New System.Windows.Forms.Label
        Me.LblFormatWaitEx = New System.Windows.Forms.Label
        Me.Frame14_Term = New System.Windows.Forms.GroupBox
        Me.LblFormatCommEx = New System.Windows.Forms.Label
        Me.LblFormatComm = New System.Windows.Forms.Label
        Me.Label5_Term = New System.Windows.Forms.Label
        Me.Label6_Term = New System.Windows.Forms.Label
        Me.Frame15_Term = New System.Windows.Forms.GroupBox
        Me.LblFormatWaitUntilEx = New System.Windows.Forms.Label
        Me.LblFormatWaitUntil = New System.Windows.Forms.Label
        Me.Label9_Term = New System.Windows.Forms.Label
        Me.Label12_Term = New System.Windows.Forms.Label
        Me.LblFramCellInfo = New System.Windows.Forms.Label
        Me.CDlOpen = New System.Windows.Forms.OpenFileDialog
        Me.CDlSave = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort3 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort4 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort5 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort6 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort7 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort8 = New System.IO.Ports.SerialPort(Me.components)
        Me.PasswordProtect1 = New Newtone.ProtectKit.Win.PasswordProtect(Me.components)
        Me.FramRange_xxx = New System.Windows.Forms.GroupBox
        Me.DGVGrid_xxx = New System.Windows.Forms.DataGridView
        Me.DGVGrid_CL1_xxx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVGrid_CL2_xxx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVGrid_CL3_xxx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVGrid_CL4_xxx = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVGrid_CL5_xxx = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DGVGrid_CL6_xxx = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DGVGrid_CL7_xxx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CmdGridClear_xxx = New System.Windows.Forms.Button
        Me.LblFramRange_xxx = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DGVSheet_xxx = New System.Windows.Forms.DataGridView
        Me.DGVSheet_CL1_xxx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVSheet_CL2_xxx = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVSheet_CL3_xxx = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.CmdGridSheetClear_xxx = New System.Windows.Forms.Button
        Me.CmdGetSheet_xxx = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CmdRefInstBook_xxx = New System.Windows.Forms.Button
        Me.TxtInstBook_xxx = New System.Windows.Forms.TextBox
        Me.FramSheetAll_xxx = New System.Windows.Forms.GroupBox
        Me.FramSheetAllOut_xxx = New System.Windows.Forms.GroupBox
        Me.TxtOutSheet_xxx = New System.Windows.Forms.TextBox
        Me.CmdRefOutBook_xxx = New System.Windows.Forms.Button
        Me.TxtOutBook_xxx = New System.Windows.Forms.TextBox
        Me.LblSheetAllSheet_xxx = New System.Windows.Forms.Label
        Me.LblSheetAllBook_xxx = New System.Windows.Forms.Label
        Me.CmbDevice_xxx = New System.Windows.Forms.ComboBox
        Me.CmbIOType_xxx = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.LblFramSheetAll_xxx = New System.Windows.Forms.Label
        Me.FramCell_xxx = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.LblFormatWait_xxx = New System.Windows.Forms.Label
        Me.LblFormatWaitEx_xxx = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LblFormatCommEx_xxx = New System.Windows.Forms.Label
        Me.LblFormatComm_xxx = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.LblFormatWaitUntilEx_xxx = New System.Windows.Forms.Label
        Me.LblFormatWaitUntil_xxx = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.LblFramCellInfo_xxx = New System.Windows.Forms.Label
        Me.CDlColor = New System.Windows.Forms.ColorDialog
        Me.PasswordProtectLCES = New Newtone.ProtectKit.Win.PasswordProtect(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame18.SuspendLayout()
        Me.Frame17.SuspendLayout()
        Me.Frame16.SuspendLayout()
        Me.Frame15.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.FrameProgInfo.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._FrameInfo_0.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.FrameTrgIO.SuspendLayout()
        CType(Me.ShapeIO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShapeTrg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._FrameInfo_2.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me._FrameInfo_1.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.FrameExcel.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me.Frame24.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame23.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame22.SuspendLayout()
        Me.Frame21.SuspendLayout()
        Me.Frame20.SuspendLayout()
        Me.FrameMarkDev.SuspendLayout()
        Me.Frame25.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me.Frame3_Term.SuspendLayout()
        Me.Frame2_Term.SuspendLayout()
        Me.Frame11_Term.SuspendLayout()
        CType(Me.DGVSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5_Term.SuspendLayout()
        Me.FramSheetAll.SuspendLayout()
        Me.FramSheetAllOut.SuspendLayout()
        Me.FramRange.SuspendLayout()
        CType(Me.DGVGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramCell.SuspendLayout()
        Me.Frame13_Term.SuspendLayout()
        Me.Frame14_Term.SuspendLayout()
        Me.Frame15_Term.SuspendLayout()
        Me.FramRange_xxx.SuspendLayout()
        CType(Me.DGVGrid_xxx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGVSheet_xxx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.FramSheetAll_xxx.SuspendLayout()
        Me.FramSheetAllOut_xxx.SuspendLayout()
        Me.FramCell_xxx.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_File, Me.Mnu_Env, Me.Mnu_Info})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(598, 26)
        Me.MainMenu1.TabIndex = 164
        '
        'Mnu_File
        '
        Me.Mnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_File_Save, Me.Mnu_File_Load, Me.Mnu_File_Tmp1, Me.Mnu_DeviceFile_Save, Me.Mnu_DeviceFile_Load, Me.Mnu_File_Tmp2, Me.Mnu_File_End})
        Me.Mnu_File.Name = "Mnu_File"
        Me.Mnu_File.Size = New System.Drawing.Size(68, 22)
        Me.Mnu_File.Text = "ファイル"
        '
        'Mnu_File_Save
        '
        Me.Mnu_File_Save.Name = "Mnu_File_Save"
        Me.Mnu_File_Save.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_File_Save.Text = "設定ファイルの保存"
        '
        'Mnu_File_Load
        '
        Me.Mnu_File_Load.Name = "Mnu_File_Load"
        Me.Mnu_File_Load.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_File_Load.Text = "設定ファイルの読込"
        '
        'Mnu_File_Tmp1
        '
        Me.Mnu_File_Tmp1.Name = "Mnu_File_Tmp1"
        Me.Mnu_File_Tmp1.Size = New System.Drawing.Size(181, 6)
        '
        'Mnu_DeviceFile_Save
        '
        Me.Mnu_DeviceFile_Save.Name = "Mnu_DeviceFile_Save"
        Me.Mnu_DeviceFile_Save.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_DeviceFile_Save.Text = "装置ファイルの保存"
        '
        'Mnu_DeviceFile_Load
        '
        Me.Mnu_DeviceFile_Load.Name = "Mnu_DeviceFile_Load"
        Me.Mnu_DeviceFile_Load.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_DeviceFile_Load.Text = "装置ファイルの読込"
        '
        'Mnu_File_Tmp2
        '
        Me.Mnu_File_Tmp2.Name = "Mnu_File_Tmp2"
        Me.Mnu_File_Tmp2.Size = New System.Drawing.Size(181, 6)
        '
        'Mnu_File_End
        '
        Me.Mnu_File_End.Name = "Mnu_File_End"
        Me.Mnu_File_End.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_File_End.Text = "終了"
        '
        'Mnu_Env
        '
        Me.Mnu_Env.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Env_SGTERM, Me.Mnu_Env_SGEMCS})
        Me.Mnu_Env.Name = "Mnu_Env"
        Me.Mnu_Env.Size = New System.Drawing.Size(68, 22)
        Me.Mnu_Env.Text = "動作環境"
        '
        'Mnu_Env_SGTERM
        '
        Me.Mnu_Env_SGTERM.Name = "Mnu_Env_SGTERM"
        Me.Mnu_Env_SGTERM.Size = New System.Drawing.Size(219, 22)
        Me.Mnu_Env_SGTERM.Text = "ターミナル指示計測"
        '
        'Mnu_Env_SGEMCS
        '
        Me.Mnu_Env_SGEMCS.Name = "Mnu_Env_SGEMCS"
        Me.Mnu_Env_SGEMCS.Size = New System.Drawing.Size(219, 22)
        Me.Mnu_Env_SGEMCS.Text = "プログラム/Excel指示計測"
        '
        'Mnu_Info
        '
        Me.Mnu_Info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Info_Help, Me.Mnu_Info_Tmp1, Me.Mnu_Info_Ver, Me.Mnu_Info_Tmp2, Me.Mnu_Info_Regi})
        Me.Mnu_Info.Name = "Mnu_Info"
        Me.Mnu_Info.Size = New System.Drawing.Size(44, 22)
        Me.Mnu_Info.Text = "情報"
        '
        'Mnu_Info_Help
        '
        Me.Mnu_Info_Help.Name = "Mnu_Info_Help"
        Me.Mnu_Info_Help.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Info_Help.Text = "ヘルプ"
        Me.Mnu_Info_Help.Visible = False
        '
        'Mnu_Info_Tmp1
        '
        Me.Mnu_Info_Tmp1.Name = "Mnu_Info_Tmp1"
        Me.Mnu_Info_Tmp1.Size = New System.Drawing.Size(133, 6)
        Me.Mnu_Info_Tmp1.Visible = False
        '
        'Mnu_Info_Ver
        '
        Me.Mnu_Info_Ver.Name = "Mnu_Info_Ver"
        Me.Mnu_Info_Ver.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Info_Ver.Text = "バージョン"
        '
        'Mnu_Info_Tmp2
        '
        Me.Mnu_Info_Tmp2.Name = "Mnu_Info_Tmp2"
        Me.Mnu_Info_Tmp2.Size = New System.Drawing.Size(133, 6)
        '
        'Mnu_Info_Regi
        '
        Me.Mnu_Info_Regi.Name = "Mnu_Info_Regi"
        Me.Mnu_Info_Regi.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Info_Regi.Text = "登録"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'StartExcel
        '
        Me.StartExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StartExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartExcel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartExcel.Location = New System.Drawing.Point(254, 446)
        Me.StartExcel.Name = "StartExcel"
        Me.StartExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartExcel.Size = New System.Drawing.Size(82, 40)
        Me.StartExcel.TabIndex = 91
        Me.StartExcel.Text = "計測開始"
        Me.StartExcel.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(0, 24)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(598, 539)
        Me.SSTab1.TabIndex = 1
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage0.Controls.Add(Me.CommandEnd)
        Me._SSTab1_TabPage0.Controls.Add(Me.FrameProgInfo)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(590, 513)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "機器の登録"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Frame11)
        Me.Frame1.Controls.Add(Me.CommandAdd)
        Me.Frame1.Controls.Add(Me.CommandDel)
        Me.Frame1.Controls.Add(Me.CommandSet)
        Me.Frame1.Controls.Add(Me.CommandTerm)
        Me.Frame1.Controls.Add(Me.CommandCtl)
        Me.Frame1.Controls.Add(Me.CommandClear)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.ListView1)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(589, 431)
        Me.Frame1.TabIndex = 2
        Me.Frame1.Text = "Frame1"
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.GroupBox1)
        Me.Frame11.Controls.Add(Me.Frame18)
        Me.Frame11.Controls.Add(Me.Frame17)
        Me.Frame11.Controls.Add(Me.Frame16)
        Me.Frame11.Controls.Add(Me.Frame15)
        Me.Frame11.Controls.Add(Me.Frame14)
        Me.Frame11.Controls.Add(Me.Frame13)
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(418, -6)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(169, 388)
        Me.Frame11.TabIndex = 98
        Me.Frame11.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.TextCntLAN)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 342)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(153, 39)
        Me.GroupBox1.TabIndex = 122
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LAN"
        '
        'TextCntLAN
        '
        Me.TextCntLAN.AcceptsReturn = True
        Me.TextCntLAN.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntLAN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntLAN.Enabled = False
        Me.TextCntLAN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntLAN.Location = New System.Drawing.Point(86, 14)
        Me.TextCntLAN.MaxLength = 0
        Me.TextCntLAN.Name = "TextCntLAN"
        Me.TextCntLAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntLAN.Size = New System.Drawing.Size(53, 19)
        Me.TextCntLAN.TabIndex = 121
        Me.TextCntLAN.Text = "---"
        Me.TextCntLAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(10, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(69, 13)
        Me.Label28.TabIndex = 122
        Me.Label28.Text = "接続数："
        '
        'Frame18
        '
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.TextCntUSB)
        Me.Frame18.Controls.Add(Me.Label24)
        Me.Frame18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame18.Location = New System.Drawing.Point(8, 298)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame18.Size = New System.Drawing.Size(153, 39)
        Me.Frame18.TabIndex = 120
        Me.Frame18.TabStop = False
        Me.Frame18.Text = "USB"
        '
        'TextCntUSB
        '
        Me.TextCntUSB.AcceptsReturn = True
        Me.TextCntUSB.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntUSB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntUSB.Enabled = False
        Me.TextCntUSB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntUSB.Location = New System.Drawing.Point(86, 14)
        Me.TextCntUSB.MaxLength = 0
        Me.TextCntUSB.Name = "TextCntUSB"
        Me.TextCntUSB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntUSB.Size = New System.Drawing.Size(53, 19)
        Me.TextCntUSB.TabIndex = 121
        Me.TextCntUSB.Text = "---"
        Me.TextCntUSB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(10, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(69, 13)
        Me.Label24.TabIndex = 122
        Me.Label24.Text = "接続数："
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me.TextCntGPIB)
        Me.Frame17.Controls.Add(Me.Label23)
        Me.Frame17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame17.Location = New System.Drawing.Point(8, 254)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame17.Size = New System.Drawing.Size(153, 39)
        Me.Frame17.TabIndex = 117
        Me.Frame17.TabStop = False
        Me.Frame17.Text = "GPIB"
        '
        'TextCntGPIB
        '
        Me.TextCntGPIB.AcceptsReturn = True
        Me.TextCntGPIB.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntGPIB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntGPIB.Enabled = False
        Me.TextCntGPIB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntGPIB.Location = New System.Drawing.Point(86, 14)
        Me.TextCntGPIB.MaxLength = 0
        Me.TextCntGPIB.Name = "TextCntGPIB"
        Me.TextCntGPIB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntGPIB.Size = New System.Drawing.Size(53, 19)
        Me.TextCntGPIB.TabIndex = 118
        Me.TextCntGPIB.Text = "---"
        Me.TextCntGPIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(10, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 119
        Me.Label23.Text = "接続数："
        '
        'Frame16
        '
        Me.Frame16.BackColor = System.Drawing.SystemColors.Control
        Me.Frame16.Controls.Add(Me.TextCntRS232C)
        Me.Frame16.Controls.Add(Me.Label21)
        Me.Frame16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame16.Location = New System.Drawing.Point(8, 210)
        Me.Frame16.Name = "Frame16"
        Me.Frame16.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame16.Size = New System.Drawing.Size(153, 39)
        Me.Frame16.TabIndex = 114
        Me.Frame16.TabStop = False
        Me.Frame16.Text = "RS232C"
        '
        'TextCntRS232C
        '
        Me.TextCntRS232C.AcceptsReturn = True
        Me.TextCntRS232C.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntRS232C.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntRS232C.Enabled = False
        Me.TextCntRS232C.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntRS232C.Location = New System.Drawing.Point(88, 14)
        Me.TextCntRS232C.MaxLength = 0
        Me.TextCntRS232C.Name = "TextCntRS232C"
        Me.TextCntRS232C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntRS232C.Size = New System.Drawing.Size(53, 19)
        Me.TextCntRS232C.TabIndex = 116
        Me.TextCntRS232C.Text = "---"
        Me.TextCntRS232C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(10, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 115
        Me.Label21.Text = "接続数："
        '
        'Frame15
        '
        Me.Frame15.BackColor = System.Drawing.SystemColors.Control
        Me.Frame15.Controls.Add(Me.TextCntEnableSeigyo)
        Me.Frame15.Controls.Add(Me.TextCntSeigyo)
        Me.Frame15.Controls.Add(Me.Label18)
        Me.Frame15.Controls.Add(Me.Label22)
        Me.Frame15.ForeColor = System.Drawing.Color.Blue
        Me.Frame15.Location = New System.Drawing.Point(8, 138)
        Me.Frame15.Name = "Frame15"
        Me.Frame15.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame15.Size = New System.Drawing.Size(153, 59)
        Me.Frame15.TabIndex = 109
        Me.Frame15.TabStop = False
        Me.Frame15.Text = "制御器"
        '
        'TextCntEnableSeigyo
        '
        Me.TextCntEnableSeigyo.AcceptsReturn = True
        Me.TextCntEnableSeigyo.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntEnableSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntEnableSeigyo.Enabled = False
        Me.TextCntEnableSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntEnableSeigyo.Location = New System.Drawing.Point(86, 36)
        Me.TextCntEnableSeigyo.MaxLength = 0
        Me.TextCntEnableSeigyo.Name = "TextCntEnableSeigyo"
        Me.TextCntEnableSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntEnableSeigyo.Size = New System.Drawing.Size(53, 19)
        Me.TextCntEnableSeigyo.TabIndex = 111
        Me.TextCntEnableSeigyo.Text = "---"
        Me.TextCntEnableSeigyo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCntSeigyo
        '
        Me.TextCntSeigyo.AcceptsReturn = True
        Me.TextCntSeigyo.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntSeigyo.Enabled = False
        Me.TextCntSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntSeigyo.Location = New System.Drawing.Point(86, 12)
        Me.TextCntSeigyo.MaxLength = 0
        Me.TextCntSeigyo.Name = "TextCntSeigyo"
        Me.TextCntSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntSeigyo.Size = New System.Drawing.Size(53, 19)
        Me.TextCntSeigyo.TabIndex = 110
        Me.TextCntSeigyo.Text = "---"
        Me.TextCntSeigyo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(10, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(57, 13)
        Me.Label18.TabIndex = 113
        Me.Label18.Text = "登録数："
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 36)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(71, 13)
        Me.Label22.TabIndex = 112
        Me.Label22.Text = "使用可能数："
        '
        'Frame14
        '
        Me.Frame14.BackColor = System.Drawing.SystemColors.Control
        Me.Frame14.Controls.Add(Me.TextCntKeisoku)
        Me.Frame14.Controls.Add(Me.TextCntEnableKeisoku)
        Me.Frame14.Controls.Add(Me.Label17)
        Me.Frame14.Controls.Add(Me.Label20)
        Me.Frame14.ForeColor = System.Drawing.Color.Blue
        Me.Frame14.Location = New System.Drawing.Point(8, 76)
        Me.Frame14.Name = "Frame14"
        Me.Frame14.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame14.Size = New System.Drawing.Size(153, 59)
        Me.Frame14.TabIndex = 104
        Me.Frame14.TabStop = False
        Me.Frame14.Text = "計測器"
        '
        'TextCntKeisoku
        '
        Me.TextCntKeisoku.AcceptsReturn = True
        Me.TextCntKeisoku.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntKeisoku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntKeisoku.Enabled = False
        Me.TextCntKeisoku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntKeisoku.Location = New System.Drawing.Point(86, 12)
        Me.TextCntKeisoku.MaxLength = 0
        Me.TextCntKeisoku.Name = "TextCntKeisoku"
        Me.TextCntKeisoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntKeisoku.Size = New System.Drawing.Size(53, 19)
        Me.TextCntKeisoku.TabIndex = 106
        Me.TextCntKeisoku.Text = "---"
        Me.TextCntKeisoku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCntEnableKeisoku
        '
        Me.TextCntEnableKeisoku.AcceptsReturn = True
        Me.TextCntEnableKeisoku.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntEnableKeisoku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntEnableKeisoku.Enabled = False
        Me.TextCntEnableKeisoku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntEnableKeisoku.Location = New System.Drawing.Point(86, 36)
        Me.TextCntEnableKeisoku.MaxLength = 0
        Me.TextCntEnableKeisoku.Name = "TextCntEnableKeisoku"
        Me.TextCntEnableKeisoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntEnableKeisoku.Size = New System.Drawing.Size(53, 19)
        Me.TextCntEnableKeisoku.TabIndex = 105
        Me.TextCntEnableKeisoku.Text = "---"
        Me.TextCntEnableKeisoku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(10, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(57, 15)
        Me.Label17.TabIndex = 108
        Me.Label17.Text = "登録数："
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(71, 13)
        Me.Label20.TabIndex = 107
        Me.Label20.Text = "使用可能数："
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.TextCntEnableMark)
        Me.Frame13.Controls.Add(Me.TextCntMark)
        Me.Frame13.Controls.Add(Me.Label19)
        Me.Frame13.Controls.Add(Me.Label16)
        Me.Frame13.ForeColor = System.Drawing.Color.Blue
        Me.Frame13.Location = New System.Drawing.Point(8, 14)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(153, 59)
        Me.Frame13.TabIndex = 99
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "コントローラ"
        '
        'TextCntEnableMark
        '
        Me.TextCntEnableMark.AcceptsReturn = True
        Me.TextCntEnableMark.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntEnableMark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntEnableMark.Enabled = False
        Me.TextCntEnableMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntEnableMark.Location = New System.Drawing.Point(86, 34)
        Me.TextCntEnableMark.MaxLength = 0
        Me.TextCntEnableMark.Name = "TextCntEnableMark"
        Me.TextCntEnableMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntEnableMark.Size = New System.Drawing.Size(53, 19)
        Me.TextCntEnableMark.TabIndex = 103
        Me.TextCntEnableMark.Text = "---"
        Me.TextCntEnableMark.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCntMark
        '
        Me.TextCntMark.AcceptsReturn = True
        Me.TextCntMark.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntMark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntMark.Enabled = False
        Me.TextCntMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntMark.Location = New System.Drawing.Point(86, 12)
        Me.TextCntMark.MaxLength = 0
        Me.TextCntMark.Name = "TextCntMark"
        Me.TextCntMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntMark.Size = New System.Drawing.Size(53, 19)
        Me.TextCntMark.TabIndex = 102
        Me.TextCntMark.Text = "---"
        Me.TextCntMark.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "使用可能数："
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(10, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "登録数："
        '
        'CommandAdd
        '
        Me.CommandAdd.BackColor = System.Drawing.Color.White
        Me.CommandAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandAdd.Image = CType(resources.GetObject("CommandAdd.Image"), System.Drawing.Image)
        Me.CommandAdd.Location = New System.Drawing.Point(16, 384)
        Me.CommandAdd.Name = "CommandAdd"
        Me.CommandAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandAdd.Size = New System.Drawing.Size(49, 43)
        Me.CommandAdd.TabIndex = 10
        Me.CommandAdd.Text = "追加"
        Me.CommandAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandAdd.UseVisualStyleBackColor = False
        '
        'CommandDel
        '
        Me.CommandDel.BackColor = System.Drawing.Color.White
        Me.CommandDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandDel.Image = CType(resources.GetObject("CommandDel.Image"), System.Drawing.Image)
        Me.CommandDel.Location = New System.Drawing.Point(74, 384)
        Me.CommandDel.Name = "CommandDel"
        Me.CommandDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandDel.Size = New System.Drawing.Size(49, 43)
        Me.CommandDel.TabIndex = 9
        Me.CommandDel.Text = "削除"
        Me.CommandDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandDel.UseVisualStyleBackColor = False
        '
        'CommandSet
        '
        Me.CommandSet.BackColor = System.Drawing.Color.White
        Me.CommandSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSet.Image = CType(resources.GetObject("CommandSet.Image"), System.Drawing.Image)
        Me.CommandSet.Location = New System.Drawing.Point(190, 384)
        Me.CommandSet.Name = "CommandSet"
        Me.CommandSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSet.Size = New System.Drawing.Size(49, 43)
        Me.CommandSet.TabIndex = 8
        Me.CommandSet.Text = "設定"
        Me.CommandSet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandSet.UseVisualStyleBackColor = False
        '
        'CommandTerm
        '
        Me.CommandTerm.BackColor = System.Drawing.Color.White
        Me.CommandTerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandTerm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandTerm.Image = CType(resources.GetObject("CommandTerm.Image"), System.Drawing.Image)
        Me.CommandTerm.Location = New System.Drawing.Point(328, 384)
        Me.CommandTerm.Name = "CommandTerm"
        Me.CommandTerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandTerm.Size = New System.Drawing.Size(49, 43)
        Me.CommandTerm.TabIndex = 7
        Me.CommandTerm.Text = "ﾀｰﾐﾅﾙ"
        Me.CommandTerm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandTerm.UseVisualStyleBackColor = False
        '
        'CommandCtl
        '
        Me.CommandCtl.BackColor = System.Drawing.Color.White
        Me.CommandCtl.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandCtl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandCtl.Image = CType(resources.GetObject("CommandCtl.Image"), System.Drawing.Image)
        Me.CommandCtl.Location = New System.Drawing.Point(270, 384)
        Me.CommandCtl.Name = "CommandCtl"
        Me.CommandCtl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandCtl.Size = New System.Drawing.Size(49, 43)
        Me.CommandCtl.TabIndex = 6
        Me.CommandCtl.Text = "操作"
        Me.CommandCtl.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandCtl.UseVisualStyleBackColor = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
#End Region
End Class
