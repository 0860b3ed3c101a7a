' Handles the speed-up and list-run buttons on the main form and declares a list-view sort
' comparer. The speed-up handler binds the first named instruction sheet, builds the cell table
' through stdExcel and records success in RunCellTblFlg. The list-run handler writes the setting
' table while the form is minimized and its controls are locked, then refreshes device status and
' restores the form. The comparer keeps a sort column, order and mode, and toggles the order when
' the same column is set again.
Option Strict Off
Option Explicit On

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    Private Sub CmdSpeedUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSpeedUp.Click

        ' Any runtime error, and each failed check below, jumps to ErrSpeedUp, which shows the
        ' message and clears RunCellTblFlg.
        On Error GoTo ErrSpeedUp

        If stdExcel.Exl_CheckInstBookOpen() = False Then GoTo ErrSpeedUp

        Dim i As Short

        ' Only the first of the 128 slots with a non-empty name is used; if none is named,
        ' xlInstObj keeps whatever it held before.
        For i = 0 To 127
            If InstSheet(i).Name <> "" Then
                xlInstObj = xlApp.Workbooks(WkInBookName).Worksheets(InstSheet(i).Name)
                Exit For
            End If
        Next

        If (stdExcel.SetCellTbl()) = False Then GoTo ErrSpeedUp

        ' The flag is set only after SetCellTbl succeeds; both exit paths quit xlApp and call
        ' Exl_Quit.
        stdExcel.RunCellTblFlg = True
        xlApp.Quit()
        stdExcel.Exl_Quit()
    Exit Sub

ErrSpeedUp:

        ' A True language value selects the Japanese message.
        If language Then
            MsgBox("高速化エラー", vbCritical + vbOKOnly, My.Application.Info.Title)
        Else
            MsgBox("Speed up error.", vbCritical + vbOKOnly, My.Application.Info.Title)
        End If

        stdExcel.RunCellTblFlg = False
        xlApp.Quit()
        stdExcel.Exl_Quit()

    End Sub
    Private Sub CmdListRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdListRun.Click

        '------------------------------------------------
        '   ラベルを表示するための処理
        '------------------------------------------------
        LabelStClear() 'ラベルクリア

        ' Nothing on the form changes if the pre-run check fails.
        If CheckBeforeRun() = False Then Exit Sub

        StepRun = False

        '指令実行フラグ=True
        ExecuteFlg = True
        ' Controls stay locked through SetEnabledExecute while the sheet is written, then are
        ' unlocked.
        Call SetEnabledExecute(ExecuteFlg)

        '最小化
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized

        'シートを書き込む
        Call StdExcel.Exl_StartSettingTbl()

        '指令実行フラグ=False
        ExecuteFlg = False
        Call SetEnabledExecute(ExecuteFlg)

        Dim i As Short

        ' Devices are packed from index 1 and the first False entry ends the scan; with entries
        ' 1–3 True and 4 False, three statuses are refreshed.
        For i = 1 To 32
            If DeviceList(i) = False Then Exit For
            Call Set_MainStatus(i)
        Next

        DspDevCnt()
        ReadyCmbDevice()

        ' Puts the grid cursor on column 1 of the first row.
        DGVSheet.CurrentCell = DGVSheet.Item(1, 0)

        ' Showing and restoring undo the minimize done before writing.
        Me.Show()
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal

        Me.Activate()


    End Sub

    Public Class ListViewItemComparer
        Implements System.Collections.IComparer

        Private _column As Integer
        Private _order As System.Windows.Forms.SortOrder
        Private _mode As ComparerMode
        Private _columnModes() As ComparerMode

        Public Enum ComparerMode As Integer
            [String] = 0
            [Integer] = 1
            DateTime = 2
        End Enum

        Public Property Column() As Integer
            Get
                Return _column
            End Get
            Set(ByVal value As Integer)
                ' Setting the current column again flips Ascending and Descending, so repeated
                ' clicks on one header toggle the order; None stays None.
                If _column = value Then
                    If _order = System.Windows.Forms.SortOrder.Ascending Then
                        _order = System.Windows.Forms.SortOrder.Descending
                    ElseIf _order = System.Windows.Forms.SortOrder.Descending Then
                        _order = System.Windows.Forms.SortOrder.Ascending
                    End If
                End If
                _column = value
            End Set
        End Property

        Public Property Order() As System.Windows.Forms.SortOrder
            Get
                Return _order
            End Get
            Set(ByVal value As System.Windows.Forms.SortOrder)
                _order = value
            End Set
        End Property

        Public Property Mode() As ComparerMode
            Get
                Return _mode
            End Get
            Set(ByVal value As ComparerMode)
                _mode = value
            End Set
        End Property

        Public WriteOnly Property ColumnModes() As ComparerMode()
            Set(ByVal value As ComparerMode())
                _columnModes = value
            End Set
        End Property

        Public Sub New(ByVal col As Integer, ByVal ord As System.Windows.Forms.SortOrder, ByVal cmod As ComparerMode)
            _column = col
            _order = ord
            _mode = cmod
        End Sub

        ''' <summary>
        ''' Defaults to column 0, ascending order and string mode.
        ''' </summary>
        Public Sub New()
            _column = 0
            _order = System.Windows.Forms.SortOrder.Ascending
            _mode = ComparerMode.String
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return 0
        End Function
    End Class

End Class
