' Prepares the axis-assignment grid on the main form from an Excel instruction workbook, and holds
' the module-wide state shared by the Excel-driven measurement routines. ReadyFGridT opens the
' plan's instruction file through xlApp if it is not already open. It finds the first worksheet
' whose name starts with "Instruction" and sizes the grid to the header cells in that sheet's
' first row. It then fills the grid's single row with device/axis labels, taken either from a
' fresh mapping of UsableDevT or from the existing Plan.Axis entries. Every exit path, including
' the error handler, goes through ReadyFGridTEnd, which closes the workbook only if it was opened
' here, quits Excel when ExlCreated is set, and clears the Excel object variables.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Runtime.InteropServices
Imports LabOPCNS


Partial Module StdExcelModule

    ''' <summary>
    ''' Insert-after handle values and flags for the Win32 SetWindowPos call declared below; -1 puts
    ''' a window above all non-topmost windows and -2 removes that status.
    ''' </summary>
    Public Const HWND_NOTOPMOST As Short = -2
    Public Const HWND_TOPMOST As Short = -1
    Public Const SWP_NOACTIVATE As Integer = &H10
    Public Const SWP_SHOWWINDOW As Integer = &H40

    ''' <summary>
    ''' Excel built-in enumeration values for window states and End directions, passed to the Excel
    ''' object model as plain numbers because xlApp is late-bound under Option Strict Off.
    ''' </summary>
    Public Const xlMaximized As Short = -4137
    Public Const xlMinimized As Short = -4140
    Public Const xlNormal As Short = -4143
    Public Const xlUp As Short = -4162
    Public Const xlDown As Short = -4121
    ''' <summary>
    ''' 256 matches the column cap used in the header scan of ReadyFGridT.
    ''' </summary>
    Public Const xlMaxCol As Short = 256

    '組み合わせに関係なく入っている
    Declare Function GetTickCount Lib "kernel32" () As Integer
    Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    'ExcelModule共通 定数差
    Public Const PLAN_EXCEL As Short = 1     'Excel
    Public Const PLAN_STEP As Short = 2      'Step

    'MDITEST2Module/////////////////////////////////////////////////////////////////
Public Plan As PLAN_PARAM
Public PlanDispErrFlg As Boolean   'エラー表示フラグ 2000/09/04
Public PlanInstStartMsgFlg As Boolean
Public PlanEndStrFlg As Boolean
Public PlanEndCellStr As String
Public UMTcnt As Short
Public LMDTix As Short

Public StopMeasFlg As Boolean
Public InstRowsCnt As Integer
Public InstCurPath As String
Public InstFile As String

'=====================================================================
'=
'=                          Excel制御系
'=
'=====================================================================

'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' 何番目の測定装置のフラグ?
'' IFIO作成時のインデックス設定ミスを修正
'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
Public ExlIFIO_Seigyo(256) As Object     '2006.02.21
''' <summary>
''' Array upper bounds are inclusive, so (256) gives 257 slots and (31) gives 32, all indexed from
''' 0.
''' </summary>
Public ExlIFIO_Keisoku(31) As Object     '2006.02.21

Public UsableMeasT(31) As USABLE_MEAS_T
Public ListMeasDevT(31) As Short '使用する測定装置デバイスインデックスリスト

''' <summary>
''' Only the first UsableDevTNum entries are valid. ReadyFGridT lists them in this order as combo
''' items and, for a fresh plan, copies entry n straight into Plan.Axis(n). An AxisIx of -1 marks a
''' device without an axis, which is shown by name alone.
''' </summary>
Public UsableDevT(256) As INST_DEV      '使用する機器のデバイスインデックステーブル
Public UsableDevTNum As Short           '使用する機器のデバイスインデックステーブル数
Public UsableDevList(31) As Short       '使用する機器のデバイスインデックスリスト'
Public InstSheetCnt As Short            '指示シートの数
Public InstBookName As String           '指示ブック名称

Public CmbMarkTbl(32) As INST_DEV_MEAS
Public ResultPosT(32) As Short

