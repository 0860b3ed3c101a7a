' Steps through the measurement instructions on an Excel worksheet one row at a time, measuring
' each row and writing its results to a display sheet. The navigation buttons set a step of +1, -1
' or 0 and call MeasStep, which moves InstRow and reads that row's cells into InstStrT. MeasStep
' then fills ResultT and runs DoMeas, and records which result row belongs to each instruction row
' so that a revisited instruction overwrites its earlier results. A control string can then be
' sent to the marking device and noted beside the results. Every action wraps its work between
' AllButtonDisable and SetButton, which also toggle TerminalEndFlg.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Friend Class FrmMeasuringStep
	Inherits System.Windows.Forms.Form
	'ワークシート上の測定指示ステップ実行　　　２００８．２月
	Const TOP_ROW As Short = 2 'ワークシートでの測定指示の先頭行
	
    '測定パラメータ
    Private InstRow As Integer 'ワークシート上の行
	''' <summary>
	''' Set on load to ResultTCnt + 1, the column just right of the result columns, so the mark cell
	''' sits beside each result row.
	''' </summary>
	Private MarkCol As Short  'ワークシート上で制御文字列を記入する列
	
    ''' <summary>
    ''' Becomes True after the first MeasStep that gets through, and stays True from then on;
    ''' SetButton uses it to enable the mark button.
    ''' </summary>
    Private DoFlg As Boolean '測定済フラグ
    ''' <summary>
    ''' Interface object for the marking device, chosen on load by its interface type; stays Nothing
    ''' when no mark device is set or the type is not COM, GPIB or USB.
    ''' </summary>
    Private MarkIFIO As Object
    ''' <summary>
    ''' Result row used by the latest MeasStep; CmdMark writes the sent string into this row.
    ''' </summary>
    Private ResultRow As Integer 'データ書込み開始行
    ''' <summary>
    ''' Step added to InstRow by MeasStep: 1 for next or top, -1 for previous, 0 to repeat the
    ''' current row.
    ''' </summary>
    Private Keisu As Short
    ''' <summary>
    ''' Indexed by worksheet instruction row; 0 means no result row has been given to that
    ''' instruction yet.
    ''' </summary>
    Private ResultRowTbl() As Integer 'Excel上での結果データの書込み場所
    ''' <summary>
    ''' Last result row handed out; it starts at 1, so the first instruction measured writes to row
    ''' 2.
    ''' </summary>
    Private ResultRowMax As Integer

    Private Sub Set_Fontvalue()
        On Error Resume Next
        Dim CharSet As Byte
        CharSet = Me.Font.GdiCharSet
    End Sub
    ''' <summary>
    ''' Index 0 means read a reply after sending the control string; any other index means send
    ''' only.
    ''' </summary>
    Private Sub CmbRead_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbRead.SelectedIndexChanged
        If CmbRead.SelectedIndex = 0 Then
            Plan.MarkRead = True
        Else
            Plan.MarkRead = False
        End If
    End Sub
	
	Private Sub CmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdExit.Click
        Me.Close()
	End Sub
	
    ''' <summary>
    ''' Sends Plan.MarkString to the marking device, optionally reads one reply, then records the
    ''' string in the mark column of the current result row. With no mark device the send is skipped
    ''' but the Excel note is still written.
    ''' </summary>
    Private Sub CmdMark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMark.Click
        On Error GoTo ErrorHandler

        Dim object_Renamed As Object
        Dim result As String
        Dim StrTemp As String

        If Language = True Then
            StrTemp = "制御文字列送信でエラーが発生しました。"
        Else
            StrTemp = My.Resources.str1029
        End If

        AllButtonDisable()

        If MarkIFIO Is Nothing Then
            '何もしない
        Else
            '制御文字列送信ウィンドウとの共通モジュールを呼び出し
            If SetIniIFIO(MarkIFIO) = False Then
                ' Each failure shows the error and restores the buttons before leaving, so the
                ' form never stays disabled.
                Exl_Error(StrTemp)
                SetButton()
                Exit Sub
            End If

            '文字列送信
            object_Renamed = MarkIFIO.SGIOWrite(Plan.MarkString)
            If object_Renamed = False Then
                Exl_Error(StrTemp)
                SetButton()
                Exit Sub
            End If

            '文字列受信
            If Plan.MarkRead = True Then '受信する
                result = ""
                object_Renamed = MarkIFIO.SGIORead(result)

                If object_Renamed = False Then
                    Exl_Error(StrTemp)
                    SetButton()
                    Exit Sub
                End If
            End If

        End If

        '結果をExcelに書き出し
        If Plan.ExcelFileName <> "" Then
            ' Overwrites the NoMarkString that MeasStep put in this cell, leaving a visible record
            ' that the mark was sent for this row.
            xlApp.workbooks(DispBookName).worksheets(NowDispSheetNo).Cells(ResultRow, MarkCol).value = Plan.MarkString
        End If
        SetButton()

        Exit Sub
