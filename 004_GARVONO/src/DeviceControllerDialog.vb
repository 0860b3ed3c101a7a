' Declares the designer half of a Windows Forms dialog: its controls as public WithEvents fields,
' a constructor that builds them and attaches event handlers, and the form-level constants and
' per-axis arrays that the rest of the class reads and writes. Each device family (MINI, CSG, 102,
' 2XX, MS, OMEC, PKA, ECC, RMC, FC) has its own combo box, and most also have a text box and a
' DataGridView. The per-axis settings live in parallel arrays, where one index means the same axis
' in every array. InitializeComponent must finish before any handler is attached, because the
' control fields stay Nothing until it runs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナによって生成されたコード "
	''' <summary>
	''' Builds the controls first and then wires their events, so every handler below is subscribed
	''' exactly once for the life of the form.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

        ' Handlers are attached with AddHandler, not Handles clauses, so adding a Handles clause
        ' for the same event to a target method would make it run twice per event.
        AddHandler CancelButton_Renamed.Click, AddressOf Me.CancelButton_Renamed_Click
        ' CmbAnsMode gets only SelectedIndexChanged, while every device combo below gets both
        ' SelectedIndexChanged and Leave, so its handler also runs when focus leaves the box
        ' without a change.
        AddHandler CmbAnsMode.SelectedIndexChanged, AddressOf Me.CmbAnsMode_SelectedIndexChanged
        AddHandler CmbInputMINI.SelectedIndexChanged, AddressOf Me.CmbInputMINI_SelectedIndexChanged
        AddHandler CmbInputMINI.Leave, AddressOf Me.CmbInputMini_Leave
        AddHandler CmbInputCSG.SelectedIndexChanged, AddressOf Me.CmbInputCSG_SelectedIndexChanged
        AddHandler CmbInputCSG.Leave, AddressOf Me.CmbInputCSG_Leave
        AddHandler CmbInput102.SelectedIndexChanged, AddressOf Me.CmbInput102_SelectedIndexChanged
        AddHandler CmbInput102.Leave, AddressOf Me.CmbInput102_Leave
        AddHandler CmbInput2XX.SelectedIndexChanged, AddressOf Me.CmbInput2XX_SelectedIndexChanged
        AddHandler CmbInput2XX.Leave, AddressOf Me.CmbInput2XX_Leave
        AddHandler CmbInputMS.SelectedIndexChanged, AddressOf Me.CmbInputMS_SelectedIndexChanged
        AddHandler CmbInputMS.Leave, AddressOf Me.CmbInputMS_Leave
        AddHandler CmbInputOMEC.SelectedIndexChanged, AddressOf Me.CmbInputOMEC_SelectedIndexChanged
        AddHandler CmbInputOMEC.Leave, AddressOf Me.CmbInputOMEC_Leave
        AddHandler CmbInputPKA.SelectedIndexChanged, AddressOf Me.CmbInputPKA_SelectedIndexChanged
        AddHandler CmbInputPKA.Leave, AddressOf Me.CmbInputPKA_Leave
        AddHandler CmbInputECC.SelectedIndexChanged, AddressOf Me.CmbInputECC_SelectedIndexChanged
        AddHandler CmbInputECC.Leave, AddressOf Me.CmbInputECC_Leave
        AddHandler CmbInputRMC.SelectedIndexChanged, AddressOf Me.CmbInputRMC_SelectedIndexChanged
        AddHandler CmbInputRMC.Leave, AddressOf Me.CmbInputRMC_Leave
        AddHandler CmbInputFC.SelectedIndexChanged, AddressOf Me.CmbInputFC_SelectedIndexChanged
        AddHandler CmbInputFC.Leave, AddressOf Me.CmbInputFC_Leave
        AddHandler CmdGraphicSet.Click, AddressOf Me.CmdGraphicSet_Click
        AddHandler OKButton.Click, AddressOf Me.OKButton_Click
        ' Three timeout or correction text boxes filter raw keystrokes through KeyPress, while
        ' TextInterval, TxtStpTimeout and TextRange use Validating, which can keep focus in the
        ' box by setting e.Cancel.
        AddHandler TextStopTimeOut.KeyPress, AddressOf Me.TextStopTimeOut_KeyPress
        AddHandler TextCmdTimeOut.KeyPress, AddressOf Me.TextCmdTimeOut_KeyPress
        AddHandler TxtMSHosei.KeyPress, AddressOf Me.TxtMSHosei_KeyPress
        AddHandler TextInterval.Validating, AddressOf Me.TextInterval_Validating
        ' MINI, ECC and RMC grids get no CellValidated handler; the other seven grids get
        ' CellClick, CellEnter, CellValidated, KeyDown, KeyPress and Scroll.
        AddHandler FGridMINI.CellClick, AddressOf Me.FGridMINI_CellClick
        AddHandler FGridMINI.CellEnter, AddressOf Me.FGridMINI_CellEnter
        AddHandler FGridMINI.KeyDown, AddressOf Me.FGridMINI_KeyDown
        AddHandler FGridMINI.KeyPress, AddressOf Me.FGridMINI_KeyPress
        AddHandler FGridMINI.Scroll, AddressOf Me.FGridMINI_Scroll1
        AddHandler FGridCSG.CellClick, AddressOf Me.FGridCSG_CellClick
        AddHandler FGridCSG.CellEnter, AddressOf Me.FGridCSG_CellEnter
        AddHandler FGridCSG.CellValidated, AddressOf Me.FGridCSG_CellValidated
        AddHandler FGridCSG.KeyDown, AddressOf Me.FGridCSG_KeyDown
        AddHandler FGridCSG.KeyPress, AddressOf Me.FGridCSG_KeyPress
        AddHandler FGridCSG.Scroll, AddressOf Me.FGridCSG_Scroll1
        AddHandler FGrid102.CellClick, AddressOf Me.FGrid102_CellClick
        AddHandler FGrid102.CellEnter, AddressOf Me.FGrid102_CellEnter
        AddHandler FGrid102.CellValidated, AddressOf Me.FGrid102_CellValidated
        AddHandler FGrid102.KeyDown, AddressOf Me.FGrid102_KeyDown
        AddHandler FGrid102.KeyPress, AddressOf Me.FGrid102_KeyPress
        AddHandler FGrid102.Scroll, AddressOf Me.FGrid102_Scroll1
        AddHandler FGrid2XX.CellClick, AddressOf Me.FGrid2XX_CellClick
        AddHandler FGrid2XX.CellEnter, AddressOf Me.FGrid2XX_CellEnter
        AddHandler FGrid2XX.CellValidated, AddressOf Me.FGrid2XX_CellValidated
        AddHandler FGrid2XX.KeyDown, AddressOf Me.FGrid2XX_KeyDown
        AddHandler FGrid2XX.KeyPress, AddressOf Me.FGrid2XX_KeyPress
        AddHandler FGrid2XX.Scroll, AddressOf Me.FGrid2XX_Scroll1
        AddHandler FGridMS.CellClick, AddressOf Me.FGridMS_CellClick
        AddHandler FGridMS.CellEnter, AddressOf Me.FGridMS_CellEnter
        AddHandler FGridMS.CellValidated, AddressOf Me.FGridMS_CellValidated
        AddHandler FGridMS.KeyDown, AddressOf Me.FGridMS_KeyDown
        AddHandler FGridMS.KeyPress, AddressOf Me.FGridMS_KeyPress
        AddHandler FGridMS.Scroll, AddressOf Me.FGridMS_Scroll1
        AddHandler FGridOMEC.CellClick, AddressOf Me.FGridOMEC_CellClick
        AddHandler FGridOMEC.CellEnter, AddressOf Me.FGridOMEC_CellEnter
        AddHandler FGridOMEC.CellValidated, AddressOf Me.FGridOMEC_CellValidated
        AddHandler FGridOMEC.KeyDown, AddressOf Me.FGridOMEC_KeyDown
        AddHandler FGridOMEC.KeyPress, AddressOf Me.FGridOMEC_KeyPress
        AddHandler FGridOMEC.Scroll, AddressOf Me.FGridOMEC_Scroll1
        AddHandler FGridPKA.CellClick, AddressOf Me.FGridPKA_CellClick
        AddHandler FGridPKA.CellEnter, AddressOf Me.FGridPKA_CellEnter
        AddHandler FGridPKA.CellValidated, AddressOf Me.FGridPKA_CellValidated
        AddHandler FGridPKA.KeyDown, AddressOf Me.FGridPKA_KeyDown
        AddHandler FGridPKA.KeyPress, AddressOf Me.FGridPKA_KeyPress
        AddHandler FGridPKA.Scroll, AddressOf Me.FGridPKA_Scroll1
        AddHandler FGridECC.CellClick, AddressOf Me.FGridECC_CellClick
        AddHandler FGridECC.CellEnter, AddressOf Me.FGridECC_CellEnter
        AddHandler FGridECC.KeyDown, AddressOf Me.FGridECC_KeyDown
        AddHandler FGridECC.KeyPress, AddressOf Me.FGridECC_KeyPress
        ' ECC and RMC scroll handlers are the methods without the "1" suffix, unlike the other
        ' grids, so they are separate targets from any Scroll1 method.
        AddHandler FGridECC.Scroll, AddressOf Me.FGridECC_Scroll
        ' Each of the three stop-type radio buttons has its own Click handler, so no handler can
        ' tell the buttons apart through its sender.
        AddHandler RadioStopType_0.Click, AddressOf Me.RadioStopType_0_Click
        AddHandler RadioStopType_1.Click, AddressOf Me.RadioStopType_1_Click
        AddHandler RadioStopType_2.Click, AddressOf Me.RadioStopType_2_Click
        AddHandler TxtStpTimeout.Validating, AddressOf Me.TxtStpTimeout_Validating
        AddHandler TextRange.Validating, AddressOf Me.TextRange_Validating
        AddHandler FGridRMC.CellClick, AddressOf Me.FGridRMC_CellClick
        AddHandler FGridRMC.CellEnter, AddressOf Me.FGridRMC_CellEnter
        AddHandler FGridRMC.KeyDown, AddressOf Me.FGridRMC_KeyDown
        AddHandler FGridRMC.KeyPress, AddressOf Me.FGridRMC_KeyPress
        AddHandler FGridRMC.Scroll, AddressOf Me.FGridRMC_Scroll
        AddHandler FGridFC.CellClick, AddressOf Me.FGridFC_CellClick
        AddHandler FGridFC.CellEnter, AddressOf Me.FGridFC_CellEnter
        AddHandler FGridFC.CellValidated, AddressOf Me.FGridFC_CellValidated
        AddHandler FGridFC.KeyDown, AddressOf Me.FGridFC_KeyDown
        AddHandler FGridFC.KeyPress, AddressOf Me.FGridFC_KeyPress
        AddHandler FGridFC.Scroll, AddressOf Me.FGridFC_Scroll1
    End Sub
	'Form は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose, and components stays Nothing when the
		' designer created no component needing it.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs on both paths so the window handle and child controls are released
		' even when Disposing is False.
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmbInputPKA As System.Windows.Forms.ComboBox
    Public WithEvents TxtInputPKA As System.Windows.Forms.TextBox
    Public WithEvents CmbHokan As System.Windows.Forms.ComboBox
    Public WithEvents FrameHokan As System.Windows.Forms.GroupBox
    Public WithEvents CmdGraphicSet As System.Windows.Forms.Button
    ''' <summary>
    ''' Leading-underscore option buttons get no handlers in the constructor.
    ''' </summary>
    Public WithEvents _OptAxisCtlType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptAxisCtlType_0 As System.Windows.Forms.RadioButton
    Public WithEvents FrameGraphic As System.Windows.Forms.GroupBox
    Public WithEvents TxtInputOMEC As System.Windows.Forms.TextBox
    Public WithEvents CmbInputOMEC As System.Windows.Forms.ComboBox
    Public WithEvents TextInterval As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents FrameInterval As System.Windows.Forms.GroupBox
    Public WithEvents TxtMSHosei As System.Windows.Forms.TextBox
    Public WithEvents FrameMSHosei As System.Windows.Forms.GroupBox
    Public WithEvents CmbIOMode As System.Windows.Forms.ComboBox
    Public WithEvents FrameIOMode As System.Windows.Forms.GroupBox
    Public WithEvents CmbIOSign As System.Windows.Forms.ComboBox
    Public WithEvents FrameIOSign As System.Windows.Forms.GroupBox
    Public WithEvents CmbTrigger As System.Windows.Forms.ComboBox
    Public WithEvents FrameTrigger As System.Windows.Forms.GroupBox
    Public WithEvents TxtInputMS As System.Windows.Forms.TextBox
    Public WithEvents FGridMINI As System.Windows.Forms.DataGridView
    Public WithEvents FGridCSG As System.Windows.Forms.DataGridView
    Public WithEvents FGrid102 As System.Windows.Forms.DataGridView
    Public WithEvents FGrid2XX As System.Windows.Forms.DataGridView
    Public WithEvents FGridMS As System.Windows.Forms.DataGridView
    Public WithEvents FGridOMEC As System.Windows.Forms.DataGridView
    Public WithEvents FGridPKA As System.Windows.Forms.DataGridView
    Public WithEvents CmbInputECC As System.Windows.Forms.ComboBox
    Public WithEvents TxtInputECC As System.Windows.Forms.TextBox
    Public WithEvents FGridECC As System.Windows.Forms.DataGridView
    Public WithEvents GroupStopType As System.Windows.Forms.GroupBox
    Public WithEvents RadioStopType_2 As System.Windows.Forms.RadioButton
    Public WithEvents LabelStopType_1_Unit As System.Windows.Forms.Label
    Public WithEvents TxtStpTimeout As System.Windows.Forms.TextBox
    Public WithEvents LabelStopType_1 As System.Windows.Forms.Label
    Public WithEvents RadioStopType_1 As System.Windows.Forms.RadioButton
    Public WithEvents LabelStopType_0_Unit As System.Windows.Forms.Label
    Public WithEvents TextRange As System.Windows.Forms.TextBox
    Public WithEvents LabelStopType_0 As System.Windows.Forms.Label
    Public WithEvents RadioStopType_0 As System.Windows.Forms.RadioButton
    Public WithEvents CmbInputRMC As System.Windows.Forms.ComboBox
    Public WithEvents TxtInputRMC As System.Windows.Forms.TextBox
    Public WithEvents FGridRMC As System.Windows.Forms.DataGridView
    Public WithEvents FGridFC As System.Windows.Forms.DataGridView
    Public WithEvents CmbInputFC As System.Windows.Forms.ComboBox
    Public WithEvents TxtInputFC As System.Windows.Forms.TextBox