'シート領域
'  - 最終シート番号.　　　有効データが入っている最後のシートの番号
'  - 現在の指示シート番号.　ＬＯＳシートでは「Data1」など指示シートの番号
'  - 指示枝番.           "Data1_1"など１行ずつ分かれた指示の枝番
'  - 最終行
Public NowInstSheetNo As Short          '現在の指示シート番号
''' <summary>
''' These dynamic arrays are declared without bounds, so they must be ReDim'd before any element is
''' read or written.
''' </summary>
Public InstSheetNoT() As Short          '最終行番号テーブル
Public NowInstRowCnt As Integer         '現在の最終行
Public NowDispSheetNo As Short          '現在選択されている出力シート番号
Public InstStrT() As String             '指示文字列テーブル
Public OldInstStrT() As String          '指示文字列テーブル(直前の指示)
Public ResultT() As String              '測定結果テーブル
Public MeasuredFlg As Boolean           'どれか一つでも測定ＯＫデータが存在するかフラグ
Public StartPlanExcel As Boolean        '簡易シンプルチャートを実行フラグ

'プラン３
Public FileNo As Short                  '指示ファイル番号
Public InstCnt As Short                 '行指示数
Public TmpInstStrT() As String          '1行指示数分の単位指示ストリングテーブル
Public StartPosT() As String            'DGV,Workシートスタートポイントテーブル
Public InstBookOpenFlg As Boolean       '指示エクセルを開いたフラグ
Public DispBookOpenFlg As Boolean       '出力エクセルを開いたフラグ
Public MeasStepErr As Boolean           '停止フラグ 2007.3.30

' EMD連続測定時に新しいエクセルへの書き込みを行うためのフラグ
Public EmdFileOpenFlg As Boolean

Public MoveDoneT() As Boolean
Public SameMoveColT() As Short

Private GIP101PosT() As Double           ' 追加 (05/08/31)

