' Runs a measurement session driven by Excel instruction sheets, returning True only when every
' step succeeds. It first prepares through BeforeMeasMain, sets the controller axis speed and
' saves the start position. It then walks each instruction sheet row by row: it reads the row's
' cells, builds ResultT according to each axis's DevType, and calls DoMeas. When DoMeas reports a
' measurement, the row is written to the Excel display sheet and to the CSV file. Progress appears
' on FrmDuring, and the StopMeasFlg flag is polled once per row.
Option Strict Off
Option Explicit On

Imports LangInt.StrFunc
Imports LangInt.Convert
Partial Module StdExcelModule

    '計測系の大域変数

    '測定メイン関数
    Public Function MeasMain() As Boolean
        ' Any runtime error jumps to ErrorHandler, which shows Err.Number and Err.Description
        ' tagged with the function name and leaves the result False.
        On Error GoTo ErrorHandler

        Dim StopFlg As Short '測定終了メッセージ:スルー車は次指示を計測しない

        Dim j As Short

        If Not BeforeMeasMain() Then
            Exit Function
        End If

        '計測するのは最初の行から
        NowInstRowCnt = 0
        ' Reset before the loops so that a stop left over from an earlier run does not end this
        ' one on its first row.
        StopMeasFlg = False

        FrmDuring.TopMost = True
        FrmDuring.Show()
        ' Stop stays disabled while the speed is set and the start position is saved, and is
        ' re-enabled only after both succeed.
        FrmDuring.CmdStop.Enabled = False

        If Language = True Then  ' Japanese
            FrmDuring.LblRow.Text = "ｺﾝﾄﾛｰﾗ速度設定中"
        Else
            FrmDuring.LblRow.Text = My.Resources.str1087 ' English
        End If

        ' Both controller steps must succeed before any row runs; either failure shows an error
        ' and returns False.
        If AxisSetSpeed() = True Then
            If SaveStartPos() = False Then
                If Language = True Then  ' Japanese
                    Exl_Error("コントローラ通信処理でエラーが発生しました。")
                Else
                    Exl_Error(My.Resources.str1030) ' English
                End If
                Exit Function

            End If
        Else
            If Language = True Then  ' Japanese
                Exl_Error("コントローラ速度設定でエラーが発生しました。")
            Else
                Exl_Error(My.Resources.str1030) ' English
            End If
            Exit Function
        End If

        FrmDuring.LblRow.Text = ""
        FrmDuring.CmdStop.Enabled = True

        Dim rr As Integer
        Dim i As Short
        Dim ResCnt As Short
        Dim Row As Integer
        Dim k As Short
        Dim l As Short

        '全ての指示シートを処理するループ
        For k = 1 To InstCnt
            ' The prompt appears only before the second and later sheets, and only when
            ' PlanInstStartMsgFlg is set.
            If k <> 1 Then 'シートが変わるごとに「次のシートを実行しますか」を表示する
                If PlanInstStartMsgFlg = True Then  '指示シート開始時にメッセージを表示する
                    If Language = True Then  ' Japanese
                        StopFlg = MsgBox("次の座標指示シートの計測を開始しますか？" & vbCrLf & vbCrLf & "開始する場合は「はい」を、終了する場合は「いいえ」をクリックしてください。", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title)
                    Else
                        StopFlg = MsgBox(My.Resources.str591 & vbCrLf & vbCrLf & My.Resources.str592, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title)
                    End If

                    ' 7 is the MsgBox result for No; it ends the sheet loop, but AfterMeasMain
                    ' still runs.
                    If StopFlg = 7 Then
                        Exit For
                    End If

                End If
            End If

            ' rr is the output row on the display sheet and advances only when a result is
            ' written, so unmeasured rows leave no gaps.
            rr = 2

            '新しい指示シートの送り指示、送り目量を初めて読み込むときはこれを無効にする。
            For i = 0 To Plan.AxesCount
                ' Blanks the previous-row values so the last row of the prior sheet does not carry
                ' into this sheet's first row.
                OldInstStrT(i) = ""
            Next i

            NowInstSheetNo = InstSheetNoT(k - 1)
            NowDispSheetNo = DispSheetNoT(k - 1)
            Row = 2

            If DispBookName <> "" Then
                xlApp.worksheets(NowDispSheetNo).Activate() '結果表示用のシートをアクティブにする
            End If
            Do

                System.Windows.Forms.Application.DoEvents()

                If StopMeasFlg = True Then
                    Exit Do
                End If

                If Row > xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Rows.Count Then
                    Exit Do
                End If

                '終了条件を検索文字列でチェックする
                If PlanEndStrFlg = True Then
                    ' The end marker is either a column-1 cell equal to PlanEndCellStr or an empty
                    ' column-1 cell; the marker row itself is not measured.
                    If CStr(xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Cells(Row, 1).value) = PlanEndCellStr Then
                        Exit Do
                    End If
                Else

                    '終了条件のASCII入力値をチェックする
                    If CStr(xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Cells(Row, 1).value) = "" Then
                        Exit Do
                    End If
                End If

                ' Reads AxesCount+1 columns; with 3 axes, columns 1–4 fill InstStrT(0..3), and
                ' each MoveDoneT entry is reset for the new row.
                For j = 1 To Plan.AxesCount + 1
                    'シートから指示値を読み込む
                    InstStrT(j - 1) = xlApp.workbooks(InstBookName).worksheets(NowInstSheetNo).Cells(Row, j).value
                    MoveDoneT(j - 1) = False
                Next j

                '行指示開始
                NowInstRowCnt = NowInstRowCnt + 1
                ' NowInstRowCnt is not reset per sheet, so the bar and label show overall progress
                ' against InstRowsCnt.
                FrmDuring.PBar1.Value = NowInstRowCnt

                If Language = True Then  ' Japanese
                    FrmDuring.LblRow.Text = NowInstRowCnt & "/" & InstRowsCnt & " 指示行"
                Else
                    FrmDuring.LblRow.Text = NowInstRowCnt & "/" & InstRowsCnt & My.Resources.str1089 ' English
                End If

                '計測結果配列をクリア
                For i = 0 To ResultTCnt - 1
                    ResultT(i) = ""
                Next i

                '計測結果テーブルに計測値を記憶
                ResCnt = 0

                ' DevTypes 1, 3 and 5 copy the instruction cell, types 2 and 4 reserve
                ' KekkaColNumT(i) blank slots, and other types add nothing. For example, types 1,
                ' 2 (with 2 columns) and 3 give ResultT = inst0, "", "", inst2.
                For i = 0 To Plan.AxesCount - 1
                    If Plan.Axis(i).DevType = 1 Then '稼働軸
                        ResultT(ResCnt) = InstStrT(i)
                        ResCnt = ResCnt + 1
                    ElseIf Plan.Axis(i).DevType = 3 Then '指示値
                        ResultT(ResCnt) = InstStrT(i)
                        ResCnt = ResCnt + 1
                    ElseIf Plan.Axis(i).DevType = 2 Then '調整式
                        For l = 0 To KekkaColNumT(i) - 1 'もしあれば、そのパラメーターの数だけ結果を書く。
                            ResultT(ResCnt) = ""
                            ResCnt = ResCnt + 1
                        Next l

                    ElseIf Plan.Axis(i).DevType = 4 Then '調整式
                        For l = 0 To KekkaColNumT(i) - 1 'もしあれば、そのパラメーターの数だけ結果を書く。
                            ResultT(ResCnt) = ""
                            ResCnt = ResCnt + 1
                        Next l
                    ElseIf Plan.Axis(i).DevType = 5 Then '指示値
                        ResultT(ResCnt) = InstStrT(i)
                        ResCnt = ResCnt + 1
                    End If
                Next i

                '実指示
                MeasuredFlg = False
                ' A DoMeas failure closes the form and returns False without calling
                ' AfterMeasMain.
                If DoMeas() = False Then '測定で何か失敗したら
                    MeasMain = False
                    FrmDuring.Close()
                    Exit Function
                End If
                ' Cloned so that later writes to InstStrT leave the saved previous-row values
                ' unchanged.
                OldInstStrT = CType(InstStrT.Clone, String())

                '測定結果表示
                If Plan.ExcelFileName <> "" And MeasuredFlg = True Then

                    ' The sheet index is zero-based here (k-1), matching InstSheetNoT and
                    ' DispSheetNoT.
                    If DispResultInExcel_Inst(CShort(k - 1), rr, ResultT) = False Then
                        If Language = True Then  ' Japanese
                            Exl_Error("測定結果のExcelへの書込みでエラーが発生しました。")
                        Else
                            Exl_Error(My.Resources.str1033) ' English
                        End If

                        Exit Function
                    End If

                    ExcelScroll(rr)
                    rr = rr + 1
                End If

                'CSV にRtextを書き込む
                If Plan.CsvFileName <> "" And MeasuredFlg = True Then
                    ' A WriteText failure returns False with no message from this function.
                    If WriteText(FileNo) = False Then
                        Exit Function
                    End If
                End If

                Row = Row + 1
            Loop
            ' A stop request ends the sheet loop as well as the row loop.
            If StopMeasFlg = True Then
                Exit For
            End If
        Next k

        ' Reached after a normal finish, a stop or a No answer; its failure also returns False.
        If AfterMeasMain() = False Then
            Exit Function
        End If

        FrmDuring.Close()

        MeasMain = True
        Exit Function

ErrorHandler:
        If Language = True Then  ' Japanese
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCrLf & vbCrLf & "(MeasMain " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCrLf & vbCrLf & "(MeasMain " & Err.Number & " " & Err.Description & ")") ' English
        End If
        Exit Function


    End Function

End Module
