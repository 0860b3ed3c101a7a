' Holds the state of an axis-control form: a tooltip, menu items for axes 5 to 8, and private
' fields for the controller and its communication object, per-axis arrays and display flags.
Imports System.Diagnostics.Debug
Imports SGCSET.CtlSpecBasic
Imports SgUsbLib
Imports SGSELECT.SelPulseAxisClass
Imports LANG_INT.Translate
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods handle these menu items' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Mnu_Dsp_Ax5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Dsp_Ax6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Dsp_Ax7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Dsp_Ax8 As System.Windows.Forms.ToolStripMenuItem

#Region "Private Variable"
    Private d_ListNum As Short
    Private CtlNum As Short
    Private CommIF As Short
    Private CommNo As Short
    Private AxisCnt As Short					' A—“—p
    ''' <summary>
    ''' Typed as Object, so member calls on it are resolved at run time, and the assigned object
    ''' must provide every member that is called.
    ''' </summary>
    Private CommObj As Object				' ‚ÉCmUsb / CmEthr / CmComm / CmGpib ‚Ì‚¢‚¸‚ê‚©‚ªì¬‚³‚ê‚é
    Private Mark_Type As Short                              ' Mark‚ÌŽí—Þ
    ''' <summary>
    ''' These arrays are declared without bounds and stay Nothing until ReDim sizes them, so
    ''' indexing them earlier throws.
    ''' </summary>
    Private MovePulse() As Double                           ' •â³—p—Ê
    Private JogDir() As Boolean                             ' •â³•ûŒü

    'rate block processing
    Private Load_Flg As Boolean                             ' Flg for Block processing
    Private Acc_Flg As Boolean                              ' Flg for change seq/pls command
    Private StepVal As Integer

    Private mFRValue() As Double '  FR value array wise

    Private DspTop, DspLeft As Short
    Private Dsp_Err As Boolean
    Private AxisControll() As AxisCtlClass

#End Region
End Class