''' <summary>
''' Returns early with a message if the file is missing, has no Instruction sheet, or has an empty
''' A1 on that sheet. Every path ends in ReadyFGridTEnd, so a workbook opened here is closed again.
''' The routine also sets InstSheetCnt and InstBookOpenFlg as shared state.
''' </summary>
Public Sub ReadyFGridT()

        Dim Rtn As Short     'エクセル・ステップ起動用
        Dim FlgMaxNum As Short
        Dim Row, Col As Short 'カウンタ
        Dim i As Short
        Dim XLBookName As String = ""
        Dim LstColumn As Short
        Dim InstDevColumn As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn 'コンボボックス型を定義

        ' Any runtime error jumps to the handler at the end, which reports Err.Number and the
        ' description and still runs the cleanup.
        On Error GoTo OnReadyFGridTAbort

        '**** DGVクリア ****
        For Row = 0 To MainForm.DGV.RowCount - 1
            For Col = 0 To MainForm.DGV.ColumnCount - 1
                MainForm.DGV.Item(Col, Row).Value = ""
            Next Col
        Next Row

        '**** 対応機器選択コンボボックス作成 ****
        If Language Then
            InstDevColumn.Items.Add("なし")
        Else
            InstDevColumn.Items.Add(My.Resources.str151)
        End If

        For Row = 0 To UsableDevTNum - 1
            If UsableDevT(Row).AxisIx <> -1 Then
                InstDevColumn.Items.Add(DeviceList.Dev_Name(UsableDevT(Row).DevIx) & _
                                      "_" & EnvController.AxisName(UsableDevT(Row).EnvIx, UsableDevT(Row).AxisIx))
            Else
                InstDevColumn.Items.Add(DeviceList.Dev_Name(UsableDevT(Row).DevIx))
            End If
        Next Row

        InstDevColumn.DataPropertyName = "Device"

        '**** Excelオブジェクトチェック ****
        stdExcel.Exl_ObjectCheck()

        '**** 既にオープンされているかチェック ****
        Rtn = Exl_CheckOpenBook(Plan.InstructionFileName, XLBookName)

        Select Case Rtn
            Case 0  '開かれていない

                xlApp.workbooks.Open(filename:=Plan.InstructionFileName)
                InstBookOpenFlg = True

            Case 1  'すでに開かれている
                InstBookOpenFlg = True
            Case 2  '該当するファイルが見つかりません
                InstBookOpenFlg = False
                If Language Then
                    MsgBox("ファイルが見つかりません" & Chr(13) & Chr(10) & "(" & Plan.InstructionFileName & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1079 & Chr(13) & Chr(10) & "(" & Plan.InstructionFileName & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ReadyFGridTEnd(XLBookName, Rtn)
                Exit Sub
        End Select

        ' FlgMaxNum keeps the index of the first sheet whose name starts with "Instruction" and
        ' stays -1 until one is found; later matching sheets are only counted.
        FlgMaxNum = -1
        InstSheetCnt = 0

        'ここから正常系
        For i = 1 To xlApp.worksheets.Count
            If Microsoft.VisualBasic.Left(xlApp.worksheets(i).Name, Len("Instruction")) = "Instruction" Then
                InstSheetCnt = InstSheetCnt + 1
                If FlgMaxNum = -1 Then
                    FlgMaxNum = i
                End If
            End If
        Next i

        ' With no Instruction sheet, FlgMaxNum is still -1 and cannot serve as a sheet index, so
        ' the routine stops here.
        If InstSheetCnt = 0 Then    '1個もないパターン
            If Language Then
                MsgBox(Plan.InstructionFileName & Chr(13) & Chr(10) & "に[Instruction]シートがありません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The [Instruction] sheet is not in " & Chr(13) & Chr(10) & Plan.InstructionFileName & ".", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            With MainForm.DGV
                For Col = 0 To .ColumnCount - 1
                    For Row = 0 To .RowCount - 1
                        .Item(Col, Row).Value = ""
                    Next Row
                Next Col
            End With
            ReadyFGridTEnd(XLBookName, Rtn)
            Exit Sub
        End If

        ' Counts the header cells in row 1 from column A up to the first empty one, stopping once
        ' past 256 columns, so i ends one past the last header. For example, headers in A1:C1 stop
        ' the loop at i = 4, giving LstColumn = 3. If all 256 cells are filled, i reaches 257 and
        ' LstColumn is 256.
        i = 1
        Do While (CStr(xlApp.worksheets(FlgMaxNum).Cells(1, i).value) <> "")
            i = i + 1
            If i > 256 Then
                Exit Do
            End If
        Loop

        ' i stays at 1 only when A1 is empty, which is treated as an invalid instruction layout.
        If i <= 1 Then
            If Language Then
                MsgBox(Plan.InstructionFileName & Chr(13) & Chr(10) & "の形式が不正です。" & Chr(13) & Chr(10) _
                & "指示ファイルを選択し直してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of " & Plan.InstructionFileName & " is not right." & Chr(13) & Chr(10) _
                & "Rechoose an instruction file.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            ReadyFGridTEnd(XLBookName, Rtn)
            Exit Sub
        End If

        LstColumn = i - 1

        '**** DGVの行列設定 ****
        With MainForm.DGV
            ' The grid gets one column per header and exactly one row, which holds the device
            ' assigned to each column.
            .ColumnCount = LstColumn  'グリッド：列数の指定
            .Rows.Clear()             'グリッド：全行削除
            .Rows.Add()               'グリッド：一行を追加

            For Col = 0 To .ColumnCount - 1
                .Columns(Col).Width = 100
            Next

            If Language Then
                .RowHeadersWidth = 100    '行ヘッダーの横幅こっちじゃないと見た目がおかしい
            Else
                .RowHeadersWidth = 200    '行ヘッダーの横幅こっちじゃないと見た目がおかしい
            End If

            .AllowUserToResizeColumns = True
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .MultiSelect = False

            '****セルヘッダー設定

            If Language Then
                .TopLeftHeaderCell.Value = "指示列"
                .Rows(0).HeaderCell.Value = "対応機器"

                ' Column headers copy row 1 of the Instruction sheet. Every assignment cell starts
                ' as "none" and may be overwritten below.
                For Col = 0 To LstColumn - 1
                    .Columns(Col).HeaderText = xlApp.worksheets(FlgMaxNum).Cells(1, Col + 1).value
                    .Item(Col, 0).Value = "なし"    'Myself
                Next Col
            Else
                .TopLeftHeaderCell.Value = My.Resources.str573
                .Rows(0).HeaderCell.Value = My.Resources.str574

                For Col = 0 To LstColumn - 1
                    .Columns(Col).HeaderText = xlApp.worksheets(FlgMaxNum).Cells(1, Col + 1).value
                    .Item(Col, 0).Value = My.Resources.str252    'Myself
                Next Col
            End If

            ' Reconciles an existing plan with the sheet's column count. Axis entries from the
            ' smaller count up to the larger count minus one are reset to -1, and AxesCount
            ' becomes LstColumn. For example, AxesCount 5 with 3 headers clears entries 3 and 4,
            ' while AxesCount 2 with 4 headers clears entries 2 and 3. A count of zero is left as
            ' it is, so the fresh-plan branch below runs.
            If Plan.AxesCount <> 0 Then
                If Plan.AxesCount < LstColumn Then
                    For Col = Plan.AxesCount To LstColumn - 1
                        Plan.Axis(Col).DevIx = -1
                        Plan.Axis(Col).AxisIx = -1
                        Plan.Axis(Col).EnvIx = -1
                    Next
                    Plan.AxesCount = LstColumn
                ElseIf Plan.AxesCount > LstColumn Then
                    For Col = LstColumn To Plan.AxesCount - 1
                        Plan.Axis(Col).DevIx = -1
                        Plan.Axis(Col).AxisIx = -1
                        Plan.Axis(Col).EnvIx = -1
                    Next
                    Plan.AxesCount = LstColumn
                End If
            End If

            ' For a fresh plan, column n gets UsableDevT(n) while devices last and "none" (all
            ' indices -1) after that. The displayed text is read from CmbFGridT at index n + 1,
            ' one past the column index.
            If Plan.AxesCount = 0 Then          ''' plan 初期化はここで
                For Col = 0 To LstColumn - 1
                    If Col > UsableDevTNum - 1 Then
                        If Language Then
                            .Item(Col, 0).Value = "なし"    'Myself
                        Else
                            .Item(Col, 0).Value = My.Resources.str252    'Myself
                        End If
                        Plan.Axis(Col).DevIx = -1
                        Plan.Axis(Col).AxisIx = -1
                        Plan.Axis(Col).EnvIx = -1
                    Else
                        .Item(Col, 0).Value = MainForm.CmbFGridT.Items(Col + 1).ToString 'Myself
                        Plan.Axis(Col) = UsableDevT(Col)
                    End If
                Next
                Plan.AxesCount = LstColumn
            Else
                '既存プランを改変
                For Col = 0 To Plan.AxesCount - 1
                    If Plan.Axis(Col).DevIx = -1 Then
                        If Language Then
                            .Item(Col, 0).Value = "なし"    'Myself
                        Else
                            .Item(Col, 0).Value = My.Resources.str252    'Myself
                        End If
                    ElseIf Plan.Axis(Col).AxisIx = -1 Then
                        .Item(Col, 0).Value = DeviceList.Dev_Name(Plan.Axis(Col).DevIx) 'Myself
                    Else
                        .Item(Col, 0).Value = DeviceList.Dev_Name(Plan.Axis(Col).DevIx) & "_" & EnvController.AxisName(Plan.Axis(Col).EnvIx, Plan.Axis(Col).AxisIx)
                    End If
                Next
            End If

        End With

        ' The normal path also runs the cleanup, so a book opened only to read its headers is
        ' closed again before the first cell is selected.
        ReadyFGridTEnd(XLBookName, Rtn)

        MainForm.DGV.Item(0, 0).Selected = True

        Exit Sub

