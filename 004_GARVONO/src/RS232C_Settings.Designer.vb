<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RS232C_Settings
#Region "Windows フォーム デザイナで生成されたコード "
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
    Public WithEvents FramePort As System.Windows.Forms.GroupBox
    Public WithEvents PortText As System.Windows.Forms.TextBox
    Public WithEvents FrameBaud As System.Windows.Forms.GroupBox
    Public WithEvents RadioButton1200 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2400 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton4800 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton9600 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton14400 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton19200 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton28800 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton38400 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton56000 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton128000 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton256000 As System.Windows.Forms.RadioButton
    Public WithEvents FrameData As System.Windows.Forms.GroupBox
    Public WithEvents DataList As System.Windows.Forms.ComboBox
    Public WithEvents FrameParity As System.Windows.Forms.GroupBox
    Public WithEvents ParityList As System.Windows.Forms.ComboBox
    Public WithEvents FrameStop As System.Windows.Forms.GroupBox
    Public WithEvents StopList As System.Windows.Forms.ComboBox
    Public WithEvents FrameFlow As System.Windows.Forms.GroupBox
    Public WithEvents FlwN As System.Windows.Forms.RadioButton
    Public WithEvents FlwX As System.Windows.Forms.RadioButton
    Public WithEvents FlwR As System.Windows.Forms.RadioButton
    Public WithEvents FlwRX As System.Windows.Forms.RadioButton
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents DlmList As System.Windows.Forms.ComboBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents TimOutText As System.Windows.Forms.TextBox
    Public WithEvents FrameMode As System.Windows.Forms.GroupBox
    Public WithEvents OpText As System.Windows.Forms.RadioButton
    Public WithEvents OpBin As System.Windows.Forms.RadioButton
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents BinDlmText As System.Windows.Forms.TextBox
    Public WithEvents RSNGButton As System.Windows.Forms.Button
    Public WithEvents RSOKButton As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FramePort = New System.Windows.Forms.GroupBox
        Me.PortText = New System.Windows.Forms.TextBox
        Me.FrameBaud = New System.Windows.Forms.GroupBox
        Me.RadioButton1200 = New System.Windows.Forms.RadioButton
        Me.RadioButton2400 = New System.Windows.Forms.RadioButton
        Me.RadioButton4800 = New System.Windows.Forms.RadioButton
        Me.RadioButton9600 = New System.Windows.Forms.RadioButton
        Me.RadioButton14400 = New System.Windows.Forms.RadioButton
        Me.RadioButton19200 = New System.Windows.Forms.RadioButton
        Me.RadioButton28800 = New System.Windows.Forms.RadioButton
        Me.RadioButton38400 = New System.Windows.Forms.RadioButton
        Me.RadioButton56000 = New System.Windows.Forms.RadioButton
        Me.RadioButton128000 = New System.Windows.Forms.RadioButton
        Me.RadioButton256000 = New System.Windows.Forms.RadioButton
        Me.FrameData = New System.Windows.Forms.GroupBox
        Me.DataList = New System.Windows.Forms.ComboBox
        Me.FrameParity = New System.Windows.Forms.GroupBox
        Me.ParityList = New System.Windows.Forms.ComboBox
        Me.FrameStop = New System.Windows.Forms.GroupBox
        Me.StopList = New System.Windows.Forms.ComboBox
        Me.FrameFlow = New System.Windows.Forms.GroupBox
        Me.FlwN = New System.Windows.Forms.RadioButton
        Me.FlwX = New System.Windows.Forms.RadioButton
        Me.FlwR = New System.Windows.Forms.RadioButton
        Me.FlwRX = New System.Windows.Forms.RadioButton
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.DlmList = New System.Windows.Forms.ComboBox
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.TimOutText = New System.Windows.Forms.TextBox
        Me.FrameMode = New System.Windows.Forms.GroupBox
        Me.OpText = New System.Windows.Forms.RadioButton
        Me.OpBin = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.BinDlmText = New System.Windows.Forms.TextBox
        Me.RSNGButton = New System.Windows.Forms.Button
        Me.RSOKButton = New System.Windows.Forms.Button
        Me.FramePort.SuspendLayout()
        Me.FrameBaud.SuspendLayout()
        Me.FrameData.SuspendLayout()
        Me.FrameParity.SuspendLayout()
        Me.FrameStop.SuspendLayout()
        Me.FrameFlow.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.FrameMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramePort
        '
        Me.FramePort.Controls.Add(Me.PortText)
        Me.FramePort.Location = New System.Drawing.Point(8, 8)
        Me.FramePort.Name = "FramePort"
        Me.FramePort.Size = New System.Drawing.Size(95, 45)
        Me.FramePort.TabIndex = 0
        Me.FramePort.TabStop = False
        Me.FramePort.Text = "Port(COM)"
        '
        'PortText
        '
        Me.PortText.Location = New System.Drawing.Point(12, 17)
        Me.PortText.MaxLength = 3
        Me.PortText.Name = "PortText"
        Me.PortText.Size = New System.Drawing.Size(47, 19)
        Me.PortText.TabIndex = 0
        Me.PortText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrameBaud
        '
        Me.FrameBaud.Controls.Add(Me.RadioButton1200)
        Me.FrameBaud.Controls.Add(Me.RadioButton2400)
        Me.FrameBaud.Controls.Add(Me.RadioButton4800)
        Me.FrameBaud.Controls.Add(Me.RadioButton9600)
        Me.FrameBaud.Controls.Add(Me.RadioButton14400)
        Me.FrameBaud.Controls.Add(Me.RadioButton19200)
        Me.FrameBaud.Controls.Add(Me.RadioButton28800)
        Me.FrameBaud.Controls.Add(Me.RadioButton38400)
        Me.FrameBaud.Controls.Add(Me.RadioButton56000)
        Me.FrameBaud.Controls.Add(Me.RadioButton128000)
        Me.FrameBaud.Controls.Add(Me.RadioButton256000)
        Me.FrameBaud.Location = New System.Drawing.Point(8, 58)
        Me.FrameBaud.Name = "FrameBaud"
        Me.FrameBaud.Size = New System.Drawing.Size(196, 160)
        Me.FrameBaud.TabIndex = 2
        Me.FrameBaud.TabStop = False
        Me.FrameBaud.Text = "BaudRate"
        '
        'RadioButton1200
        '
        Me.RadioButton1200.Location = New System.Drawing.Point(12, 18)
        Me.RadioButton1200.Name = "RadioButton1200"
        Me.RadioButton1200.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton1200.TabIndex = 0
        Me.RadioButton1200.TabStop = True
        Me.RadioButton1200.Text = "1200"
        '
        'RadioButton2400
        '
        Me.RadioButton2400.Location = New System.Drawing.Point(12, 40)
        Me.RadioButton2400.Name = "RadioButton2400"
        Me.RadioButton2400.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton2400.TabIndex = 1
        Me.RadioButton2400.TabStop = True
        Me.RadioButton2400.Text = "2400"
        '
        'RadioButton4800
        '
        Me.RadioButton4800.Location = New System.Drawing.Point(12, 62)
        Me.RadioButton4800.Name = "RadioButton4800"
        Me.RadioButton4800.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton4800.TabIndex = 2
        Me.RadioButton4800.TabStop = True
        Me.RadioButton4800.Text = "4800"
        '
        'RadioButton9600
        '
        Me.RadioButton9600.Location = New System.Drawing.Point(12, 84)
        Me.RadioButton9600.Name = "RadioButton9600"
        Me.RadioButton9600.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton9600.TabIndex = 3
        Me.RadioButton9600.TabStop = True
        Me.RadioButton9600.Text = "9600"
        '
        'RadioButton14400
        '
        Me.RadioButton14400.Location = New System.Drawing.Point(12, 106)
        Me.RadioButton14400.Name = "RadioButton14400"
        Me.RadioButton14400.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton14400.TabIndex = 4
        Me.RadioButton14400.TabStop = True
        Me.RadioButton14400.Text = "14400"
        '
        'RadioButton19200
        '
        Me.RadioButton19200.Location = New System.Drawing.Point(12, 128)
        Me.RadioButton19200.Name = "RadioButton19200"
        Me.RadioButton19200.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton19200.TabIndex = 5
        Me.RadioButton19200.TabStop = True
        Me.RadioButton19200.Text = "19200"
        '
        'RadioButton28800
        '
        Me.RadioButton28800.Location = New System.Drawing.Point(102, 18)
        Me.RadioButton28800.Name = "RadioButton28800"
        Me.RadioButton28800.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton28800.TabIndex = 6
        Me.RadioButton28800.TabStop = True
        Me.RadioButton28800.Text = "28800"
        '
        'RadioButton38400
        '
        Me.RadioButton38400.Location = New System.Drawing.Point(102, 40)
        Me.RadioButton38400.Name = "RadioButton38400"
        Me.RadioButton38400.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton38400.TabIndex = 7
        Me.RadioButton38400.TabStop = True
        Me.RadioButton38400.Text = "38400"
        '
        'RadioButton56000
        '
        Me.RadioButton56000.Location = New System.Drawing.Point(102, 62)
        Me.RadioButton56000.Name = "RadioButton56000"
        Me.RadioButton56000.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton56000.TabIndex = 8
        Me.RadioButton56000.TabStop = True
        Me.RadioButton56000.Text = "56000"
        '
        'RadioButton128000
        '
        Me.RadioButton128000.Location = New System.Drawing.Point(102, 84)
        Me.RadioButton128000.Name = "RadioButton128000"
        Me.RadioButton128000.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton128000.TabIndex = 9
        Me.RadioButton128000.TabStop = True
        Me.RadioButton128000.Text = "128000"
        '
        'RadioButton256000
        '
        Me.RadioButton256000.Location = New System.Drawing.Point(102, 106)
        Me.RadioButton256000.Name = "RadioButton256000"
        Me.RadioButton256000.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton256000.TabIndex = 10
        Me.RadioButton256000.TabStop = True
        Me.RadioButton256000.Text = "256000"
        '
        'FrameData
        '
        Me.FrameData.Controls.Add(Me.DataList)
        Me.FrameData.Location = New System.Drawing.Point(109, 8)
        Me.FrameData.Name = "FrameData"
        Me.FrameData.Size = New System.Drawing.Size(95, 45)
        Me.FrameData.TabIndex = 1
        Me.FrameData.TabStop = False
        Me.FrameData.Text = "DataBits"
        '
        'DataList
        '
        Me.DataList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataList.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.DataList.Location = New System.Drawing.Point(12, 16)
        Me.DataList.Name = "DataList"
        Me.DataList.Size = New System.Drawing.Size(70, 20)
        Me.DataList.TabIndex = 0
        '
        'FrameParity
        '
        Me.FrameParity.Controls.Add(Me.ParityList)
        Me.FrameParity.Location = New System.Drawing.Point(212, 8)
        Me.FrameParity.Name = "FrameParity"
        Me.FrameParity.Size = New System.Drawing.Size(95, 45)
        Me.FrameParity.TabIndex = 3
        Me.FrameParity.TabStop = False
        Me.FrameParity.Text = "Parity"
        '
        'ParityList
        '
        Me.ParityList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ParityList.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.ParityList.Location = New System.Drawing.Point(12, 16)
        Me.ParityList.Name = "ParityList"
        Me.ParityList.Size = New System.Drawing.Size(70, 20)
        Me.ParityList.TabIndex = 0
        '
        'FrameStop
        '
        Me.FrameStop.Controls.Add(Me.StopList)
        Me.FrameStop.Location = New System.Drawing.Point(313, 8)
        Me.FrameStop.Name = "FrameStop"
        Me.FrameStop.Size = New System.Drawing.Size(95, 45)
        Me.FrameStop.TabIndex = 4
        Me.FrameStop.TabStop = False
        Me.FrameStop.Text = "StopBits"
        '
        'StopList
        '
        Me.StopList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StopList.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.StopList.Location = New System.Drawing.Point(12, 16)
        Me.StopList.Name = "StopList"
        Me.StopList.Size = New System.Drawing.Size(70, 20)
        Me.StopList.TabIndex = 0
        '
        'FrameFlow
        '
        Me.FrameFlow.Controls.Add(Me.FlwN)
        Me.FrameFlow.Controls.Add(Me.FlwX)
        Me.FrameFlow.Controls.Add(Me.FlwR)
        Me.FrameFlow.Controls.Add(Me.FlwRX)
        Me.FrameFlow.Location = New System.Drawing.Point(212, 58)
        Me.FrameFlow.Name = "FrameFlow"
        Me.FrameFlow.Size = New System.Drawing.Size(196, 110)
        Me.FrameFlow.TabIndex = 5
        Me.FrameFlow.TabStop = False
        Me.FrameFlow.Text = "Flow Control"
        '
        'FlwN
        '
        Me.FlwN.Location = New System.Drawing.Point(12, 18)
        Me.FlwN.Name = "FlwN"
        Me.FlwN.Size = New System.Drawing.Size(176, 20)
        Me.FlwN.TabIndex = 0
        Me.FlwN.TabStop = True
        Me.FlwN.Text = "None"
        '
        'FlwX
        '
        Me.FlwX.Location = New System.Drawing.Point(12, 40)
        Me.FlwX.Name = "FlwX"
        Me.FlwX.Size = New System.Drawing.Size(176, 20)
        Me.FlwX.TabIndex = 1
        Me.FlwX.TabStop = True
        Me.FlwX.Text = "Xon/Xoff"
        '
        'FlwR
        '
        Me.FlwR.Location = New System.Drawing.Point(12, 62)
        Me.FlwR.Name = "FlwR"
        Me.FlwR.Size = New System.Drawing.Size(176, 20)
        Me.FlwR.TabIndex = 2
        Me.FlwR.TabStop = True
        Me.FlwR.Text = "RTS/CTS"
        '
        'FlwRX
        '
        Me.FlwRX.Location = New System.Drawing.Point(12, 84)
        Me.FlwRX.Name = "FlwRX"
        Me.FlwRX.Size = New System.Drawing.Size(176, 20)
        Me.FlwRX.TabIndex = 3
        Me.FlwRX.TabStop = True
        Me.FlwRX.Text = "RTS/CTS + Xon/Xoff"
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.DlmList)
        Me.Frame6.Location = New System.Drawing.Point(212, 173)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(95, 45)
        Me.Frame6.TabIndex = 6
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Delimiter"
        '
        'DlmList
        '
        Me.DlmList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DlmList.Items.AddRange(New Object() {"CR+LF", "CR", "LF", "None"})
        Me.DlmList.Location = New System.Drawing.Point(12, 16)
        Me.DlmList.Name = "DlmList"
        Me.DlmList.Size = New System.Drawing.Size(70, 20)
        Me.DlmList.TabIndex = 0
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.TimOutText)
        Me.Frame7.Location = New System.Drawing.Point(313, 173)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(95, 45)
        Me.Frame7.TabIndex = 7
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "TimeOut(S)"
        '
        'TimOutText
        '
        Me.TimOutText.Location = New System.Drawing.Point(12, 17)
        Me.TimOutText.MaxLength = 3
        Me.TimOutText.Name = "TimOutText"
        Me.TimOutText.Size = New System.Drawing.Size(47, 19)
        Me.TimOutText.TabIndex = 0
        Me.TimOutText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrameMode
        '
        Me.FrameMode.Controls.Add(Me.OpText)
        Me.FrameMode.Controls.Add(Me.OpBin)
        Me.FrameMode.Controls.Add(Me.Label1)
        Me.FrameMode.Controls.Add(Me.BinDlmText)
        Me.FrameMode.Location = New System.Drawing.Point(8, 224)
        Me.FrameMode.Name = "FrameMode"
        Me.FrameMode.Size = New System.Drawing.Size(400, 45)
        Me.FrameMode.TabIndex = 8
        Me.FrameMode.TabStop = False
        Me.FrameMode.Text = "InputMode"
        '
        'OpText
        '
        Me.OpText.Location = New System.Drawing.Point(12, 18)
        Me.OpText.Name = "OpText"
        Me.OpText.Size = New System.Drawing.Size(80, 20)
        Me.OpText.TabIndex = 0
        Me.OpText.TabStop = True
        Me.OpText.Text = "Text"
        '
        'OpBin
        '
        Me.OpBin.Location = New System.Drawing.Point(102, 18)
        Me.OpBin.Name = "OpBin"
        Me.OpBin.Size = New System.Drawing.Size(80, 20)
        Me.OpBin.TabIndex = 1
        Me.OpBin.TabStop = True
        Me.OpBin.Text = "Binary"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(204, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Binary Delimiter(Hex):"
        '
        'BinDlmText
        '
        Me.BinDlmText.Location = New System.Drawing.Point(340, 17)
        Me.BinDlmText.MaxLength = 2
        Me.BinDlmText.Name = "BinDlmText"
        Me.BinDlmText.Size = New System.Drawing.Size(40, 19)
        Me.BinDlmText.TabIndex = 3
        Me.BinDlmText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RSNGButton
        '
        Me.RSNGButton.CausesValidation = False
        Me.RSNGButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RSNGButton.Location = New System.Drawing.Point(350, 278)
        Me.RSNGButton.Name = "RSNGButton"
        Me.RSNGButton.Size = New System.Drawing.Size(58, 35)
        Me.RSNGButton.TabIndex = 10
        Me.RSNGButton.Text = "Cancel"
        Me.RSNGButton.UseVisualStyleBackColor = True
        '
        'RSOKButton
        '
        Me.RSOKButton.Location = New System.Drawing.Point(286, 278)
        Me.RSOKButton.Name = "RSOKButton"
        Me.RSOKButton.Size = New System.Drawing.Size(58, 35)
        Me.RSOKButton.TabIndex = 9
        Me.RSOKButton.Text = "OK"
        Me.RSOKButton.UseVisualStyleBackColor = True
        '
        'RS232C_Settings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.RSNGButton
        Me.ClientSize = New System.Drawing.Size(416, 322)
        Me.Controls.Add(Me.FramePort)
        Me.Controls.Add(Me.FrameData)
        Me.Controls.Add(Me.FrameBaud)
        Me.Controls.Add(Me.FrameParity)
        Me.Controls.Add(Me.FrameStop)
        Me.Controls.Add(Me.FrameFlow)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.FrameMode)
        Me.Controls.Add(Me.RSOKButton)
        Me.Controls.Add(Me.RSNGButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RS232C_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RS232C_Settings"
        Me.FramePort.ResumeLayout(False)
        Me.FramePort.PerformLayout()
        Me.FrameBaud.ResumeLayout(False)
        Me.FrameData.ResumeLayout(False)
        Me.FrameParity.ResumeLayout(False)
        Me.FrameStop.ResumeLayout(False)
        Me.FrameFlow.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.FrameMode.ResumeLayout(False)
        Me.FrameMode.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