ErrorHandler: 
        Exl_Error(StrTemp & vbCrLf & vbCrLf & "(CmdMark_Click " & CStr(Err.Number) & " " & Err.Description & ")")
        SetButton()
    End Sub
	
    Private Sub CmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNext.Click
        ' With a single instruction, resetting to 1 makes every Next click measure row 2 again
        ' instead of going past the end.
        If InstRowsCnt = 1 Then InstRow = 1

        Keisu = 1
        AllButtonDisable()
        MeasStep()
        SetButton()
	End Sub
	
    ''' <summary>
    ''' Returns each assigned axis to its start position by reading its current position and moving
    ''' by the difference. On the first failed move it reports the device and stops, leaving later
    ''' axes unmoved.
    ''' </summary>
    Private Sub CmdOrigin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOrigin.Click
        '始点復帰
        Dim i As Short
        ' Local variable hides the field of the same name, so the result of a move never affects
        ' the mark button.
        Dim DoFlg As Boolean
        Dim Str As String
        Dim object1, object2, object3 As Object
        Dim distant As Double
        Dim StrTemp As String

        If Language = True Then
            StrTemp = "コントローラの通信処理でエラーが発生しました。"
        Else
            StrTemp = My.Resources.str1030
        End If

        AllButtonDisable()

        For i = 0 To Plan.AxesCount - 1
            If Not Plan.Axis(i).AxisIx = -1 Then


                '通信用のオブジェクト設定
                If SetIniIFIO(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).IOobj) = False Then '原点復帰
                    Str = StrTemp & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")"
                    Exl_Error(Str)
                    SetButton()
                    Exit Sub
                End If

                '現在位置取得
                MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).GetPosition()

                '現在位置と始点位置より移動距離計算
                object1 = CDec(Val(StartPosT(i)))
                object2 = CDec(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).CurrentPosition)
                ' The subtraction is done in Decimal before converting back to Double; e.g. start
                ' 10.0 and current 12.5 give a relative move of -2.5.
                object3 = object1 - object2

                '始点位置へ移動
                distant = CDbl(object3)

                DoFlg = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Move(distant)

                If DoFlg = False Then
                    Str = StrTemp & vbCrLf & "(" & DeviceList.Dev_Name(Plan.Axis(i).DevIx) & ")"
                    Exl_Error(Str)
                    Exit For
                End If
            End If
        Next i

        SetButton()
    End Sub
	
    Private Sub CmdPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrev.Click
        Keisu = -1
        AllButtonDisable()
        MeasStep()
        SetButton()
    End Sub
	
    ''' <summary>
    ''' Setting InstRow to 1 and stepping +1 lands on row 2, the first instruction row.
    ''' </summary>
    Private Sub CmdTop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdTop.Click
        InstRow = 1
        Keisu = 1
        AllButtonDisable()
        MeasStep()
        SetButton()
    End Sub

    ''' <summary>
    ''' Clears the previous instruction values before measuring the current row again with a step of
    ''' 0.
    ''' </summary>
    Private Sub CmdNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNow.Click
        Dim i As Short

        '前回の指示をクリアして現在行を再計測
        For i = 0 To UBound(OldInstStrT)
            OldInstStrT(i) = ""
        Next i

        Keisu = 0
        AllButtonDisable()
        MeasStep()
        SetButton()
    End Sub
	
    ''' <summary>
    ''' Localizes captions when not in Japanese mode, resets the error flag, sizes the row table and
    ''' picks the marking interface. Any error sets MeasStepErr, which makes closing skip
    ''' AfterMeasMain.
    ''' </summary>
    Private Sub FrmMeasuringStep_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        If Language = False Then
            Me.Text = My.Resources.str513
            CmdTop.Text = My.Resources.str516
            CmdPrev.Text = My.Resources.str517
            CmdNext.Text = My.Resources.str518
            CmdNow.Text = My.Resources.str578 '現在行
            CmdMark.Text = My.Resources.str519
            CmdOrigin.Text = My.Resources.str520
            CmdExit.Text = My.Resources.str521
            Frame1.Text = My.Resources.str522
            Label1.Text = My.Resources.str514
            Label2.Text = My.Resources.str523 '送信後の受信
            ' Only the English caption needs a taller label.
            Label2.Height = 375 '英文の場合のみ高さを調節

            CmbRead.Items.Add(My.Resources.str570)
            CmbRead.Items.Add(My.Resources.str571)
        End If

        MeasStepErr = False

        ' Indices run up to InstRowsCnt + 1, the largest value InstRow can reach, since MeasStep
        ' keeps InstRow - 1 within InstRowsCnt.
        ReDim ResultRowTbl(InstRowsCnt + 1)
        ResultRowMax = 1

        ' Row 1 sits above the first instruction, so nothing is measured until a navigation button
        ' steps onto row 2.
        InstRow = 1
        MarkCol = ResultTCnt + 1

        TxtMark.Text = Plan.MarkString
        If Plan.MarkRead = True Then
            CmbRead.SelectedIndex = 0
        Else
            CmbRead.SelectedIndex = 1
        End If

        DoFlg = False

        If Plan.MarkDevice = -1 Then
        Else
            '制御文字列送信ウィンドウとの共通モジュールを呼び出し
            Select Case DeviceList.Dev_IF(Plan.MarkDevice)
                Case egDevIF.Dev_COM
                    MarkIFIO = RSobj(DeviceList.Dev_No(Plan.MarkDevice))
                Case egDevIF.Dev_GP
                    MarkIFIO = GPobj(DeviceList.Dev_No(Plan.MarkDevice))
                Case egDevIF.Dev_USB
                    MarkIFIO = USBobj(DeviceList.Dev_No(Plan.MarkDevice))
            End Select
        End If

        If DispBookName <> "" Then
            xlApp.workbooks(DispBookName).worksheets(NowDispSheetNo).Activate()
        End If
        SetButton()

        If Language = True Then Set_Fontvalue()

        Exit Sub

ErrorHandler: 
        If Language = True Then
            MsgBox("Excel指示ステップ計測ウィンドウ表示でエラーが発生しました。" & vbCrLf & vbCrLf & "(Form_Load " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1031 & vbCrLf & vbCrLf & "(Form_Load " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        MeasStepErr = True
    End Sub

    ''' <summary>
    ''' Shows the instruction number as InstRow - 1 because instructions begin on sheet row 2; e.g.
    ''' InstRow 3 with 10 instructions shows 2/10.
    ''' </summary>
    Private Sub DispLblCount()
        If Language = True Then
            LblCount.Text = CStr(InstRow - 1) & "/" & InstRowsCnt & " 指示行"
        Else
            LblCount.Text = CStr(InstRow - 1) & "/" & InstRowsCnt & " " & My.Resources.str1032
        End If
	End Sub
	
    ''' <summary>
    ''' Applies Keisu to InstRow, clamps it to the instruction rows, and measures the row if it is
    ''' in range. Callers ignore the return value and call SetButton afterward in every case.
    ''' </summary>
    Private Function MeasStep() As Boolean
        On Error GoTo ErrorHandler

        Dim j, i, AxisCol As Short
        Dim ResultCol As Short
        Dim StrTemp As String

        MeasStep = True 'エラーなし

        MeasuredFlg = False

        InstRow = InstRow + Keisu

        ' Below row 2 nothing is read or measured; past the last instruction, InstRow is stepped
        ' back so it stays on the last row.
        If InstRow < 2 Then
            '先頭行超えた
        ElseIf (InstRow - 1) > InstRowsCnt Then
            '最終行超えた
            InstRow = InstRow - 1
        Else
            ' Reads one cell more than the axis count, columns 1 through AxesCount + 1.
            For j = 1 To Plan.AxesCount + 1
                InstStrT(j - 1) = xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Cells(InstRow, j).value
            Next j

            DispLblCount()

            '結果の表示用のString配列クリア
            For i = 0 To ResultTCnt - 1
                ResultT(i) = ""
            Next

            '制御対象分のResukTに書込む
            ResultCol = 0
            ' Motor and DIO axes copy their instruction value into one result column each, while
            ' VI axes reserve KekkaColNumT(j) empty columns; e.g. motor, VI with 3 columns, DIO
            ' fill columns 0, 1-3 and 4.
            For j = 0 To Plan.AxesCount - 1
                If Plan.Axis(j).DevType = egDevType.Dev_Motor Then
                    ResultT(ResultCol) = InstStrT(j)
                    ResultCol = ResultCol + 1
                ElseIf Plan.Axis(j).DevType = egDevType.Dev_DIO Then
                    ResultT(ResultCol) = InstStrT(j)
                    ResultCol = ResultCol + 1
                ElseIf Plan.Axis(j).DevType = egDevType.Dev_VI Then
                    For i = 0 To KekkaColNumT(j) - 1
                        ResultT(ResultCol) = ""
                        ResultCol = ResultCol + 1
                    Next
                End If
            Next

            MeasuredFlg = False
            If DoMeas() = False Then Return False

            ' Kept as the previous instruction only after DoMeas succeeds; CmdNow clears this
            ' copy.
            OldInstStrT = InstStrT.Clone()
        End If

        ' Runs on every call, including when no row was measured. The first visit to an
        ' instruction row takes the next free result row, and later visits reuse it.
        If Plan.ExcelFileName <> "" Then
            '結果を取得する行の指定
            If ResultRowTbl(InstRow) = 0 Then
                '初めて書込む場合
                ResultRowMax = ResultRowMax + 1 '行追加
                ResultRow = ResultRowMax '書込み開始行を設定
                ResultRowTbl(InstRow) = ResultRow '書込み行を記録
            Else
                '既に計測済みの場合
                ResultRow = ResultRowTbl(InstRow) '記録から行を取得
            End If

            '測定結果を指定されたシートに書込む
            AxisCol = 0 'カラム数クリア
            If DispResultInExcel_Inst(AxisCol, ResultRow, ResultT) Then
                '書込みOK
            Else
                If Language = True Then
                    StrTemp = "測定結果のExcelへの書込みでエラーが発生しました。"
                    Exl_Error(StrTemp)
                Else
                    StrTemp = My.Resources.str1033
                    Exl_Error(StrTemp)
                End If
                Return False
            End If

            ' Writes NoMarkString into the mark column; CmdMark replaces it if a mark is sent for
            ' this row.
            xlApp.workbooks(DispBookName).worksheets(NowDispSheetNo).Cells(ResultRow, MarkCol).value = Plan.NoMarkString

            ExcelScroll(ResultRow)
        End If
        DoFlg = True

        Exit Function
ErrorHandler: 
        If Language = True Then
            StrTemp = "Excel指示ステップ計測処理でエラーが発生しました。" & vbCrLf & vbCrLf & "(MeasStep " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(StrTemp)
        Else
            StrTemp = My.Resources.str1034 & vbCrLf & vbCrLf & "(MeasStep " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(StrTemp)
        End If
        Return False
	End Function
	
    ''' <summary>
    ''' Copies the mark string back to the main form and flags measurement to stop. AfterMeasMain
    ''' runs only when no earlier error was recorded, and the close is never cancelled here.
    ''' </summary>
    Private Sub FrmMeasuringStep_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        MainForm.TxtMark.Text = Plan.MarkString
        StopMeasFlg = True
        If MeasStepErr = False Then
            If AfterMeasMain() = False Then
                MeasStepErr = True
            End If
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Saves the edited text to Plan.MarkString when the box loses focus; CmdMark sends this stored
    ''' value.
    ''' </summary>
    Private Sub TxtMark_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtMark.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        '抜ける時に選択文字列をグローバル変数に格納
        Plan.MarkString = TxtMark.Text 'データ格納
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Previous and Top are enabled only beyond row 2, Next is disabled once InstRow passes
    ''' InstRowsCnt, and Now is disabled on row 1, where nothing has been measured.
    ''' </summary>
    Public Sub SetButton()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        CmdMark.Enabled = DoFlg
        If InstRow <= 2 Then
            CmdPrev.Enabled = False
        Else
            CmdPrev.Enabled = True
        End If
        If (InstRow > InstRowsCnt) Then
            CmdNext.Enabled = False
        Else
            CmdNext.Enabled = True
        End If
        If InstRow > 2 Then
            CmdTop.Enabled = True
        Else
            CmdTop.Enabled = False
        End If
        If InstRow = 1 Then
            CmdNow.Enabled = False
        Else
            CmdNow.Enabled = True
        End If
        CmdOrigin.Enabled = True
        CmdExit.Enabled = True
        TerminalEndFlg = True
    End Sub

    ''' <summary>
    ''' Disables every button and shows the wait cursor so no second action can start while one
    ''' runs; SetButton reverses this.
    ''' </summary>
    Private Sub AllButtonDisable()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        CmdExit.Enabled = False
        CmdMark.Enabled = False
        CmdNext.Enabled = False
        CmdOrigin.Enabled = False
        CmdPrev.Enabled = False
        CmdTop.Enabled = False
        CmdNow.Enabled = False
        TerminalEndFlg = False
    End Sub

End Class
