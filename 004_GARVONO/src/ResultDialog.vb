' Lets the user pick an output workbook and sheet for each numbered row, keeping the choices in
' the shared OutputTbl array, where entry N backs grid row N-1. On load, ReadyDGVOutput builds the
' grid and DispDGVOutputTbl copies the table into it. The Ref button writes a chosen workbook path
' straight into the table and CurBookPath. Sheet names are stored when a sheet cell validates. OK
' then fills in missing halves of each entry before closing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class ResultDialog
    Inherits System.Windows.Forms.Form

    Dim InputRow As Short
    Dim InputCol As Short

    Dim WkGridHeight As Integer
    Dim CmdOutputRefCount As Short

    ' Output table entries 1 to MAX_TBL are the grid rows; entry 0 is the default output.
    Const OUTPUT_MAX As Short = MAX_TBL

    Private Sub Set_Fontvalue()

        Dim tmp As Byte
        On Error Resume Next
        tmp = Me.Font.GdiCharSet() '追加 13/10/01
    End Sub
    ''' <summary>
    ''' Only the workbook column (1) and sheet column (3) are cleared, in both the grid and
    ''' OutputTbl. The grid row index is shifted by one to reach the table entry. Clicks on any
    ''' other column do nothing.
    ''' </summary>
    Private Sub CmdOutputClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOutputClear.Click

        With DGVOutput
            If .CurrentCell.ColumnIndex = 1 Then
                .CurrentCell.Value = ""
                OutputTbl(.CurrentCell.RowIndex + 1).Book = ""

            ElseIf .CurrentCell.ColumnIndex = 3 Then
                .CurrentCell.Value = ""
                OutputTbl(.CurrentCell.RowIndex + 1).Sheet = ""
            End If
        End With

    End Sub
    ''' <summary>
    ''' The loop also covers entry 0, which has no grid row. For example, Book "" with Sheet "Data"
    ''' becomes Book InstBook, and Book "C:\a.xlsx" with Sheet "" gets Sheet "Result". An entry with
    ''' both empty stays empty.
    ''' </summary>
    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Dim Index As Short

        For Index = 0 To OUTPUT_MAX
            If OutputTbl(Index).Book = "" Then
                If OutputTbl(Index).Sheet <> "" Then
                    OutputTbl(Index).Book = InstBook
                End If
            Else
                If OutputTbl(Index).Sheet = "" Then
                    OutputTbl(Index).Sheet = "Result"
                End If
            End If
        Next
        Me.Close()

    End Sub

    Private Sub ResultDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' When Language is False the captions are replaced with English text; otherwise the
        ' designer captions stay.
        If Not Language Then
            Me.Text = "Output Settings"
            Me.Frame16.Text = "Output Result"
            Me.CmdOutputClear.Text = "Clear"

        End If

        ReadyDGVOutput()

        If Language = True Then
            Call Set_Fontvalue()
        End If

    End Sub

    ''' <summary>
    ''' Three text columns are created first and the button column is inserted at index 2. The final
    ''' layout is 0 number, 1 workbook, 2 Ref button, 3 sheet. Any error skips the rest of the setup
    ''' and shows a message box.
    ''' </summary>
    Private Sub ReadyDGVOutput()
        Dim cell0 As DataGridViewButtonColumn = New DataGridViewButtonColumn

        On Error GoTo ReadyDGVOutput_Err

        With DGVOutput

            .Rows.Clear()
            .Columns.Clear()
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True

            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .MultiSelect = False
            .ColumnCount = 3
            ' There is one row per table entry 1 to OUTPUT_MAX, so entry 0 never appears in the
            ' grid.
            .RowCount = OUTPUT_MAX

            cell0.Name = "CmdOutputRef"
            cell0.UseColumnTextForButtonValue = True
            If Language = True Then
                cell0.Text = "参照"
            Else
                cell0.Text = "Ref"
            End If
            ' The insert shifts the third text column to index 3, which the width, header and
            ' handler code rely on.
            .Columns.Insert(2, cell0)

            'Sort不可
            Dim iCol As Int16

            For iCol = 0 To 3
                .Columns(iCol).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            '列全体の編集可/不可
            .Columns(0).ReadOnly = True
            ' Columns 0 to 2 are read-only, so typing is only possible in the sheet column;
            ' workbooks come only from the Ref dialog.
            .Columns(1).ReadOnly = True
            .Columns(2).ReadOnly = True

            '幅指定
            .Columns(0).Width = 30
            .Columns(1).Width = 210
            .Columns(2).Width = 40
            .Columns(3).Width = 80

            '見出し設定
            If Language = True Then
                .Columns(0).HeaderText = "№"
                .Columns(1).HeaderText = "ブック名"
                .Columns(2).HeaderText = ""
                .Columns(3).HeaderText = "シート名"

            Else
                .Columns(0).HeaderText = "No."
                .Columns(1).HeaderText = "Workbook"
                .Columns(2).HeaderText = ""
                .Columns(3).HeaderText = "Sheet"

            End If

            'データ表示
            Dim Index As Int16
            For Index = 0 To OUTPUT_MAX - 1
                .Item(0, Index).Value = CStr(Index + 1)
            Next
            DispDGVOutputTbl()

            '行マーク
            .Item(1, 0).Selected = True
            .FirstDisplayedScrollingRowIndex = 0

        End With

        Exit Sub

ReadyDGVOutput_Err:

        MsgBox("[ReadyDGVOutput]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub

    Private Sub DispDGVOutputTbl()
        Dim RowIndex As Short
        With DGVOutput
            For RowIndex = 1 To OUTPUT_MAX
                .Item(1, RowIndex - 1).Value = OutputTbl(RowIndex).Book
                .Item(3, RowIndex - 1).Value = OutputTbl(RowIndex).Sheet
            Next
        End With
    End Sub

    ''' <summary>
    ''' The dialog starts in the folder of the row's current workbook, or else in the folder of
    ''' CurBookPath. For example, "C:\out\r.xlsx" gives BSPos 7, Path "C:\out\" and FName "r.xlsx".
    ''' A path without a backslash gives Path "" and the whole text as FName.
    ''' </summary>
    Private Sub DispBookGridOutput(ByRef RefIndex As Short)

        Dim BSPos As Short
        Dim Path As String
        Dim FName As String

        With OutputTbl(RefIndex + 1)

            If .Book = "" Then
                '出力ブックなし
                BSPos = InStrRev(CurBookPath, "\")
                Path = Mid(CurBookPath, 1, BSPos)
                FName = ""
            Else
                '出力ブックあり
                BSPos = InStrRev(.Book, "\")
                Path = Mid(.Book, 1, BSPos)
                FName = Mid(.Book, BSPos + 1, Len(.Book) - BSPos)
            End If
        End With

        On Error Resume Next

        With CDlOpen
            If Language = True Then
                .Title = "Excelブック名指定"
                .Filter = "Excelファイル(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
            Else
                .Title = "Specify a Excel workbook"
                .Filter = "Excel file(*.xls;*.xlsx;*.xlsm;*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb"
            End If

            .InitialDirectory = Path
            .FileName = FName
            ' Only existing files in existing folders can be confirmed.
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' On OK the grid, the table and CurBookPath are updated together, so the next
                ' browse opens in that folder. Cancel leaves all three unchanged.
                DGVOutput.Item(1, RefIndex).Value = .FileName
                OutputTbl(RefIndex + 1).Book = .FileName
                CurBookPath = .FileName

            Else
                Exit Sub
            End If
        End With
    End Sub

    Private Sub DGVOutput_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVOutput.CellContentClick

        ' Only clicks on the Ref button column open the dialog.
        If e.ColumnIndex <> 2 Then Exit Sub

        DispBookGridOutput(e.RowIndex)

    End Sub

    Private Sub DGVOutput_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVOutput.CellValidating

        If e.ColumnIndex <> 3 Then Exit Sub

        Dim dgvd As DataGridView
        Dim NewValue As String
        dgvd = CType(sender, DataGridView)

        NewValue = e.FormattedValue.ToString
        ' The typed text is stored as soon as the cell validates, even if it is unchanged or the
        ' edit is later cancelled. OK then relies on this value.
        OutputTbl(e.RowIndex + 1).Sheet = NewValue

    End Sub

End Class