' Runs the same cleanup as the normal path, so the Excel object variables are released even after
' a failure.
OnReadyFGridTAbort:
        If Language Then
            MsgBox("指示ファイルの読み込みでエラーが発生しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "(ReadyFGridT " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1082 & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "(ReadyFGridT " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        ReadyFGridTEnd(XLBookName, Rtn)

    End Sub

    ''' <summary>
    ''' Holds the cleanup shared by every exit of ReadyFGridT. BookOpenFlg carries the
    ''' Exl_CheckOpenBook result. Only a value of 0, meaning ReadyFGridT opened the book, closes the
    ''' workbooks whose name matches, so a book the user already had open is left alone.
    ''' </summary>
    Public Sub ReadyFGridTEnd(ByRef NameInExcel As String, ByRef BookOpenFlg As Short)

        'm_U2620v向け　周期動作中にアプリケーションを閉じる時にハングアップする対策 2008.12.26
        On Error Resume Next

        If BookOpenFlg = 0 Then 'if開いていない直属のbook then閉じる
            For Each BK As Object In xlApp.workbooks
                If BK.Name = NameInExcel Then
                    ' When Excel_CloseMsg is set, Close is called without arguments, so Excel may
                    ' ask about saving. Otherwise changes are saved without asking and alerts are
                    ' then turned off.
                    If Excel_CloseMsg Then
                        BK.Close()
                    Else
                        BK.Close(savechanges:=True)  '保存してcloseあり-m_Ver_
                    End If
                End If
            Next

            '================ 2007.07.23 シンプルチャートCSV毎回屋 =================
            If Excel_CloseMsg = False Then
                xlApp.DisplayAlerts = False
            End If
        End If

        'その他直属でない場合の処理
        If ExlCreated Then
            xlApp.Quit()
        End If

        '7.OBJECT　OFF
        Exl_ObjNothing()    'オブジェクト変数の中身をクリア

    End Sub

End Module
