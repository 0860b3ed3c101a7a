' Closes or tidies the Excel workbooks and runs one measurement session a step at a time.
' ExcelClose can close every open workbook and quit Excel once none remain. Otherwise, when the
' instruction file differs from the result file, it closes only the instruction book and brings
' the display book to the front. MeasMainStep runs BeforeMeasMain, resets the per-axis instruction
' strings and current sheet numbers, then shows FrmMeasuringStep. It sets the controller speed and
' records the start position, then waits until StopMeasFlg becomes True. The module flags
' MeasStepErr and StopMeasFlg link that wait to the form.
Imports Microsoft.Win32
Imports NationalInstruments.NI4882

Partial Module StdExcelModule

    '測定チェック、単独ステップ検証用(Pra_Cmd_Click等)

    '指示Excelファイル
    '指示開始シート番号
    '表示開始シート番号
    '前回測定指示文字列
    Public Sub ExcelClose()
        Dim colname As Object

        ' Any error jumps to CloseErr, which clears it and returns, so workbooks not yet closed
        ' stay open without any message.
        On Error GoTo CloseErr

        xlApp.Visible = True
        If Excel_Close = True Then
            '全てのExcelを閉じる
            For Each colname In xlApp.workbooks
                ' When Excel_CloseMsg is True, Close gets no argument and Excel may ask about
                ' saving; otherwise changes are saved without asking.
                If Excel_CloseMsg = True Then
                    colname.Close()
                Else
                    colname.Close(savechanges:=True)
                End If
            Next

            ' DisplayAlerts is turned off only after the loop, so it affects later Excel actions,
            ' not the closes above.
            If Excel_CloseMsg = False Then
                xlApp.DisplayAlerts = False
            End If
            ' Excel is quit only when the workbook count has reached zero.
            If xlApp.workbooks.Count = 0 Then
                Exl_Quit()
            End If
        Else
            '測定結果を書き込むExcelファイル
            If Plan.InstructionFileName <> Plan.ExcelFileName Then
                ' The instruction book is matched by its name, InstBookName, and is closed only if
                ' the open flag says it was opened.
                If InstBookOpenFlg = True Then

                    '既に開いているExcelをクローズ
                    For Each colname In xlApp.workbooks
                        If colname.Name = InstBookName Then
                            If Excel_CloseMsg = True Then
                                colname.Close()
                            Else
                                colname.Close(savechanges:=True)
                            End If
                        End If
                    Next


                    If Excel_CloseMsg = False Then
                        xlApp.DisplayAlerts = False
                    End If

                End If
                '表示Excelファイル（Excel_Open="True"のExcelを除く)
                If DispBookName <> "" Then
                    ' The display book is not reopened; its window is found by DispBookName and
                    ' activated.
                    If DispBookOpenFlg = True Then
                        '既に開いているExcelをアクティブに
                        xlApp.windows(DispBookName).Activate()
                    End If
                End If
            End If
        End If

        ' Without this check, ActiveWindow would have no window to maximize when no window is
        ' open.
        If xlApp.windows.Count <> 0 Then
            xlApp.ActiveWindow.WindowState = CShort(-4137) ' xlMaximized
        End If

        Exit Sub
CloseErr:
        Err.Clear()
    End Sub
    Private Function MeasMainStep() As Boolean

        Dim j As Short
        Dim doc As Object

        On Error GoTo MeasMainStepErr

        ' The result starts as True, and every failure path sets it to False before leaving.
        MeasMainStep = True

        If BeforeMeasMain() = False Then
            MeasMainStep = False
            Exit Function
        End If

        ' The bounds include AxesCount, so AxesCount 3 clears entries 0 to 3 of OldInstStrT.
        For j = 0 To Plan.AxesCount
            OldInstStrT(j) = ""
        Next
        NowInstSheetNo = InstSheetNoT(0)
        NowDispSheetNo = DispSheetNoT(0)
        StopMeasFlg = False
        MeasStepErr = False
        FrmMeasuringStep.TopMost = True
        FrmMeasuringStep.Show()
        ' MeasStepErr is checked right after Show, so an error flagged while the form opens ends
        ' the run.
        If MeasStepErr = True Then
            FrmMeasuringStep.Close()
            MainForm.Show()
            MeasMainStep = False
            Exit Function
        End If
        ' Every control is disabled while the controller speed is set and the start position is
        ' saved.
        For Each doc In FrmMeasuringStep.Controls
            doc.Enabled = False
        Next
        If Language = True Then
            FrmMeasuringStep.LblCount.Text = ("ｺﾝﾄﾛｰﾗ速度設定中")
        Else
            FrmMeasuringStep.LblCount.Text = (My.Resources.str1087)
        End If
        FrmMeasuringStep.LblCount.Enabled = True
        If AxisSetSpeed() = True Then		' コントローラへの速度設定
            'ステップ開始位置記録
            If SaveStartPos() = False Then
                MeasStepErr = True
                FrmMeasuringStep.Close()
                MainForm.Show()
                If Language = True Then
                    MsgBox("コントローラ通信処理でエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1030, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
                MeasMainStep = False
                Exit Function
            End If
        Else
            MeasStepErr = True
            FrmMeasuringStep.Close()
            MainForm.Show()
            If Language = True Then
                MsgBox("コントローラ速度設定でエラーが発生しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1030, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            MeasMainStep = False
            Exit Function
        End If
        FrmMeasuringStep.LblCount.Text = ""
        ' If an error was flagged, only CmdExit is enabled again, so the form can only be closed.
        If MeasStepErr = True Then
            FrmMeasuringStep.CmdExit.Enabled = True
        Else
            For Each doc In FrmMeasuringStep.Controls
                doc.Enabled = True
            Next

            FrmMeasuringStep.SetButton()
        End If
        ' DoEvents keeps the form responsive; the function does not return until StopMeasFlg
        ' becomes True.
        Do While StopMeasFlg = False
            Application.DoEvents()
        Loop

        Exit Function
' The message shows the error number and description with the function name, then the function
' returns False.
MeasMainStepErr:
        If Language = True Then
            MsgBox("Excel指示ステップ実行でエラーが発生しました。" & vbCrLf & vbCrLf & "(MeasMainStep " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1088 & vbCrLf & vbCrLf & "(MeasMainStep " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End If
        MeasMainStep = False
    End Function


End Module
