Partial Class MainForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        '
        'Label25
        '
        Me.Label25.Size = New System.Drawing.Size(73, 17)
        Me.Label25.TabIndex = 128
        Me.Label25.Text = "ｺﾒﾝﾄ文字列"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame25
        '
        Me.Frame25.BackColor = System.Drawing.SystemColors.Control
        Me.Frame25.Controls.Add(Me.CmbMeasType)
        Me.Frame25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame25.Location = New System.Drawing.Point(8, 358)
        Me.Frame25.Name = "Frame25"
        Me.Frame25.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame25.Size = New System.Drawing.Size(145, 36)
        Me.Frame25.TabIndex = 126
        Me.Frame25.TabStop = False
        '
        'CmbMeasType
        '
        Me.CmbMeasType.BackColor = System.Drawing.SystemColors.Window
        Me.CmbMeasType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbMeasType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMeasType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbMeasType.Items.AddRange(New Object() {"通常計測", "ステップ計測"})
        Me.CmbMeasType.Location = New System.Drawing.Point(8, 11)
        Me.CmbMeasType.Name = "CmbMeasType"
        Me.CmbMeasType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbMeasType.Size = New System.Drawing.Size(129, 20)
        Me.CmbMeasType.TabIndex = 153
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage3.Controls.Add(Me.LabelSt)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame3_Term)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame2_Term)
        Me._SSTab1_TabPage3.Controls.Add(Me.CommandEnd4)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame11_Term)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame5_Term)
        Me._SSTab1_TabPage3.Controls.Add(Me.FramSheetAll)
        Me._SSTab1_TabPage3.Controls.Add(Me.FramRange)
        Me._SSTab1_TabPage3.Controls.Add(Me.FramCell)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(590, HELP_MULTIKEY)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "ターミナル指示計測"
        '
        'LabelSt
        '
        Me.LabelSt.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSt.Location = New System.Drawing.Point(72, 480)
        Me.LabelSt.Name = "LabelSt"
        Me.LabelSt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSt.Size = New System.Drawing.Size(338, 22)
        Me.LabelSt.TabIndex = 131
        Me.LabelSt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame3_Term
        '
        Me.Frame3_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3_Term.Controls.Add(Me.CmdListRun)
        Me.Frame3_Term.Controls.Add(Me.CmdStepRun)
        Me.Frame3_Term.Controls.Add(Me.CmdProgramRun)
        Me.Frame3_Term.ForeColor = System.Drawing.Color.Blue
        Me.Frame3_Term.Location = New System.Drawing.Point(210, 416)
        Me.Frame3_Term.Name = "Frame3_Term"
        Me.Frame3_Term.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3_Term.Size = New System.Drawing.Size(286, 55)
        Me.Frame3_Term.TabIndex = 130
        Me.Frame3_Term.TabStop = False
        Me.Frame3_Term.Text = "実行"
        '
        'CmdListRun
        '
        Me.CmdListRun.BackColor = System.Drawing.SystemColors.Control
        Me.CmdListRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdListRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdListRun.Location = New System.Drawing.Point(193, 18)
        Me.CmdListRun.Name = "CmdListRun"
        Me.CmdListRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdListRun.Size = New System.Drawing.Size(86, 25)
        Me.CmdListRun.TabIndex = 51
        Me.CmdListRun.Text = "リスト実行"
        Me.CmdListRun.UseVisualStyleBackColor = False
        '
        'CmdStepRun
        '
        Me.CmdStepRun.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStepRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStepRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStepRun.Location = New System.Drawing.Point(101, 18)
        Me.CmdStepRun.Name = "CmdStepRun"
        Me.CmdStepRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStepRun.Size = New System.Drawing.Size(86, 25)
        Me.CmdStepRun.TabIndex = 50
        Me.CmdStepRun.Text = "ステップ実行"
        Me.CmdStepRun.UseVisualStyleBackColor = False
        '
        'CmdProgramRun
        '
        Me.CmdProgramRun.BackColor = System.Drawing.SystemColors.Control
        Me.CmdProgramRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdProgramRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdProgramRun.Location = New System.Drawing.Point(8, 18)
        Me.CmdProgramRun.Name = "CmdProgramRun"
        Me.CmdProgramRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdProgramRun.Size = New System.Drawing.Size(87, 25)
        Me.CmdProgramRun.TabIndex = 49
        Me.CmdProgramRun.Text = "ﾌﾟﾛｸﾞﾗﾑ実行"
        Me.CmdProgramRun.UseVisualStyleBackColor = False
        '
        'Frame2_Term
        '
        Me.Frame2_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2_Term.Controls.Add(Me.CmdRunTestStop)
        Me.Frame2_Term.Controls.Add(Me.CmdRunTest)
        Me.Frame2_Term.ForeColor = System.Drawing.Color.Red
        Me.Frame2_Term.Location = New System.Drawing.Point(8, 416)
        Me.Frame2_Term.Name = "Frame2_Term"
        Me.Frame2_Term.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2_Term.Size = New System.Drawing.Size(196, 55)
        Me.Frame2_Term.TabIndex = 129
        Me.Frame2_Term.TabStop = False
        Me.Frame2_Term.Text = "動作テスト"
        '
        'CmdRunTestStop
        '
        Me.CmdRunTestStop.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRunTestStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRunTestStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRunTestStop.Location = New System.Drawing.Point(102, 18)
        Me.CmdRunTestStop.Name = "CmdRunTestStop"
        Me.CmdRunTestStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRunTestStop.Size = New System.Drawing.Size(88, 25)
        Me.CmdRunTestStop.TabIndex = 48
        Me.CmdRunTestStop.Text = "テスト中断"
        Me.CmdRunTestStop.UseVisualStyleBackColor = False
        '
        'CmdRunTest
        '
        Me.CmdRunTest.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRunTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRunTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRunTest.Location = New System.Drawing.Point(7, 18)
        Me.CmdRunTest.Name = "CmdRunTest"
        Me.CmdRunTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRunTest.Size = New System.Drawing.Size(88, 25)
        Me.CmdRunTest.TabIndex = 47
        Me.CmdRunTest.Text = "実行テスト"
        Me.CmdRunTest.UseVisualStyleBackColor = False
        '
        'CommandEnd4
        '
        Me.CommandEnd4.BackColor = System.Drawing.SystemColors.Control
        Me.CommandEnd4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandEnd4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandEnd4.Location = New System.Drawing.Point(505, 426)
        Me.CommandEnd4.Name = "CommandEnd4"
        Me.CommandEnd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandEnd4.Size = New System.Drawing.Size(73, 40)
        Me.CommandEnd4.TabIndex = 128
        Me.CommandEnd4.Text = "終了"
        Me.CommandEnd4.UseVisualStyleBackColor = False
        '
        'Frame11_Term
        '
        Me.Frame11_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11_Term.Controls.Add(Me.CmdSpeedUp)
        Me.Frame11_Term.Controls.Add(Me.DGVSheet)
        Me.Frame11_Term.Controls.Add(Me.CmdGridSheetClear)
        Me.Frame11_Term.Controls.Add(Me.CmdGetSheet)
        Me.Frame11_Term.ForeColor = System.Drawing.Color.Blue
        Me.Frame11_Term.Location = New System.Drawing.Point(8, 91)
        Me.Frame11_Term.Name = "Frame11_Term"
        Me.Frame11_Term.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame11_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11_Term.Size = New System.Drawing.Size(570, 157)
        Me.Frame11_Term.TabIndex = 73
        Me.Frame11_Term.TabStop = False
        Me.Frame11_Term.Text = "指示シート"
        '
        'CmdSpeedUp
        '
        Me.CmdSpeedUp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSpeedUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSpeedUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSpeedUp.Location = New System.Drawing.Point(19, 125)
        Me.CmdSpeedUp.Name = "CmdSpeedUp"
        Me.CmdSpeedUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSpeedUp.Size = New System.Drawing.Size(75, 25)
        Me.CmdSpeedUp.TabIndex = 12
        Me.CmdSpeedUp.Text = "高速化"
        Me.CmdSpeedUp.UseVisualStyleBackColor = False
        '
        'DGVSheet
        '
        Me.DGVSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVSheet_CL1, Me.DGVSheet_CL2, Me.DGVSheet_CL3})
        Me.DGVSheet.Location = New System.Drawing.Point(117, 15)
        Me.DGVSheet.Name = "DGVSheet"
        Me.DGVSheet.RowTemplate.Height = 21
        Me.DGVSheet.Size = New System.Drawing.Size(438, 135)
        Me.DGVSheet.TabIndex = 11
        '
        'DGVSheet_CL1
        '
        Me.DGVSheet_CL1.HeaderText = "Column1"
        Me.DGVSheet_CL1.Name = "DGVSheet_CL1"
        '
        'DGVSheet_CL2
        '
        Me.DGVSheet_CL2.HeaderText = "Column2"
        Me.DGVSheet_CL2.Name = "DGVSheet_CL2"
        '
        'DGVSheet_CL3
        '
        Me.DGVSheet_CL3.HeaderText = "Column3"
        Me.DGVSheet_CL3.Items.AddRange(New Object() {FORMAT_ALL, FORMAT_COL, FORMAT_ROW, FORMAT_RANGE, FORMAT_FORM})
        Me.DGVSheet_CL3.Name = "DGVSheet_CL3"
        '
        'CmdGridSheetClear
        '
        Me.CmdGridSheetClear.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGridSheetClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGridSheetClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGridSheetClear.Location = New System.Drawing.Point(20, 56)
        Me.CmdGridSheetClear.Name = "CmdGridSheetClear"
        Me.CmdGridSheetClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGridSheetClear.Size = New System.Drawing.Size(75, 25)
        Me.CmdGridSheetClear.TabIndex = 7
        Me.CmdGridSheetClear.Text = "クリア"
        Me.CmdGridSheetClear.UseVisualStyleBackColor = False
        '
        'CmdGetSheet
        '
        Me.CmdGetSheet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGetSheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGetSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGetSheet.Location = New System.Drawing.Point(20, 15)
        Me.CmdGetSheet.Name = "CmdGetSheet"
        Me.CmdGetSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGetSheet.Size = New System.Drawing.Size(76, 25)
        Me.CmdGetSheet.TabIndex = 6
        Me.CmdGetSheet.Text = "シート読込"
        Me.CmdGetSheet.UseVisualStyleBackColor = False
        '
        'Frame5_Term
        '
        Me.Frame5_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5_Term.Controls.Add(Me.CmdRefInstBook)
        Me.Frame5_Term.Controls.Add(Me.TxtInstBook)
        Me.Frame5_Term.ForeColor = System.Drawing.Color.Blue
        Me.Frame5_Term.Location = New System.Drawing.Point(8, 29)
        Me.Frame5_Term.Name = "Frame5_Term"
        Me.Frame5_Term.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5_Term.Size = New System.Drawing.Size(570, 56)
        Me.Frame5_Term.TabIndex = 59
        Me.Frame5_Term.TabStop = False
        Me.Frame5_Term.Text = "Excel 指示ブック"
        '
        'CmdRefInstBook
        '
        Me.CmdRefInstBook.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRefInstBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRefInstBook.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRefInstBook.Location = New System.Drawing.Point(494, 20)
        Me.CmdRefInstBook.Name = "CmdRefInstBook"
        Me.CmdRefInstBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRefInstBook.Size = New System.Drawing.Size(61, 19)
        Me.CmdRefInstBook.TabIndex = 5
        Me.CmdRefInstBook.Text = "参照"
        Me.CmdRefInstBook.UseVisualStyleBackColor = False
        '
        'TxtInstBook
        '
        Me.TxtInstBook.AcceptsReturn = True
        Me.TxtInstBook.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInstBook.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInstBook.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInstBook.Location = New System.Drawing.Point(7, 20)
        Me.TxtInstBook.MaxLength = 0
        Me.TxtInstBook.Name = "TxtInstBook"
        Me.TxtInstBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInstBook.Size = New System.Drawing.Size(481, 19)
        Me.TxtInstBook.TabIndex = 59
        Me.TxtInstBook.TabStop = False
        '
        'FramSheetAll
        '
        Me.FramSheetAll.BackColor = System.Drawing.SystemColors.Control
        Me.FramSheetAll.Controls.Add(Me.FramSheetAllOut)
        Me.FramSheetAll.Controls.Add(Me.CmbDevice)
        Me.FramSheetAll.Controls.Add(Me.CmbIOType)
        Me.FramSheetAll.Controls.Add(Me.Label1_Term)
        Me.FramSheetAll.Controls.Add(Me.Label19_Term)
        Me.FramSheetAll.Controls.Add(Me.LblFramSheetAll)
        Me.FramSheetAll.ForeColor = System.Drawing.Color.Blue
        Me.FramSheetAll.Location = New System.Drawing.Point(8, HELP_KEY)
        Me.FramSheetAll.Name = "FramSheetAll"
        Me.FramSheetAll.Padding = New System.Windows.Forms.Padding(0)
        Me.FramSheetAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramSheetAll.Size = New System.Drawing.Size(567, 147)
        Me.FramSheetAll.TabIndex = 77
        Me.FramSheetAll.TabStop = False
        Me.FramSheetAll.Text = "入出力指定(シート指定時)"
        '
        'FramSheetAllOut
        '
        Me.FramSheetAllOut.BackColor = System.Drawing.SystemColors.Control
        Me.FramSheetAllOut.Controls.Add(Me.TxtOutSheet)
        Me.FramSheetAllOut.Controls.Add(Me.CmdRefOutBook)
        Me.FramSheetAllOut.Controls.Add(Me.TxtOutBook)
        Me.FramSheetAllOut.Controls.Add(Me.LblSheetAllSheet)
        Me.FramSheetAllOut.Controls.Add(Me.LblSheetAllBook)
        Me.FramSheetAllOut.ForeColor = System.Drawing.Color.Blue
        Me.FramSheetAllOut.Location = New System.Drawing.Point(19, 80)
        Me.FramSheetAllOut.Name = "FramSheetAllOut"
        Me.FramSheetAllOut.Padding = New System.Windows.Forms.Padding(0)
        Me.FramSheetAllOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramSheetAllOut.Size = New System.Drawing.Size(517, 63)
        Me.FramSheetAllOut.TabIndex = 80
        Me.FramSheetAllOut.TabStop = False
        Me.FramSheetAllOut.Text = "結果出力先"
        '
        'TxtOutSheet
        '
        Me.TxtOutSheet.AcceptsReturn = True
        Me.TxtOutSheet.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOutSheet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOutSheet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOutSheet.Location = New System.Drawing.Point(58, 40)
        Me.TxtOutSheet.MaxLength = 0
        Me.TxtOutSheet.Name = "TxtOutSheet"
        Me.TxtOutSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOutSheet.Size = New System.Drawing.Size(376, 19)
        Me.TxtOutSheet.TabIndex = 14
        '
        'CmdRefOutBook
        '
        Me.CmdRefOutBook.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRefOutBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRefOutBook.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRefOutBook.Location = New System.Drawing.Point(440, 17)
        Me.CmdRefOutBook.Name = "CmdRefOutBook"
        Me.CmdRefOutBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRefOutBook.Size = New System.Drawing.Size(56, 19)
        Me.CmdRefOutBook.TabIndex = 13
        Me.CmdRefOutBook.Text = "参照"
        Me.CmdRefOutBook.UseVisualStyleBackColor = False
        '
        'TxtOutBook
        '
        Me.TxtOutBook.AcceptsReturn = True
        Me.TxtOutBook.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOutBook.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOutBook.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOutBook.Location = New System.Drawing.Point(58, 18)
        Me.TxtOutBook.MaxLength = 0
        Me.TxtOutBook.Name = "TxtOutBook"
        Me.TxtOutBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOutBook.Size = New System.Drawing.Size(376, 19)
        Me.TxtOutBook.TabIndex = 82
        Me.TxtOutBook.TabStop = False
        '
        'LblSheetAllSheet
        '
        Me.LblSheetAllSheet.BackColor = System.Drawing.SystemColors.Control
        Me.LblSheetAllSheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSheetAllSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSheetAllSheet.Location = New System.Drawing.Point(6, 42)
        Me.LblSheetAllSheet.Name = "LblSheetAllSheet"
        Me.LblSheetAllSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSheetAllSheet.Size = New System.Drawing.Size(51, 17)
        Me.LblSheetAllSheet.TabIndex = 83
        Me.LblSheetAllSheet.Text = "シート："
        '
        'LblSheetAllBook
        '
        Me.LblSheetAllBook.BackColor = System.Drawing.SystemColors.Control
        Me.LblSheetAllBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSheetAllBook.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSheetAllBook.Location = New System.Drawing.Point(6, 20)
        Me.LblSheetAllBook.Name = "LblSheetAllBook"
        Me.LblSheetAllBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSheetAllBook.Size = New System.Drawing.Size(57, 17)
        Me.LblSheetAllBook.TabIndex = 81
        Me.LblSheetAllBook.Text = "ブック："
        '
        'CmbDevice
        '
        Me.CmbDevice.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDevice.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDevice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDevice.Location = New System.Drawing.Point(68, 31)
        Me.CmbDevice.Name = "CmbDevice"
        Me.CmbDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDevice.Size = New System.Drawing.Size(461, 20)
        Me.CmbDevice.TabIndex = 11
        '
        'CmbIOType
        '
        Me.CmbIOType.BackColor = System.Drawing.SystemColors.Window
        Me.CmbIOType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbIOType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIOType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbIOType.Items.AddRange(New Object() {"送信", "受信", "送受信"})
        Me.CmbIOType.Location = New System.Drawing.Point(68, 55)
        Me.CmbIOType.Name = "CmbIOType"
        Me.CmbIOType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbIOType.Size = New System.Drawing.Size(122, 20)
        Me.CmbIOType.TabIndex = 12
        '
        'Label1_Term
        '
        Me.Label1_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_Term.Location = New System.Drawing.Point(24, 35)
        Me.Label1_Term.Name = "Label1_Term"
        Me.Label1_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1_Term.Size = New System.Drawing.Size(53, 17)
        Me.Label1_Term.TabIndex = 79
        Me.Label1_Term.Text = "機器："
        '
        'Label19_Term
        '
        Me.Label19_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label19_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19_Term.Location = New System.Drawing.Point(22, 59)
        Me.Label19_Term.Name = "Label19_Term"
        Me.Label19_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19_Term.Size = New System.Drawing.Size(89, 21)
        Me.Label19_Term.TabIndex = 78
        Me.Label19_Term.Text = "送受信："
        '
        'LblFramSheetAll
        '
        Me.LblFramSheetAll.BackColor = System.Drawing.SystemColors.Control
        Me.LblFramSheetAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFramSheetAll.ForeColor = System.Drawing.Color.Blue
        Me.LblFramSheetAll.Location = New System.Drawing.Point(18, 15)
        Me.LblFramSheetAll.Name = "LblFramSheetAll"
        Me.LblFramSheetAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFramSheetAll.Size = New System.Drawing.Size(105, 17)
        Me.LblFramSheetAll.TabIndex = 77
        Me.LblFramSheetAll.Text = "シート№："
        '
        'FramRange
        '
        Me.FramRange.BackColor = System.Drawing.SystemColors.Control
        Me.FramRange.Controls.Add(Me.DGVGrid)
        Me.FramRange.Controls.Add(Me.CmdGridClear)
        Me.FramRange.Controls.Add(Me.LblFramRange)
        Me.FramRange.ForeColor = System.Drawing.Color.Blue
        Me.FramRange.Location = New System.Drawing.Point(8, HELP_KEY)
        Me.FramRange.Name = "FramRange"
        Me.FramRange.Padding = New System.Windows.Forms.Padding(0)
        Me.FramRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramRange.Size = New System.Drawing.Size(567, 147)
        Me.FramRange.TabIndex = 74
        Me.FramRange.TabStop = False
        Me.FramRange.Text = "入出力指定(列・行・範囲指定時)"
        '
        'DGVGrid
        '
        Me.DGVGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVGrid_CL1, Me.DGVGrid_CL2, Me.DGVGrid_CL3, Me.DGVGrid_CL4, Me.DGVGrid_CL5, Me.DGVGrid_CL6, Me.DGVGrid_CL7})
        Me.DGVGrid.Location = New System.Drawing.Point(11, 33)
        Me.DGVGrid.Name = "DGVGrid"
        Me.DGVGrid.RowTemplate.Height = 21
        Me.DGVGrid.Size = New System.Drawing.Size(541, 111)
        Me.DGVGrid.TabIndex = 110
        '
        'DGVGrid_CL1
        '
        Me.DGVGrid_CL1.HeaderText = "Column1"
        Me.DGVGrid_CL1.Name = "DGVGrid_CL1"
        '
        'DGVGrid_CL2
        '
        Me.DGVGrid_CL2.HeaderText = "Column2"
        Me.DGVGrid_CL2.Name = "DGVGrid_CL2"
        '
        'DGVGrid_CL3
        '
        Me.DGVGrid_CL3.HeaderText = "Column3"
        Me.DGVGrid_CL3.Name = "DGVGrid_CL3"
        '
        'DGVGrid_CL4
        '
        Me.DGVGrid_CL4.HeaderText = "Column4"
        Me.DGVGrid_CL4.Name = "DGVGrid_CL4"
        '
        'DGVGrid_CL5
        '
        Me.DGVGrid_CL5.HeaderText = "Column5"
        Me.DGVGrid_CL5.Name = "DGVGrid_CL5"
        Me.DGVGrid_CL5.UseColumnTextForButtonValue = True
        '
        'DGVGrid_CL6
        '
        Me.DGVGrid_CL6.HeaderText = "Column6"
        Me.DGVGrid_CL6.Items.AddRange(New Object() {"送信", "受信", "送受信"})
        Me.DGVGrid_CL6.Name = "DGVGrid_CL6"
        '
        'DGVGrid_CL7
        '
        Me.DGVGrid_CL7.HeaderText = "Column7"
        Me.DGVGrid_CL7.Name = "DGVGrid_CL7"
        '
        'CmdGridClear
        '
        Me.CmdGridClear.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGridClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGridClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGridClear.Location = New System.Drawing.Point(487, 12)
        Me.CmdGridClear.Name = "CmdGridClear"
        Me.CmdGridClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGridClear.Size = New System.Drawing.Size(65, 19)
        Me.CmdGridClear.TabIndex = 74
        Me.CmdGridClear.Text = "クリア"
        Me.CmdGridClear.UseVisualStyleBackColor = False
        '
        'LblFramRange
        '
        Me.LblFramRange.BackColor = System.Drawing.SystemColors.Control
        Me.LblFramRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFramRange.ForeColor = System.Drawing.Color.Blue
        Me.LblFramRange.Location = New System.Drawing.Point(8, 16)
        Me.LblFramRange.Name = "LblFramRange"
        Me.LblFramRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFramRange.Size = New System.Drawing.Size(105, 17)
        Me.LblFramRange.TabIndex = 75
        Me.LblFramRange.Text = "シート№："
        '
        'FramCell
        '
        Me.FramCell.BackColor = System.Drawing.SystemColors.Control
        Me.FramCell.Controls.Add(Me.Frame13_Term)
        Me.FramCell.Controls.Add(Me.Frame14_Term)
        Me.FramCell.Controls.Add(Me.Frame15_Term)
        Me.FramCell.Controls.Add(Me.LblFramCellInfo)
        Me.FramCell.ForeColor = System.Drawing.Color.Blue
        Me.FramCell.Location = New System.Drawing.Point(8, HELP_KEY)
        Me.FramCell.Name = "FramCell"
        Me.FramCell.Padding = New System.Windows.Forms.Padding(0)
        Me.FramCell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramCell.Size = New System.Drawing.Size(567, 147)
        Me.FramCell.TabIndex = 132
        Me.FramCell.TabStop = False
        Me.FramCell.Text = "書式（セル指定時）"
        '
        'Frame13_Term
        '
        Me.Frame13_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13_Term.Controls.Add(Me.Label10_Term)
        Me.Frame13_Term.Controls.Add(Me.Label11_Term)
        Me.Frame13_Term.Controls.Add(Me.LblFormatWait)
        Me.Frame13_Term.Controls.Add(Me.LblFormatWaitEx)
        Me.Frame13_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13_Term.Location = New System.Drawing.Point(221, 56)
        Me.Frame13_Term.Name = "Frame13_Term"
        Me.Frame13_Term.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame13_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13_Term.Size = New System.Drawing.Size(123, 77)
        Me.Frame13_Term.TabIndex = 95
        Me.Frame13_Term.TabStop = False
        Me.Frame13_Term.Text = "ｳｪｲﾄ用書式"
        '
        'Label10_Term
        '
        Me.Label10_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label10_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10_Term.Location = New System.Drawing.Point(10, 24)
        Me.Label10_Term.Name = "Label10_Term"
        Me.Label10_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10_Term.Size = New System.Drawing.Size(69, 17)
        Me.Label10_Term.TabIndex = 99
        Me.Label10_Term.Text = "ｳｪｲﾄ用記号："
        '
        'Label11_Term
        '
        Me.Label11_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label11_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11_Term.Location = New System.Drawing.Point(10, 48)
        Me.Label11_Term.Name = "Label11_Term"
        Me.Label11_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11_Term.Size = New System.Drawing.Size(49, 13)
        Me.Label11_Term.TabIndex = 98
        Me.Label11_Term.Text = "例："
        '
        'LblFormatWait
        '
        Me.LblFormatWait.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWait.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWait.ForeColor = System.Drawing.Color.Red
        Me.LblFormatWait.Location = New System.Drawing.Point(82, 24)
        Me.LblFormatWait.Name = "LblFormatWait"
        Me.LblFormatWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWait.Size = New System.Drawing.Size(17, 17)
        Me.LblFormatWait.TabIndex = 97
        Me.LblFormatWait.Text = "Label3"
        '
        'LblFormatWaitEx
        '
        Me.LblFormatWaitEx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWaitEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWaitEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFormatWaitEx.Location = New System.Drawing.Point(30, 48)
        Me.LblFormatWaitEx.Name = "LblFormatWaitEx"
        Me.LblFormatWaitEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWaitEx.Size = New System.Drawing.Size(43, 17)
        Me.LblFormatWaitEx.TabIndex = 96
        Me.LblFormatWaitEx.Text = "Label40"
        '
        'Frame14_Term
        '
        Me.Frame14_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Frame14_Term.Controls.Add(Me.LblFormatCommEx)
        Me.Frame14_Term.Controls.Add(Me.LblFormatComm)
        Me.Frame14_Term.Controls.Add(Me.Label5_Term)
        Me.Frame14_Term.Controls.Add(Me.Label6_Term)
        Me.Frame14_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame14_Term.Location = New System.Drawing.Point(16, 56)
        Me.Frame14_Term.Name = "Frame14_Term"
        Me.Frame14_Term.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame14_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame14_Term.Size = New System.Drawing.Size(123, 77)
        Me.Frame14_Term.TabIndex = 90
        Me.Frame14_Term.TabStop = False
        Me.Frame14_Term.Text = "通信用書式"
        '
        'LblFormatCommEx
        '
        Me.LblFormatCommEx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatCommEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatCommEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFormatCommEx.Location = New System.Drawing.Point(28, 48)
        Me.LblFormatCommEx.Name = "LblFormatCommEx"
        Me.LblFormatCommEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatCommEx.Size = New System.Drawing.Size(41, 17)
        Me.LblFormatCommEx.TabIndex = 94
        Me.LblFormatCommEx.Text = "Label41"
        '
        'LblFormatComm
        '
        Me.LblFormatComm.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatComm.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatComm.ForeColor = System.Drawing.Color.Red
        Me.LblFormatComm.Location = New System.Drawing.Point(78, 24)
        Me.LblFormatComm.Name = "LblFormatComm"
        Me.LblFormatComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatComm.Size = New System.Drawing.Size(17, 17)
        Me.LblFormatComm.TabIndex = 93
        Me.LblFormatComm.Text = "Label3"
        '
        'Label5_Term
        '
        Me.Label5_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label5_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5_Term.Location = New System.Drawing.Point(8, 48)
        Me.Label5_Term.Name = "Label5_Term"
        Me.Label5_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5_Term.Size = New System.Drawing.Size(53, 13)
        Me.Label5_Term.TabIndex = 92
        Me.Label5_Term.Text = "例："
        '
        'Label6_Term
        '
        Me.Label6_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label6_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6_Term.Location = New System.Drawing.Point(8, 24)
        Me.Label6_Term.Name = "Label6_Term"
        Me.Label6_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6_Term.Size = New System.Drawing.Size(69, 17)
        Me.Label6_Term.TabIndex = 91
        Me.Label6_Term.Text = "通信用記号："
        '
        'Frame15_Term
        '
        Me.Frame15_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Frame15_Term.Controls.Add(Me.LblFormatWaitUntilEx)
        Me.Frame15_Term.Controls.Add(Me.LblFormatWaitUntil)
        Me.Frame15_Term.Controls.Add(Me.Label9_Term)
        Me.Frame15_Term.Controls.Add(Me.Label12_Term)
        Me.Frame15_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame15_Term.Location = New System.Drawing.Point(421, 56)
        Me.Frame15_Term.Name = "Frame15_Term"
        Me.Frame15_Term.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame15_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame15_Term.Size = New System.Drawing.Size(131, 77)
        Me.Frame15_Term.TabIndex = 85
        Me.Frame15_Term.TabStop = False
        Me.Frame15_Term.Text = "受信待ち用書式"
        '
        'LblFormatWaitUntilEx
        '
        Me.LblFormatWaitUntilEx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWaitUntilEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWaitUntilEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFormatWaitUntilEx.Location = New System.Drawing.Point(30, 48)
        Me.LblFormatWaitUntilEx.Name = "LblFormatWaitUntilEx"
        Me.LblFormatWaitUntilEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWaitUntilEx.Size = New System.Drawing.Size(47, 17)
        Me.LblFormatWaitUntilEx.TabIndex = 89
        Me.LblFormatWaitUntilEx.Text = "Label45"
        '
        'LblFormatWaitUntil
        '
        Me.LblFormatWaitUntil.BackColor = System.Drawing.SystemColors.Control
        Me.LblFormatWaitUntil.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFormatWaitUntil.ForeColor = System.Drawing.Color.Red
        Me.LblFormatWaitUntil.Location = New System.Drawing.Point(98, 24)
        Me.LblFormatWaitUntil.Name = "LblFormatWaitUntil"
        Me.LblFormatWaitUntil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFormatWaitUntil.Size = New System.Drawing.Size(17, 17)
        Me.LblFormatWaitUntil.TabIndex = 88
        Me.LblFormatWaitUntil.Text = "Label3"
        '
        'Label9_Term
        '
        Me.Label9_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label9_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9_Term.Location = New System.Drawing.Point(10, 48)
        Me.Label9_Term.Name = "Label9_Term"
        Me.Label9_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9_Term.Size = New System.Drawing.Size(49, 13)
        Me.Label9_Term.TabIndex = 87
        Me.Label9_Term.Text = "例："
        '
        'Label12_Term
        '
        Me.Label12_Term.BackColor = System.Drawing.SystemColors.Control
        Me.Label12_Term.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12_Term.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12_Term.Location = New System.Drawing.Point(8, 24)
        Me.Label12_Term.Name = "Label12_Term"
        Me.Label12_Term.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12_Term.Size = New System.Drawing.Size(93, 17)
        Me.Label12_Term.TabIndex = 86
        Me.Label12_Term.Text = "受信待ち用記号："
        '
        'LblFramCellInfo
        '
        Me.LblFramCellInfo.BackColor = System.Drawing.SystemColors.Control
        Me.LblFramCellInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFramCellInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblFramCellInfo.Location = New System.Drawing.Point(15, 21)
        Me.LblFramCellInfo.Name = "LblFramCellInfo"
        Me.LblFramCellInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFramCellInfo.Size = New System.Drawing.Size(537, 25)
        Me.LblFramCellInfo.TabIndex = 100
        Me.LblFramCellInfo.Text = "Label49"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "kido.gif")
        Me.ImageList1.Images.SetKeyName(4, "gaibu.gif")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "kido.gif")
        Me.ImageList2.Images.SetKeyName(4, "gaibu.gif")
        '
        'SerialPort1
        '
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.PortName = "COM1"
        Me.SerialPort1.RtsEnable = True
        '
        'SerialPort2
        '
        Me.SerialPort2.DtrEnable = True
        Me.SerialPort2.PortName = "COM2"
        Me.SerialPort2.RtsEnable = True
        '
        'SerialPort3
        '
        Me.SerialPort3.DtrEnable = True
        Me.SerialPort3.PortName = "COM3"
        Me.SerialPort3.RtsEnable = True
        '
        'SerialPort4
        '
        Me.SerialPort4.DtrEnable = True
        Me.SerialPort4.PortName = "COM4"
        Me.SerialPort4.RtsEnable = True
        '
        'SerialPort5
        '
        Me.SerialPort5.DtrEnable = True
        Me.SerialPort5.PortName = "COM5"
        Me.SerialPort5.RtsEnable = True
        '
        'SerialPort6
        '
        Me.SerialPort6.DtrEnable = True
        Me.SerialPort6.PortName = "COM6"
        Me.SerialPort6.RtsEnable = True
        '
        'SerialPort7
        '
        Me.SerialPort7.DtrEnable = True
        Me.SerialPort7.PortName = "COM7"
        Me.SerialPort7.RtsEnable = True
        '
        'SerialPort8
        '
        Me.SerialPort8.DtrEnable = True
        Me.SerialPort8.PortName = "COM8"
        Me.SerialPort8.RtsEnable = True
        '
        'PasswordProtect1
        '
        Me.PasswordProtect1.Stream = CType(resources.GetObject("PasswordProtect1.Stream"), System.IO.MemoryStream)
        '
        'FramRange_xxx
        '
        Me.FramRange_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.FramRange_xxx.Controls.Add(Me.DGVGrid_xxx)
        Me.FramRange_xxx.Controls.Add(Me.CmdGridClear_xxx)
        Me.FramRange_xxx.Controls.Add(Me.LblFramRange_xxx)
        Me.FramRange_xxx.ForeColor = System.Drawing.Color.Blue
        Me.FramRange_xxx.Location = New System.Drawing.Point(2, 209)
        Me.FramRange_xxx.Name = "FramRange_xxx"
        Me.FramRange_xxx.Padding = New System.Windows.Forms.Padding(0)
        Me.FramRange_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramRange_xxx.Size = New System.Drawing.Size(403, 147)
        Me.FramRange_xxx.TabIndex = 73
        Me.FramRange_xxx.TabStop = False
        Me.FramRange_xxx.Text = "入出力指定(列・行・範囲指定時)"
        '
        'DGVGrid_xxx
        '
        Me.DGVGrid_xxx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVGrid_xxx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVGrid_CL1_xxx, Me.DGVGrid_CL2_xxx, Me.DGVGrid_CL3_xxx, Me.DGVGrid_CL4_xxx, Me.DGVGrid_CL5_xxx, Me.DGVGrid_CL6_xxx, Me.DGVGrid_CL7_xxx})
        Me.DGVGrid_xxx.Location = New System.Drawing.Point(4, 32)
        Me.DGVGrid_xxx.Name = "DGVGrid_xxx"
        Me.DGVGrid_xxx.RowTemplate.Height = 21
        Me.DGVGrid_xxx.Size = New System.Drawing.Size(395, 111)
        Me.DGVGrid_xxx.TabIndex = 110
        '
        'DGVGrid_CL1_xxx
        '
        Me.DGVGrid_CL1_xxx.HeaderText = "Column1"
        Me.DGVGrid_CL1_xxx.Name = "DGVGrid_CL1_xxx"
        '
        'DGVGrid_CL2_xxx
        '
        Me.DGVGrid_CL2_xxx.HeaderText = "Column2"
        Me.DGVGrid_CL2_xxx.Name = "DGVGrid_CL2_xxx"
        '
        'DGVGrid_CL3_xxx
        '
        Me.DGVGrid_CL3_xxx.HeaderText = "Column3"
        Me.DGVGrid_CL3_xxx.Name = "DGVGrid_CL3_xxx"
        '
        'DGVGrid_CL4_xxx
        '
        Me.DGVGrid_CL4_xxx.HeaderText = "Column4"
        Me.DGVGrid_CL4_xxx.Name = "DGVGrid_CL4_xxx"
        '
        'DGVGrid_CL5_xxx
        '
        Me.DGVGrid_CL5_xxx.HeaderText = "Column5"
        Me.DGVGrid_CL5_xxx.Name = "DGVGrid_CL5_xxx"
        Me.DGVGrid_CL5_xxx.UseColumnTextForButtonValue = True
        '
        'DGVGrid_CL6_xxx
        '
        Me.DGVGrid_CL6_xxx.HeaderText = "Column6"
        Me.DGVGrid_CL6_xxx.Items.AddRange(New Object() {"送信", "受信", "送受信"})
        Me.DGVGrid_CL6_xxx.Name = "DGVGrid_CL6_xxx"
        '
        'DGVGrid_CL7_xxx
        '
        Me.DGVGrid_CL7_xxx.HeaderText = "Column7"
        Me.DGVGrid_CL7_xxx.Name = "DGVGrid_CL7_xxx"
        '
        'CmdGridClear_xxx
        '
        Me.CmdGridClear_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGridClear_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGridClear_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGridClear_xxx.Location = New System.Drawing.Point(318, 11)
        Me.CmdGridClear_xxx.Name = "CmdGridClear_xxx"
        Me.CmdGridClear_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGridClear_xxx.Size = New System.Drawing.Size(65, 19)
        Me.CmdGridClear_xxx.TabIndex = 74
        Me.CmdGridClear_xxx.Text = "クリア"
        Me.CmdGridClear_xxx.UseVisualStyleBackColor = False
        '
        'LblFramRange_xxx
        '
        Me.LblFramRange_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.LblFramRange_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFramRange_xxx.ForeColor = System.Drawing.Color.Blue
        Me.LblFramRange_xxx.Location = New System.Drawing.Point(8, 16)
        Me.LblFramRange_xxx.Name = "LblFramRange_xxx"
        Me.LblFramRange_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFramRange_xxx.Size = New System.Drawing.Size(105, 17)
        Me.LblFramRange_xxx.TabIndex = 75
        Me.LblFramRange_xxx.Text = "シート№："
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.DGVSheet_xxx)
        Me.GroupBox2.Controls.Add(Me.CmdGridSheetClear_xxx)
        Me.GroupBox2.Controls.Add(Me.CmdGetSheet_xxx)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(2, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(403, 157)
        Me.GroupBox2.TabIndex = 72
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "指示シート"
        '
        'DGVSheet_xxx
        '
        Me.DGVSheet_xxx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSheet_xxx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVSheet_CL1_xxx, Me.DGVSheet_CL2_xxx, Me.DGVSheet_CL3_xxx})
        Me.DGVSheet_xxx.Location = New System.Drawing.Point(73, 15)
        Me.DGVSheet_xxx.Name = "DGVSheet_xxx"
        Me.DGVSheet_xxx.RowTemplate.Height = 21
        Me.DGVSheet_xxx.Size = New System.Drawing.Size(325, 135)
        Me.DGVSheet_xxx.TabIndex = 11
        '
        'DGVSheet_CL1_xxx
        '
        Me.DGVSheet_CL1_xxx.HeaderText = "Column1"
        Me.DGVSheet_CL1_xxx.Name = "DGVSheet_CL1_xxx"
        '
        'DGVSheet_CL2_xxx
        '
        Me.DGVSheet_CL2_xxx.HeaderText = "Column2"
        Me.DGVSheet_CL2_xxx.Name = "DGVSheet_CL2_xxx"
        '
        'DGVSheet_CL3_xxx
        '
        Me.DGVSheet_CL3_xxx.HeaderText = "Column3"
        Me.DGVSheet_CL3_xxx.Items.AddRange(New Object() {FORMAT_ALL, FORMAT_COL, FORMAT_ROW, FORMAT_RANGE, FORMAT_FORM})
        Me.DGVSheet_CL3_xxx.Name = "DGVSheet_CL3_xxx"
        '
        'CmdGridSheetClear_xxx
        '
        Me.CmdGridSheetClear_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGridSheetClear_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGridSheetClear_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGridSheetClear_xxx.Location = New System.Drawing.Point(3, 91)
        Me.CmdGridSheetClear_xxx.Name = "CmdGridSheetClear_xxx"
        Me.CmdGridSheetClear_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGridSheetClear_xxx.Size = New System.Drawing.Size(65, 25)
        Me.CmdGridSheetClear_xxx.TabIndex = 7
        Me.CmdGridSheetClear_xxx.Text = "クリア"
        Me.CmdGridSheetClear_xxx.UseVisualStyleBackColor = False
        '
        'CmdGetSheet_xxx
        '
        Me.CmdGetSheet_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGetSheet_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGetSheet_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGetSheet_xxx.Location = New System.Drawing.Point(3, 46)
        Me.CmdGetSheet_xxx.Name = "CmdGetSheet_xxx"
        Me.CmdGetSheet_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGetSheet_xxx.Size = New System.Drawing.Size(65, 25)
        Me.CmdGetSheet_xxx.TabIndex = 6
        Me.CmdGetSheet_xxx.Text = "シート読込"
        Me.CmdGetSheet_xxx.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.CmdRefInstBook_xxx)
        Me.GroupBox3.Controls.Add(Me.TxtInstBook_xxx)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(403, 40)
        Me.GroupBox3.TabIndex = 58
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Excel 指示ブック"
        '
        'CmdRefInstBook_xxx
        '
        Me.CmdRefInstBook_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRefInstBook_xxx.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRefInstBook_xxx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRefInstBook_xxx.Location = New System.Drawing.Point(348, 14)
        Me.CmdRefInstBook_xxx.Name = "CmdRefInstBook_xxx"
        Me.CmdRefInstBook_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRefInstBook_xxx.Size = New System.Drawing.Size(52, 19)
        Me.CmdRefInstBook_xxx.TabIndex = 5
        Me.CmdRefInstBook_xxx.Text = "参照"
        Me.CmdRefInstBook_xxx.UseVisualStyleBackColor = False
        '
        'TxtInstBook_xxx
        '
        Me.TxtInstBook_xxx.AcceptsReturn = True
        Me.TxtInstBook_xxx.BackColor = System.Drawing.SystemColors.Window
        Me.TxtInstBook_xxx.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInstBook_xxx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInstBook_xxx.Location = New System.Drawing.Point(9, 15)
        Me.TxtInstBook_xxx.MaxLength = 0
        Me.TxtInstBook_xxx.Name = "TxtInstBook_xxx"
        Me.TxtInstBook_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInstBook_xxx.Size = New System.Drawing.Size(336, 19)
        Me.TxtInstBook_xxx.TabIndex = 59
        Me.TxtInstBook_xxx.TabStop = False
        '
        'FramSheetAll_xxx
        '
        Me.FramSheetAll_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.FramSheetAll_xxx.Controls.Add(Me.FramSheetAllOut_xxx)
        Me.FramSheetAll_xxx.Controls.Add(Me.CmbDevice_xxx)
        Me.FramSheetAll_xxx.Controls.Add(Me.CmbIOType_xxx)
        Me.FramSheetAll_xxx.Controls.Add(Me.Label29)
        Me.FramSheetAll_xxx.Controls.Add(Me.Label30)
        Me.FramSheetAll_xxx.Controls.Add(Me.LblFramSheetAll_xxx)
        Me.FramSheetAll_xxx.ForeColor = System.Drawing.Color.Blue
        Me.FramSheetAll_xxx.Location = New System.Drawing.Point(30, 204)
        Me.FramSheetAll_xxx.Name = "FramSheetAll_xxx"
        Me.FramSheetAll_xxx.Padding = New System.Windows.Forms.Padding(0)
        Me.FramSheetAll_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramSheetAll_xxx.Size = New System.Drawing.Size(403, 147)
        Me.FramSheetAll_xxx.TabIndex = 76
        Me.FramSheetAll_xxx.TabStop = False
        Me.FramSheetAll_xxx.Text = "入出力指定(シート指定時)"
        '
        'FramSheetAllOut_xxx
        '
        Me.FramSheetAllOut_xxx.BackColor = System.Drawing.SystemColors.Control
        Me.FramSheetAllOut_xxx.Controls.Add(Me.TxtOutSheet_xxx)
        Me.FramSheetAllOut_xxx.Controls.Add(Me.CmdRefOutBook_xxx)
        Me.FramSheetAllOut_xxx.Controls.Add(Me.TxtOutBook_xxx)
        Me.FramSheetAllOut_xxx.Controls.Add(Me.LblSheetAllSheet_xxx)
        Me.FramSheetAllOut_xxx.Controls.Add(Me.LblSheetAllBook_xxx)
        Me.FramSheetAllOut_xxx.ForeColor = System.Drawing.Color.Blue
        Me.FramSheetAllOut_xxx.Location = New System.Drawing.Point(4, 76)
        Me.FramSheetAllOut_xxx.Name = "FramSheetAllOut_xxx"
        Me.FramSheetAllOut_xxx.Padding = New System.Windows.Forms.Padding(0)
        Me.FramSheetAllOut_xxx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramSheetAllOut_xxx.Size = New System.Drawing.Size(395, 63)
        Me.FramSheetAllOut_xxx.TabIndex = 80
        Me.FramSheetAllOut_xxx.TabStop = False
    End Sub

#End Region
End Class
