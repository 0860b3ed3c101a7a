Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        DGVSheetComboBox = Nothing
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents Mnu_File_Save As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_File_Load As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_File_Tmp1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Mnu_DeviceFile_Save As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_DeviceFile_Load As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_File_Tmp2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Mnu_File_End As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_File As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_Env As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_Info_Help As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_Info_Tmp1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Mnu_Info_Ver As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_Info_Tmp2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Mnu_Info_Regi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_Info As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents StartExcel As System.Windows.Forms.Button
    Public WithEvents TextCntUSB As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Frame18 As System.Windows.Forms.GroupBox
    Public WithEvents TextCntGPIB As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Frame17 As System.Windows.Forms.GroupBox
    Public WithEvents TextCntRS232C As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Frame16 As System.Windows.Forms.GroupBox
    Public WithEvents TextCntEnableSeigyo As System.Windows.Forms.TextBox
    Public WithEvents TextCntSeigyo As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Frame15 As System.Windows.Forms.GroupBox
    Public WithEvents TextCntKeisoku As System.Windows.Forms.TextBox
    Public WithEvents TextCntEnableKeisoku As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Frame14 As System.Windows.Forms.GroupBox
    Public WithEvents TextCntEnableMark As System.Windows.Forms.TextBox
    Public WithEvents TextCntMark As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Frame13 As System.Windows.Forms.GroupBox
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents CommandAdd As System.Windows.Forms.Button
    Public WithEvents CommandDel As System.Windows.Forms.Button
    Public WithEvents CommandSet As System.Windows.Forms.Button
    Public WithEvents CommandTerm As System.Windows.Forms.Button
    Public WithEvents CommandCtl As System.Windows.Forms.Button
    Public WithEvents CommandClear As System.Windows.Forms.Button
    Public WithEvents ComboFuncMain As System.Windows.Forms.ComboBox
    Public WithEvents Frame3 As System.Windows.Forms.Panel
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _OptionForm_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionForm_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionForm_2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents TextFile As System.Windows.Forms.TextBox
    Public WithEvents CommandRefFile As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents AddCommand As System.Windows.Forms.Button
    Public WithEvents CommandEnv As System.Windows.Forms.Button
    Public WithEvents DelCommand As System.Windows.Forms.Button
    Public WithEvents ClearCommand As System.Windows.Forms.Button
    Public WithEvents ComboFunc As System.Windows.Forms.ComboBox
End Class
