Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdDefault As System.Windows.Forms.Button
    Public WithEvents Frame24 As System.Windows.Forms.GroupBox
    Public WithEvents CmbFGridT As System.Windows.Forms.ComboBox
    Public WithEvents Frame23 As System.Windows.Forms.GroupBox
    Public WithEvents _OptClearStartPos_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptClearStartPos_0 As System.Windows.Forms.RadioButton
    Public WithEvents ChkDispErrMsg As System.Windows.Forms.CheckBox
    Public WithEvents ChkInstStartMsg As System.Windows.Forms.CheckBox
    Public WithEvents ChkReturnStartPos As System.Windows.Forms.CheckBox
    Public WithEvents ChkMultiSheet As System.Windows.Forms.CheckBox
    Public WithEvents CmdInstFileRef As System.Windows.Forms.Button
    Public WithEvents TxtInstFile As System.Windows.Forms.TextBox
    Public WithEvents LblClearStartPos As System.Windows.Forms.Label
    Public WithEvents Frame22 As System.Windows.Forms.GroupBox
    Public WithEvents TxtComment As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Frame21 As System.Windows.Forms.GroupBox
    Public WithEvents CmbDevList As System.Windows.Forms.ComboBox
    Public WithEvents CmdDevSet As System.Windows.Forms.Button
    Public WithEvents Frame20 As System.Windows.Forms.GroupBox
    Public WithEvents CmbMarkDev As System.Windows.Forms.ComboBox
    Public WithEvents TxtMark As System.Windows.Forms.TextBox
    Public WithEvents TxtNoMark As System.Windows.Forms.TextBox
    Public WithEvents LblMarkDev As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents FrameMarkDev As System.Windows.Forms.GroupBox
    Public WithEvents CmbMeasType As System.Windows.Forms.ComboBox
    Public WithEvents Frame25 As System.Windows.Forms.GroupBox
    Public WithEvents FrameExcel As System.Windows.Forms.Panel
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents CommandEnd As System.Windows.Forms.Button
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents LabelDay As System.Windows.Forms.Label
    Public WithEvents LabelInfo As System.Windows.Forms.Label
    Public WithEvents FrameProgInfo As System.Windows.Forms.GroupBox
    Public WithEvents LabelMesTitle As System.Windows.Forms.Label
    Public WithEvents LabelMesCnt As System.Windows.Forms.Label
    Public WithEvents LabelMsg As System.Windows.Forms.Label
End Class
