<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiveceKeisokuDialog
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TextWait As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents TextSep As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents TextInterval As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents FrameInterval As System.Windows.Forms.GroupBox
    Public WithEvents TextDiv As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents TextDummy As System.Windows.Forms.TextBox
    Public WithEvents TextReTryS As System.Windows.Forms.TextBox
    Public WithEvents TextReTry As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents TextLength As System.Windows.Forms.TextBox
    Public WithEvents TextStart As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents FrameEdit As System.Windows.Forms.GroupBox
    Public WithEvents OptionDisable As System.Windows.Forms.RadioButton
    Public WithEvents OptionEnable As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents TextKeisoku As System.Windows.Forms.TextBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiveceKeisokuDialog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.TextWait = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.TextSep = New System.Windows.Forms.TextBox
        Me.FrameInterval = New System.Windows.Forms.GroupBox
        Me.TextInterval = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.TextDiv = New System.Windows.Forms.TextBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.TextDummy = New System.Windows.Forms.TextBox
        Me.TextReTryS = New System.Windows.Forms.TextBox
        Me.TextReTry = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.FrameEdit = New System.Windows.Forms.GroupBox
        Me.TextLength = New System.Windows.Forms.TextBox
        Me.TextStart = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.OptionDisable = New System.Windows.Forms.RadioButton
        Me.OptionEnable = New System.Windows.Forms.RadioButton
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.TextKeisoku = New System.Windows.Forms.TextBox
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.FrameReadEnd = New System.Windows.Forms.GroupBox
        Me.TextEndRead = New System.Windows.Forms.TextBox
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.TextWriteWait = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FrameInterval.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameEdit.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameReadEnd.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TextWait)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(4, 179)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(103, 40)
        Me.Frame3.TabIndex = 29
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "読込待ち時間"
        '
        'TextWait
        '
        Me.TextWait.AcceptsReturn = True
        Me.TextWait.BackColor = System.Drawing.SystemColors.Window
        Me.TextWait.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextWait.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextWait.Location = New System.Drawing.Point(6, 15)
        Me.TextWait.MaxLength = 4
        Me.TextWait.Name = "TextWait"
        Me.TextWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextWait.Size = New System.Drawing.Size(33, 19)
        Me.TextWait.TabIndex = 30
        Me.TextWait.Text = "9999"
        Me.TextWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(45, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "*100ms"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TextSep)
        Me.Frame1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(156, 52)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(77, 39)
        Me.Frame1.TabIndex = 27
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "区切り文字"
        '
        'TextSep
        '
        Me.TextSep.AcceptsReturn = True
        Me.TextSep.BackColor = System.Drawing.SystemColors.Window
        Me.TextSep.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSep.Location = New System.Drawing.Point(28, 16)
        Me.TextSep.MaxLength = 1
        Me.TextSep.Name = "TextSep"
        Me.TextSep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSep.Size = New System.Drawing.Size(17, 19)
        Me.TextSep.TabIndex = 28
        Me.TextSep.Text = ","
        Me.TextSep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameInterval
        '
        Me.FrameInterval.BackColor = System.Drawing.SystemColors.Control
        Me.FrameInterval.Controls.Add(Me.TextInterval)
        Me.FrameInterval.Controls.Add(Me.Label9)
        Me.FrameInterval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FrameInterval.Location = New System.Drawing.Point(236, 179)
        Me.FrameInterval.Name = "FrameInterval"
        Me.FrameInterval.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameInterval.Size = New System.Drawing.Size(97, 40)
        Me.FrameInterval.TabIndex = 24
        Me.FrameInterval.TabStop = False
        Me.FrameInterval.Text = "ｲﾝﾀｰﾊﾞﾙ"
        '
        'TextInterval
        '
        Me.TextInterval.AcceptsReturn = True
        Me.TextInterval.BackColor = System.Drawing.SystemColors.Window
        Me.TextInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextInterval.Location = New System.Drawing.Point(6, 15)
        Me.TextInterval.MaxLength = 4
        Me.TextInterval.Name = "TextInterval"
        Me.TextInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextInterval.Size = New System.Drawing.Size(37, 19)
        Me.TextInterval.TabIndex = 25
        Me.TextInterval.Text = "9999"
        Me.TextInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(45, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "*100ms"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TextDiv)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(4, 52)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(151, 39)
        Me.Frame2.TabIndex = 18
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "ﾃﾞｰﾀ分割数(Excel出力時)"
        '
        'TextDiv
        '
        Me.TextDiv.AcceptsReturn = True
        Me.TextDiv.BackColor = System.Drawing.SystemColors.Window
        Me.TextDiv.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDiv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDiv.Location = New System.Drawing.Point(56, 16)
        Me.TextDiv.MaxLength = 3
        Me.TextDiv.Name = "TextDiv"
        Me.TextDiv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDiv.Size = New System.Drawing.Size(31, 19)
        Me.TextDiv.TabIndex = 19
        Me.TextDiv.Text = "999"
        Me.TextDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.TextDummy)
        Me.Frame6.Controls.Add(Me.TextReTryS)
        Me.Frame6.Controls.Add(Me.TextReTry)
        Me.Frame6.Controls.Add(Me.Label6)
        Me.Frame6.Controls.Add(Me.Label2)
        Me.Frame6.Controls.Add(Me.Label3)
        Me.Frame6.Controls.Add(Me.Label1)
        Me.Frame6.Controls.Add(Me.Label5)
        Me.Frame6.Controls.Add(Me.Label4)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(236, 52)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(128, 126)
        Me.Frame6.TabIndex = 5
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "測定のリトライ"
        '
        'TextDummy
        '
        Me.TextDummy.AcceptsReturn = True
        Me.TextDummy.BackColor = System.Drawing.SystemColors.Window
        Me.TextDummy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDummy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDummy.Location = New System.Drawing.Point(76, 96)
        Me.TextDummy.MaxLength = 3
        Me.TextDummy.Name = "TextDummy"
        Me.TextDummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDummy.Size = New System.Drawing.Size(28, 19)
        Me.TextDummy.TabIndex = 13
        Me.TextDummy.Text = "0"
        Me.TextDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextReTryS
        '
        Me.TextReTryS.AcceptsReturn = True
        Me.TextReTryS.BackColor = System.Drawing.SystemColors.Window
        Me.TextReTryS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextReTryS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextReTryS.Location = New System.Drawing.Point(76, 60)
        Me.TextReTryS.MaxLength = 3
        Me.TextReTryS.Name = "TextReTryS"
        Me.TextReTryS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextReTryS.Size = New System.Drawing.Size(28, 19)
        Me.TextReTryS.TabIndex = 9
        Me.TextReTryS.Text = "1"
        Me.TextReTryS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextReTry
        '
        Me.TextReTry.AcceptsReturn = True
        Me.TextReTry.BackColor = System.Drawing.SystemColors.Window
        Me.TextReTry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextReTry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextReTry.Location = New System.Drawing.Point(76, 18)
        Me.TextReTry.MaxLength = 3
        Me.TextReTry.Name = "TextReTry"
        Me.TextReTry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextReTry.Size = New System.Drawing.Size(28, 19)
        Me.TextReTry.TabIndex = 7
        Me.TextReTry.Text = "0"
        Me.TextReTry.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "ダミー測定："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(108, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "回"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(108, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "秒"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(108, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "回"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "リトライ間隔："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "リトライ回数："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.FrameEdit)
        Me.Frame4.Controls.Add(Me.OptionDisable)
        Me.Frame4.Controls.Add(Me.OptionEnable)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(4, 94)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(228, 79)
        Me.Frame4.TabIndex = 4
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "取得データの編集"
        '
        'FrameEdit
        '
        Me.FrameEdit.BackColor = System.Drawing.SystemColors.Control
        Me.FrameEdit.Controls.Add(Me.TextLength)
        Me.FrameEdit.Controls.Add(Me.TextStart)
        Me.FrameEdit.Controls.Add(Me.Label8)
        Me.FrameEdit.Controls.Add(Me.Label7)
        Me.FrameEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameEdit.Location = New System.Drawing.Point(6, 32)
        Me.FrameEdit.Name = "FrameEdit"
        Me.FrameEdit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameEdit.Size = New System.Drawing.Size(216, 40)
        Me.FrameEdit.TabIndex = 17
        Me.FrameEdit.TabStop = False
        '
        'TextLength
        '
        Me.TextLength.AcceptsReturn = True
        Me.TextLength.BackColor = System.Drawing.SystemColors.Window
        Me.TextLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextLength.Location = New System.Drawing.Point(168, 15)
        Me.TextLength.MaxLength = 3
        Me.TextLength.Name = "TextLength"
        Me.TextLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextLength.Size = New System.Drawing.Size(40, 19)
        Me.TextLength.TabIndex = 23
        Me.TextLength.Text = "1"
        Me.TextLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextStart
        '
        Me.TextStart.AcceptsReturn = True
        Me.TextStart.BackColor = System.Drawing.SystemColors.Window
        Me.TextStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextStart.Location = New System.Drawing.Point(78, 15)
        Me.TextStart.MaxLength = 3
        Me.TextStart.Name = "TextStart"
        Me.TextStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextStart.Size = New System.Drawing.Size(40, 19)
        Me.TextStart.TabIndex = 22
        Me.TextStart.Text = "1"
        Me.TextStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(122, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "長さ："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(4, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "開始位置："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OptionDisable
        '
        Me.OptionDisable.BackColor = System.Drawing.SystemColors.Control
        Me.OptionDisable.Checked = True
        Me.OptionDisable.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionDisable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionDisable.Location = New System.Drawing.Point(20, 16)
        Me.OptionDisable.Name = "OptionDisable"
        Me.OptionDisable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionDisable.Size = New System.Drawing.Size(57, 16)
        Me.OptionDisable.TabIndex = 16
        Me.OptionDisable.TabStop = True
        Me.OptionDisable.Text = "しない"
        Me.OptionDisable.UseVisualStyleBackColor = False
        '
        'OptionEnable
        '
        Me.OptionEnable.BackColor = System.Drawing.SystemColors.Control
        Me.OptionEnable.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionEnable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionEnable.Location = New System.Drawing.Point(90, 16)
        Me.OptionEnable.Name = "OptionEnable"
        Me.OptionEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionEnable.Size = New System.Drawing.Size(67, 16)
        Me.OptionEnable.TabIndex = 15
        Me.OptionEnable.TabStop = True
        Me.OptionEnable.Text = "する "
        Me.OptionEnable.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.TextKeisoku)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(4, 4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(361, 46)
        Me.Frame5.TabIndex = 3
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "測定命令"
        '
        'TextKeisoku
        '
        Me.TextKeisoku.AcceptsReturn = True
        Me.TextKeisoku.BackColor = System.Drawing.SystemColors.Window
        Me.TextKeisoku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextKeisoku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextKeisoku.Location = New System.Drawing.Point(9, 18)
        Me.TextKeisoku.MaxLength = 0
        Me.TextKeisoku.Name = "TextKeisoku"
        Me.TextKeisoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextKeisoku.Size = New System.Drawing.Size(346, 19)
        Me.TextKeisoku.TabIndex = 0
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(281, 280)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 35)
        Me.CancelButton_Renamed.TabIndex = 1
        Me.CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(196, 280)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 35)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "設定"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'FrameReadEnd
        '
        Me.FrameReadEnd.BackColor = System.Drawing.SystemColors.Control
        Me.FrameReadEnd.Controls.Add(Me.TextEndRead)
        Me.FrameReadEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameReadEnd.Location = New System.Drawing.Point(4, 225)
        Me.FrameReadEnd.Name = "FrameReadEnd"
        Me.FrameReadEnd.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameReadEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameReadEnd.Size = New System.Drawing.Size(360, 49)
        Me.FrameReadEnd.TabIndex = 30
        Me.FrameReadEnd.TabStop = False
        Me.FrameReadEnd.Text = "受信完了文字"
        '
        'TextEndRead
        '
        Me.TextEndRead.AcceptsReturn = True
        Me.TextEndRead.BackColor = System.Drawing.SystemColors.Window
        Me.TextEndRead.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextEndRead.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEndRead.Location = New System.Drawing.Point(9, 15)
        Me.TextEndRead.MaxLength = 0
        Me.TextEndRead.Name = "TextEndRead"
        Me.TextEndRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextEndRead.Size = New System.Drawing.Size(346, 19)
        Me.TextEndRead.TabIndex = 6
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.TextWriteWait)
        Me.Frame8.Controls.Add(Me.Label11)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(113, 179)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(109, 39)
        Me.Frame8.TabIndex = 32
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "計測調整時間"
        '
        'TextWriteWait
        '
        Me.TextWriteWait.AcceptsReturn = True
        Me.TextWriteWait.BackColor = System.Drawing.SystemColors.Window
        Me.TextWriteWait.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextWriteWait.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextWriteWait.Location = New System.Drawing.Point(10, 14)
        Me.TextWriteWait.MaxLength = 4
        Me.TextWriteWait.Name = "TextWriteWait"
        Me.TextWriteWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextWriteWait.Size = New System.Drawing.Size(33, 19)
        Me.TextWriteWait.TabIndex = 30
        Me.TextWriteWait.Text = "9999"
        Me.TextWriteWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(43, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "*100ms"
        '
        'DiveceKeisokuDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(368, 320)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.FrameReadEnd)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.FrameInterval)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiveceKeisokuDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "計測器の動作設定"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FrameInterval.ResumeLayout(False)
        Me.FrameInterval.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.FrameEdit.ResumeLayout(False)
        Me.FrameEdit.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.FrameReadEnd.ResumeLayout(False)
        Me.FrameReadEnd.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents FrameReadEnd As System.Windows.Forms.GroupBox
    Public WithEvents TextEndRead As System.Windows.Forms.TextBox
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents TextWriteWait As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
#End Region 
End Class