#End Region 

    ''' <summary>
    ''' Arrays declared as (AXIS_MAX) hold indices 0 through 8, nine elements each; for example,
    ''' d_Connect(8) is valid but d_Connect(9) raises IndexOutOfRangeException.
    ''' </summary>
    Const AXIS_MAX As Short = 8

    ''' <summary>
    ''' All d_ arrays below share this bound, so changing AXIS_MAX resizes every per-axis array
    ''' together.
    ''' </summary>
    Dim d_Connect(AXIS_MAX) As Boolean

    'グリッド位置
    Const GRID_MINI As Short = 1
    ''' <summary>
    ''' Grid numbers run from 1 to 12 without gaps, and eSEL reuses them, so renumbering a constant
    ''' also changes the matching enum value.
    ''' </summary>
    Const GRID_CSG As Short = 2
    Const GRID_102 As Short = 3
    Const GRID_2XX As Short = 4
    Const GRID_MS As Short = 5
    ''' <summary>
    ''' GRID_5P has no eSEL member of its own name; eSEL maps it to CSG_LA.
    ''' </summary>
    Const GRID_5P As Short = 6
    ''' <summary>
    ''' GRID_PAT, GRID_PKA and GRID_RMC (7, 9, 11) have no eSEL member, so casting those values to
    ''' eSEL yields an unnamed value.
    ''' </summary>
    Const GRID_PAT As Short = 7
    Const GRID_OMEC As Short = 8
    Const GRID_PKA As Short = 9
    Const GRID_ECC As Short = 10
    Const GRID_RMC As Short = 11
    Const GRID_FC As Short = 12

    ''' <summary>
    ''' Grid types by layout, as CheckInputErr selects them; CSG_LA is the CSG layout of SHOT-102 in
    ''' MINI-5P mode.
    ''' </summary>
    Private Enum eSEL As Short
        MINI = GRID_MINI
        CSG = GRID_CSG
        SG102 = GRID_102
        SG200 = GRID_2XX
        MS = GRID_MS
        CSG_LA = GRID_5P
        OMEC = GRID_OMEC
        ECCSG = GRID_ECC
        FC = GRID_FC
    End Enum

    ''' <summary>
    ''' Bio models by MarkType, paired 2-axis/4-axis in the order CheckInputBio pairs them (62/66,
    ''' 63/67, 64/68, 65/69).
    ''' </summary>
    Private Enum eMACHINE As Short
        ''' <summary>
        ''' Values come from the DEV_ constants, and because the enum is Short, each constant must
        ''' fit in -32768 to 32767 or compilation fails.
        ''' </summary>
        SGBIO = DEV_BS302GS_001
        SGBIO4 = DEV_BS304GS_001
        SGBIO_XY = DEV_BS302GS_002
        SGBIO_XY4 = DEV_BS304GS_002
        SGBIO_FC4 = DEV_BS302GS_005
        SGBIO4_FC4 = DEV_BS304GS_005
        SGBIO_FC = DEV_BS302GS_010
        SGBIO4_FC = DEV_BS304GS_010
    End Enum

    ' OLE colour values, as RedAtNotUse passes them to ColorTranslator.FromOle.
    Const vbRed As Integer = &HFF
    Const vbBlack As Integer = &H0

    ''' <summary>
    ''' Axis names are indexed like every other per-axis array, so index 0 is a usable slot.
    ''' </summary>
    Dim d_AxisName(AXIS_MAX) As String

    ''' <summary>
    ''' Minimum, maximum and rate speeds are numeric, while the four preset speeds below are kept as
    ''' strings.
    ''' </summary>
    Dim d_MinSpeed(AXIS_MAX) As Integer
    Dim d_MaxSpeed(AXIS_MAX) As Integer
    Dim d_RateSpeed(AXIS_MAX) As Integer

    ''' <summary>
    ''' Range is Short, so stored values are limited to -32768 to 32767.
    ''' </summary>
    Dim d_Range(AXIS_MAX) As Short
    Dim d_PulseRate(AXIS_MAX) As Double
    Dim d_Unit(AXIS_MAX) As String

    Dim d_Speed1(AXIS_MAX) As String
    Dim d_Speed2(AXIS_MAX) As String
    Dim d_Speed3(AXIS_MAX) As String
    Dim d_Speed4(AXIS_MAX) As String
    ''' <summary>
    ''' Revolution divisions are Short as well.
    ''' </summary>
    Dim d_RevDiv(AXIS_MAX) As Short

    Dim d_Resolution(AXIS_MAX) As Single        'RMC分解能追加   2002.01.20

    Dim d_LsLev(AXIS_MAX) As Boolean

    Dim d_RevOrigin(AXIS_MAX) As Boolean

    ''' <summary>
    ''' Pitch and distance are Double, while the turn count is Short.
    ''' </summary>
    Dim d_Pitch(AXIS_MAX) As Double
    Dim d_Dist(AXIS_MAX) As Double
    Dim d_Turn(AXIS_MAX) As Short

    ''' <summary>
    ''' Boolean per-axis flags default to False for every axis until set.
    ''' </summary>
    Dim d_SetPos(AXIS_MAX) As Boolean

    Dim d_Sync(AXIS_MAX) As Boolean

    '2.00A    ECCﾄﾞﾗｲﾊﾞｰ対応 2009/07/09
    Dim d_ECC_ActorType(AXIS_MAX) As Integer ' 軸ごとの駆動ユニット(0:SXユニット、1:HPSユニット)
    Dim d_ECC_AxisHz(AXIS_MAX) As Integer    ' 周波数設定値
    Dim d_ECC_AxisVolt(AXIS_MAX) As Integer  ' 電圧設定値
    '2.00A    ECCﾄﾞﾗｲﾊﾞｰ対応 2009/07/09

    Dim d_Trigger As Boolean
    ''' <summary>
    ''' In VB.NET a comma list under one As clause types both names, so d_IOsign and d_StopTimeOut
    ''' are both Short.
    ''' </summary>
    Dim d_IOsign, d_StopTimeOut As Short
    ''' <summary>
    ''' The command timeout is Short, so values above 32767 cannot be held.
    ''' </summary>
    Dim d_CmdTimeOut As Short
    Dim d_IOmode As Boolean
    Dim d_AnsMode As Boolean
    ''' <summary>
    ''' d_MSHosei is Double even though it is typed into a text box.
    ''' </summary>
    Dim d_MSHosei As Double
    Dim d_Hokan As Boolean
    Dim d_ECC_WaitStopType As Short
    Dim d_ECC_InPosition As Integer

    ' ##### 2.00A FCﾄﾞﾗｲﾊﾞ対応 2009.08.12  #####
    Dim d_FC911_Type(AXIS_MAX) As Integer   ' 軸ごとのFC911、FC951のタイプ(0:FC911 1:FC951)
    ' #############################################

    Dim d_MarkType As Short
    Dim d_Answer As Boolean
    Dim d_GridType As Short
    ''' <summary>
    ''' d_NowCmbAnsMode is Short, separate from the Boolean d_AnsMode above.
    ''' </summary>
    Dim d_NowCmbAnsMode As Short
    ''' <summary>
    ''' Minimum and maximum bounds are Double, so comparisons against them use floating-point
    ''' values.
    ''' </summary>
    Dim d_MaxVal As Double
    Dim d_MinVal As Double
    Dim d_Interval_Enable As Boolean
    ''' <summary>
    ''' d_Interval is Short, with d_Interval_Enable kept as a separate Boolean flag.
    ''' </summary>
    Dim d_Interval As Short
    Dim d_EnvNum As Short

    ''' <summary>
    ''' Color is a structure, so these three fields hold Color.Empty until assigned, and painting
    ''' with them before that draws nothing visible.
    ''' </summary>
    Dim KOYUU_COL As System.Drawing.Color       ' 固有情報列色
    Dim SOUSA_COL As System.Drawing.Color       ' 操作パネル列色
    Dim KEISOKU_COL As System.Drawing.Color     ' 計測データ列色

End Class
