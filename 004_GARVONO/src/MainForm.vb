' Declares the main window's controls and shared state: open and save dialogs, three sheet-grid
' columns and fourteen grid columns, a password-protection component, the ANSI WinHelp import with
' its command codes, short local aliases for device, interface, axis and I/O direction constants
' declared outside this class, and flags and list selections. With Option Strict Off, implicit
' narrowing and late binding compile, so Short fields here can take wider values without casts.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public rather than WithEvents, so no Handles clause can bind to these five components; there
    ''' are two open dialogs and two save dialogs, held separately.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CDlOpen As System.Windows.Forms.OpenFileDialog
    Public CDlSave As System.Windows.Forms.SaveFileDialog
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DGVSheet_CL1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVSheet_CL2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVSheet_CL3 As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' Seven grid columns: CL4 and CL6 are combo columns, CL5 is a button column and the rest are
    ''' text columns.
    ''' </summary>
    Friend WithEvents DGVGrid_CL1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGrid_CL2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGrid_CL3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGrid_CL4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVGrid_CL5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DGVGrid_CL6 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVGrid_CL7 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The _xxx set repeats the column types of DGVGrid_CL1 to CL7 one for one.
    ''' </summary>
    Friend WithEvents DGVGrid_CL1_xxx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGrid_CL2_xxx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGrid_CL3_xxx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGrid_CL4_xxx As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVGrid_CL5_xxx As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DGVGrid_CL6_xxx As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVGrid_CL7_xxx As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' WithEvents lets event handlers in the form bind to this component through Handles clauses.
    ''' </summary>
    Friend WithEvents PasswordProtectLCES As Newtone.ProtectKit.Win.PasswordProtect

    ''' <summary>
    ''' Alias WinHelpA selects the ANSI entry point, so lpHelpFile is marshaled as an ANSI string;
    ''' wCommand takes one of the HELP_ codes below, and dwData is read according to that command.
    ''' </summary>
    Private Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal hWnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer
    Const HELP_COMMAND As Integer = &H102
    Const HELP_CONTENTS As Integer = 3
    Const HELP_CONTEXT As Integer = &H1
    Const HELP_CONTEXTPOPUP As Integer = &H8
    Const HELP_FORCEFILE As Integer = &H9
    Const HELP_HELPONHELP As Integer = &H4
    ''' <summary>
    ''' HELP_INDEX equals HELP_CONTENTS (3), and HELP_SETINDEX equals HELP_SETCONTENTS (5), so each
    ''' pair sends the same command.
    ''' </summary>
    Const HELP_INDEX As Integer = &H3
    Const HELP_KEY As Integer = &H101
    Const HELP_MULTIKEY As Integer = &H201
    Const HELP_PARTIALKEY As Integer = &H105
    Const HELP_QUIT As Integer = &H2
    Const HELP_SETCONTENTS As Integer = &H5
    Const HELP_SETINDEX As Integer = &H5
    Const HELP_SETWINPOS As Integer = &H203
    ''' <summary>
    ''' Kind, model and interface codes as DeviceList holds them in Dev_kind, Dev_Mark and Dev_IF.
    ''' The model names here are found before the driver classes of the same spelling.
    ''' </summary>
    Private Const SG As Short = DEV_Controller
    Private Const PAT As Short = DEV_PAT001
    Private Const MARK102 As Short = DEV_MARK102
    ''' <summary>
    ''' The alias names differ from their targets here and at MARK202, so the DEV_ value, not the
    ''' local name, decides which model is matched.
    ''' </summary>
    Private Const MARK100 As Short = DEV_MINI5P
    Private Const CSG600R_TYPE_NO As Short = DEV_CSG602R
    Private Const MARK202 As Short = DEV_SHOT702
    Private Const SHOT302GS As Short = DEV_SHOT302GS
    Private Const SHOT304GS As Short = DEV_SHOT304GS
    Private Const GIP101 As Short = DEV_GIP101
    Private Const OMEC2 As Short = DEV_OMEC2BG
    Private Const OMEC4 As Short = DEV_OMEC4BG
    Private Const FINE501 As Short = DEV_FINE01
    Private Const FINE503 As Short = DEV_FINE503
    Private Const PKAID02_TYPE_NO As Short = DEV_PKAID02
    Private Const HIT8 As Short = DEV_HIT
    Private Const PGC04 As Short = DEV_PGC04
    Private Const HSC103 As Short = DEV_HSC103
    Private Const ECC As Short = DEV_ECC100
    ''' <summary>
    ''' ECC and STG_ECC100 hold the same value, so either name matches the same Dev_kind entry.
    ''' </summary>
    Private Const STG_ECC100 As Short = DEV_ECC100
    Private Const RMC102 As Short = DEV_RMC102
    Private Const FC911_Type_No As Short = DEV_FC911
    Private Const RS232C As Short = IF_RS232C
    Private Const GPIB As Short = IF_GPIB
    Private Const USB As Short = IF_USB
    Private Const LAN As Short = IF_LAN
    ''' <summary>
    ''' Each PORT_ name equals the bare interface name above it, for example PORT_LAN equals LAN.
    ''' </summary>
    Private Const PORT_RS232 As Short = IF_RS232C
    Private Const PORT_GPIB As Short = IF_GPIB
    Private Const PORT_USB As Short = IF_USB
    Private Const PORT_LAN As Short = IF_LAN
    Private Const MAX_DEVICE As Short = DEV_MAX
    Private Const C_MAXAXIS As Short = AXIS_MAX
    ''' <summary>
    ''' Being a Const, any test on it always takes its True branch.
    ''' </summary>
    Private Const JAPANESE As Boolean = True
    Private Const MAX_INSTSHEET As Short = MAX_INST_SHEET
    Private Const MAX_INSTTABLE As Short = MAX_SEL
    Private Const PHS_TX As Short = IO_WRITE
    Private Const PHS_RX As Short = IO_READ
    Private Const PHS_BOTH As Short = IO_WRITEREAD
    ''' <summary>
    ''' Two parallel sets of list-view working fields: this set ends with SelItem, the second with
    ''' SelItem2.
    ''' </summary>
    Private HeadX As ColumnHeader
    Private ListX As ListViewItem
    Private ImgX As Image
    Private SelItem As Short
    Private ClmxU As ColumnHeader
    Private ListU As ListViewItem
    Private ImgZ As Image
    Private SelItem2 As Short
    Private Sv_Interval As Short
    Private Sv_ExePosition As Short
    Private Manual_Mes_Flg As Boolean
    Private Msg_Flg As Boolean
    Private MsgProgramTabClick As Boolean
    Private MsgExcelTabClick As Boolean
    Private FileDialogFlg As Boolean
    Private Tim_Protect As Boolean
    Private DispFrameProgInfoFlg As Boolean                         'フレーム開放(True:Main計測実行中フラグ)
    Private _tabPageManager As TabPageManager                       'タブページマネージャー(タブページをHide/Showするためのクラス)
    Private listViewItemSorter As ListViewItemComparer

    ''' <summary>
    ''' Paired with OldInstSheetNo; both are Integer while the sheet limit MAX_INSTSHEET is Short,
    ''' so comparisons against it widen the Short.
    ''' </summary>
    Private CurInstSheetNo As Integer

    Private OldInstSheetNo As Integer
    ''' <summary>
    ''' The five Japanese labels pair in order with the five FORMAT_US_ labels, for example
    ''' FORMAT_COL with FORMAT_US_COL.
    ''' </summary>
    Private Const FORMAT_ALL As String = "シート指定"
    Private Const FORMAT_FORM As String = "セル指定"
    Private Const FORMAT_COL As String = "列指定"
    Private Const FORMAT_ROW As String = "行指定"
    Private Const FORMAT_RANGE As String = "範囲指定"
    Private Const FORMAT_US_ALL As String = "SHEET"
    Private Const FORMAT_US_FORM As String = "CELL"
    Private Const FORMAT_US_COL As String = "COLUMN"
    Private Const FORMAT_US_ROW As String = "ROW"
    Private Const FORMAT_US_RANGE As String = "RANGE"
    ' Format code 4, as the sheet grid's combo stores a cell-type sheet in Format_Renamed.
    Private Const FORMAT_CELL As Short = 4
    ''' <summary>
    ''' DataGridView reuses one editing control per cell type, so a reference held here points to
    ''' whichever combo cell is being edited at that moment.
    ''' </summary>
    Private DGVSheetComboBox As DataGridViewComboBoxEditingControl
    Private ReadSetFileFlg As Boolean
End Class
