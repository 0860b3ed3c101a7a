' Declares the designer half of a Windows Forms window that keeps per-axis state and per-axis
' control arrays across three axis slots (indices 0 to 2). Dispose releases the designer container
' before the base form's cleanup, and the constructor builds the form's controls through
' InitializeComponent.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AxisCtlECCForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on explicit disposal (disposing True), not during
            ' finalization, and the Nothing check covers a form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Mnu_Dsp_Ax2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Dsp_Ax3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' These six radio buttons form a P/M pair for each axis index 0, 1 and 2, with names matching
    ''' the Radio_StepDirP and Radio_StepDirM arrays.
    ''' </summary>
    Friend WithEvents _Radio_StepDirP_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Radio_StepDirM_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Radio_StepDirP_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _Radio_StepDirM_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _Radio_StepDirP_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _Radio_StepDirM_2 As System.Windows.Forms.RadioButton

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '
    '   d_ListNum   画面表示軸数
    '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Const ECC_AXIS_MAX As Short = 2
    Private d_ListNum As Short
    ''' <summary>
    ''' AxisControll(2) declares indices 0 to 2, which is three elements, but it is sized by the
    ''' literal 2 rather than by ECC_AXIS_MAX.
    ''' </summary>
    Private AxisControll(2) As AxisCtlECCClass

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'GP-IBドライバとGPIBボード間のコミュニケーションを
    'チェックする関数   IBCNT()を表わす定数
    'プロジェクト->参照追加->NationalInstrumets.NI4882.dllの
    '追加を行う。 PUBLISHサブルーチン参照
    '''''''''''''''''''''''''''''''''''''''''''''''''
    '軸数、軸アサイン関連
    '''''''''''''''''''''''''''''''''''''''''''''''''
    Dim CtlNum As Short 'ｺﾝﾄﾛｰﾗ数  CONFIGフォーム(SETUPボタン)で指定された台数
    Dim CommIF As Short 'ｲﾝﾀﾌｪｰｽ番号
    Dim CommNo As Short 'ｺﾝﾄﾛｰﾗ番号
    Dim AxisCnt As Short 'ラインタイプ単位の軸数

    Dim CommObj As Object
    Dim Load_Flg As Boolean
    Dim Acc_Flg As Boolean
    Dim Dsp_Err As Boolean
    Dim AxesNo As Short
    ''' <summary>
    ''' With ECC_AXIS_MAX = 2, each of these arrays has three slots, 0 to 2, so changing the
    ''' constant resizes them together.
    ''' </summary>
    Dim StepVal(ECC_AXIS_MAX) As Integer
    Dim StepDir(ECC_AXIS_MAX) As Boolean
    Dim MoveDataT(ECC_AXIS_MAX) As Double

    Dim AxisVolt(ECC_AXIS_MAX) As Integer

    ''' <summary>
    ''' These control arrays are declared without a size and stay Nothing until assigned, so
    ''' indexing them earlier throws NullReferenceException.
    ''' </summary>
    Dim LabelUnit() As System.Windows.Forms.Label
    Dim TextAxisName() As System.Windows.Forms.TextBox
    Public TextCurrentPos() As System.Windows.Forms.TextBox
    Dim TextSpeed() As System.Windows.Forms.TextBox
    Dim TextPulse() As System.Windows.Forms.TextBox
    Dim TextStep() As System.Windows.Forms.TextBox
    Dim TextVolt() As System.Windows.Forms.TextBox


    Dim pFFButton() As System.Windows.Forms.Button
    Dim pRRButton() As System.Windows.Forms.Button
    Dim mFFButton() As System.Windows.Forms.Button
    Dim mRRButton() As System.Windows.Forms.Button
    Dim CommandStep() As System.Windows.Forms.Button
    Dim CommandVolt() As System.Windows.Forms.Button

    Dim ResetButton() As System.Windows.Forms.Button
    Dim ZeroButton() As System.Windows.Forms.Button
    Dim StopButton() As System.Windows.Forms.Button
    Dim ReturnOriginButton() As System.Windows.Forms.Button

    Dim ComboSpeed() As System.Windows.Forms.ComboBox

    Dim Radio_StepDirM() As System.Windows.Forms.RadioButton
    Dim Radio_StepDirP() As System.Windows.Forms.RadioButton
    Dim FrameAxis() As System.Windows.Forms.GroupBox

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
