Partial Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

    Public WithEvents _CmdROrg_0 As System.Windows.Forms.Button
    Public WithEvents _CmdReturnOrg_0 As System.Windows.Forms.Button
    Public WithEvents _FrameCtl_0 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents _CmdYJOG_2 As System.Windows.Forms.Button
    Public WithEvents _CmdYJOG_3 As System.Windows.Forms.Button
    Public WithEvents _CmdYMove_1 As System.Windows.Forms.Button
    Public WithEvents _CmdStop_3 As System.Windows.Forms.Button
    Public WithEvents _CmdXJOG_0 As System.Windows.Forms.Button
    Public WithEvents _CmdXJOG_1 As System.Windows.Forms.Button
    Public WithEvents _CmdXMove_0 As System.Windows.Forms.Button
    Public WithEvents _CmdStop_2 As System.Windows.Forms.Button
    Public WithEvents _CmdYJOG_0 As System.Windows.Forms.Button
    Public WithEvents _CmdYJOG_1 As System.Windows.Forms.Button
    Public WithEvents _CmdYMove_0 As System.Windows.Forms.Button
    Public WithEvents _CmdXJOG_2 As System.Windows.Forms.Button
    Public WithEvents _CmdXJOG_3 As System.Windows.Forms.Button
    Public WithEvents _CmdStop_0 As System.Windows.Forms.Button
    Public WithEvents _CmdStop_1 As System.Windows.Forms.Button
    Public WithEvents _CmdXMove_1 As System.Windows.Forms.Button
    Public WithEvents PctArea As System.Windows.Forms.PictureBox
    Public WithEvents CmdMem As System.Windows.Forms.Button
    Public WithEvents CmdMove As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _CmdZMove_1 As System.Windows.Forms.Button
    Public WithEvents _CmdZMove_0 As System.Windows.Forms.Button
    Public WithEvents _CmdZJOG_1 As System.Windows.Forms.Button
    Public WithEvents _CmdZStop_1 As System.Windows.Forms.Button
    Public WithEvents _CmdZStop_0 As System.Windows.Forms.Button
    Public WithEvents _CmdZJOG_0 As System.Windows.Forms.Button
    Public WithEvents PctAreaZ As System.Windows.Forms.PictureBox
    Public WithEvents CmdAreaZUp As System.Windows.Forms.Button
    Public WithEvents CmdAreaZDown As System.Windows.Forms.Button
    Public WithEvents LblCursor As System.Windows.Forms.Label
    Public WithEvents LblArea As System.Windows.Forms.Label
    Public WithEvents FrameAreaDisp As System.Windows.Forms.GroupBox
    Public WithEvents LabelErr As System.Windows.Forms.Label
    Public WithEvents FrameAxis As System.Windows.Forms.Panel
End Class
