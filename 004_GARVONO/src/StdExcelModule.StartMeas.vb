' Runs one measurement driven by an instruction workbook in Excel, then tears the session down
' again. StartMeas asks before overwriting an existing result file and binds a control object to
' each axis according to its device interface. It then opens or reuses the instruction workbook,
' finds the sheets whose names start with "Instruction", and checks that their header width
' matches the axis count. After the display book is prepared through ReadyExcel, it dispatches to
' MeasMain or MeasMainStep according to the plan type. Once the flags have been set, every exit
' (normal, validation failure or runtime error) goes through StartMeasEnd, which clears
' StartPlanExcel, closes Excel, releases the device objects and shows the main form again.
Partial Module StdExcelModule

    '***************************************************************
    '*      計画Excel操作
    '*
    '*      Excel操作関数
    '***************************************************************
    '計画Excelで計測開始＆指示
    Sub StartMeas()

        ' Any runtime error jumps to Err_, which reports Err.Number and Err.Description and still
        ' calls StartMeasEnd, so Excel and the device objects are released.
        On Error GoTo Err_

        Dim StartDatR As Integer
        Dim InstOpenDummy As String = ""
        Dim rtn As Short

        '測定結果ファイル存在チェック（書き込み途中なのか判定）
        If Plan.CsvFileName <> "" Then
            ' Dir returns an empty string for a missing file, so the overwrite prompt appears only
            ' when the file exists. An empty CsvFileName skips the check entirely.
            If Dir(Plan.CsvFileName) <> "" Then
                If Language = True Then
                    rtn = MsgBox("指定したテキストファイルは既に存在します。" & vbCrLf & "[" & Plan.CsvFileName & "]" & vbCrLf & "書き換えますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title)

                Else
                    rtn = MsgBox(My.Resources.str1083 & vbCrLf & "[" & Plan.CsvFileName & "]" & vbCrLf & My.Resources.str1084, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, My.Application.Info.Title)

                End If
                ' 7 is the MsgBox result for No. Declining returns before any flag or Excel state
                ' is touched, which is why StartMeasEnd is not called here.
                If rtn = 7 Then Exit Sub
            End If
        End If

        'サンプリング中止フラグ　中止しないにする
        TerminalEndFlg = False

        StartPlanExcel = True

        '指示ファイルが開かれていないとする
        InstBookOpenFlg = False

        '表示シートはないとする
        DispBookOpenFlg = False


        '各軸の制御用インスタンスを作成
        For i As Short = 0 To Plan.AxesCount - 1
            ' Only axes whose AxisIx is -1 get a control object. Dev_IF picks the device table (1
            ' RS, 2 GP, 3 USB, 4 LAN), and Dev_No indexes into it. Any other interface value
            ' leaves the slot unchanged.
            If Plan.Axis(i).AxisIx = -1 Then
                Select Case DeviceList.Dev_IF(Plan.Axis(i).DevIx)
                    Case 1
                        ExlIFIO_Seigyo(i) = RSobj(DeviceList.Dev_No(Plan.Axis(i).DevIx))
                    Case 2
                        ExlIFIO_Seigyo(i) = GPobj(DeviceList.Dev_No(Plan.Axis(i).DevIx))
                    Case 3
                        ExlIFIO_Seigyo(i) = USBobj(DeviceList.Dev_No(Plan.Axis(i).DevIx))
                    Case 4
                        ExlIFIO_Seigyo(i) = LANobj(DeviceList.Dev_No(Plan.Axis(i).DevIx))
                End Select
            End If
        Next

        MeasStartTime = Now
        stdExcel.Exl_ObjectCheck()

        xlApp.Visible = True

        '指示ファイルがすでに開かれているかのチェック
        rtn = Exl_CheckOpenBook(Plan.InstructionFileName, InstOpenDummy)
        ' A result of 0 opens the workbook and 1 reuses an already open one. A result of 2 reports
        ' the file as not found and ends the session. The name returned through InstOpenDummy
        ' becomes InstBookName below.
        Select Case rtn
            Case 0
                xlApp.workbooks.Open(filename:=Plan.InstructionFileName)
                InstBookOpenFlg = True
            Case 1
                InstBookOpenFlg = True
            Case 2
                InstBookOpenFlg = False
                If Language = True Then
                    Exl_Error("ファイルが見つかりません" & vbCrLf & "(" & Plan.InstructionFileName & ")")
                Else
                    Exl_Error(My.Resources.str1079 & vbCrLf & "(" & Plan.InstructionFileName & ")")
                End If
                StartMeasEnd()
                Exit Sub
        End Select

        InstBookName = InstOpenDummy

        '指示シートで開始シートを探す
        InstSheetCnt = 0
        With xlApp.workbooks(InstBookName)
            For i As Short = 1 To .worksheets.Count
                ' A sheet counts as an instruction sheet when its name begins with "Instruction",
                ' so "Instruction" and "Instruction2" both match.
                If Left(.worksheets(i).Name, Len("Instruction")) = "Instruction" Then
                    InstSheetCnt += 1
                End If
            Next
            If InstSheetCnt = 0 Then
                '"Instructionシートが見つかりません。"
                If Language = True Then
                    Exl_Error(Plan.InstructionFileName & vbCrLf & "に[Instruction]シートがありません。")
                Else
                    Exl_Error("The [Instruction] sheet is not in " & vbCrLf & Plan.InstructionFileName & ".")
                End If
                '表示return
                With MainForm.DGV
                    ' r runs over columns and i over rows. Every grid cell is blanked before
                    ' leaving.
                    For r As Integer = 0 To .ColumnCount - 1
                        For i As Integer = 0 To .RowCount - 1
                            .Item(r, i).Value = ""
                        Next
                    Next
                End With
                StartMeasEnd()
                Exit Sub
            End If
            ' InstSheetNoT holds the 1-based worksheet indexes of the instruction sheets, in
            ' workbook order.
            ReDim InstSheetNoT(InstSheetCnt - 1)
            Dim j As Short = 0
            InstRowsCnt = 0
            For i As Short = 1 To .worksheets.Count
                If Left(.worksheets(i).Name, Len("Instruction")) = "Instruction" Then
                    'シート位置記憶
                    InstSheetNoT(j) = i
                    'シートをアクティブに
                    .worksheets(i).Activate()

                    'スタートデータを探す
                    .worksheets(i).Cells(.worksheets(i).Rows.Count, 1).End(-4162S).Select()     'xlUp
                    ' End(xlUp) from the bottom cell of column A lands on the last filled cell.
                    ' Landing on row 1 means either only row 1 is filled or the bottom cell itself
                    ' is filled, and the next check tells these apart.
                    StartDatR = xlApp.Selection.Row
                    If StartDatR = 1 Then
                        If .worksheets(i).Cells(.worksheets(i).Rows.Count, 1).value <> "" Then
                            StartDatR = .worksheets(i).Rows.Count
                        End If
                    End If

                    '座標データを探す
                    StartDatR = StartDatR - 1

                    ' The decrement above drops the header row, so a last filled row of 11 gives
                    ' 10 instruction rows. The first sheet sets the count, and later sheets add to
                    ' it only when MultiSheet is on.
                    If j = 0 Then
                        InstRowsCnt = StartDatR
                    Else
                        If Plan.MultiSheet Then
                            InstRowsCnt = InstRowsCnt + StartDatR
                        End If
                    End If

                    j += 1
                End If
            Next

            NowInstSheetNo = InstSheetNoT(0)
            .worksheets(NowInstSheetNo).Activate()

            '指示シートのフォーマット確認
            Dim Loop_End As Short

            ' With MultiSheet off, only the first instruction sheet's header row is validated.
            If Plan.MultiSheet = True Then      '座標指示シートすべてを処理する
                Loop_End = InstSheetCnt
            Else                                '1枚目の座標指示シートのみ処理する
                Loop_End = 1
            End If

            For n_sheet As Short = 0 To Loop_End - 1
                Dim jCol As Short = 1
                Do
                    ' Counting stops at the first blank header cell or past column 256, so jCol -
                    ' 1 is the header width. Headers in A through C give jCol 4, which matches a
                    ' 3-axis plan.
                    If CStr(.worksheets(InstSheetNoT(n_sheet)).Cells(1, jCol).Value) = "" Then Exit Do
                    jCol += 1
                    If jCol > 256 Then Exit Do
                Loop
                ' jCol stays 1 only when A1 is empty, meaning the sheet has no header at all.
                If jCol <= 1 Then
                    If Language = True Then
                        Exl_Error(Plan.InstructionFileName & vbCrLf & "の形式が不正です。" & vbCrLf & "指示ファイルを選択し直してください。")
                    Else
                        Exl_Error("The form of " & Plan.InstructionFileName & " is not right." & vbCrLf & "Rechoose an instruction file.")
                    End If
                    StartMeasEnd()
                    Exit Sub
                End If
                If (jCol - 1 <> Plan.AxesCount) Then
                    If Language = True Then
                        If n_sheet = 0 Then
                            Exl_Error(Plan.InstructionFileName & vbCrLf & "の形式が変更されています。" & vbCrLf & "指示ファイルを選択し直してください。")
                        Else
                            Exl_Error("座標指示シートすべてを処理する場合は、各シートの形式は同じにしてください。")
                        End If
                    Else
                        If n_sheet = 0 Then
                            Exl_Error("The form of " & Plan.InstructionFileName & " was changed." & vbCrLf & "Rechoose an instruction file.")
                        Else
                            Exl_Error(My.Resources.str1085)
                        End If
                    End If
                    StartMeasEnd()
                    Exit Sub
                End If
            Next n_sheet

        End With

        ' A count of zero means the instruction sheets hold a header and nothing below it.
        If InstRowsCnt = 0 Then
            If Language = True Then
                Exl_Error(Plan.InstructionFileName & vbCrLf & "指示内容がありません｡ ")
            Else
                Exl_Error(Plan.InstructionFileName & vbCrLf & "There are no contents of instructions.")
            End If
            StartMeasEnd()
            Exit Sub
        End If


        '***** EndMark指示ファイルを開く準備　*****
        If ReadyExcel() = False Then
            StartMeasEnd()
            Exit Sub
        End If

        ' Set only after ReadyExcel has succeeded.
        DispBookOpenFlg = True

        '指示シートをアクティブに
        xlApp.windows(InstBookName).Activate()
        '当Bookのウィンドウ状態を通常にする --> 全画面キー
        xlApp.ActiveWindow.WindowState = -4140S      'xlNormal

        '表示Bookが開かれていたら
        If DispBookName <> "" Then
            '表示Bookのウィンドウ状態を最小化にする --> 全画面キー
            xlApp.windows(DispBookName).WindowState = -4137S      'xlMinimized
        End If

        'Excelサイズ、ポジションの記憶と設定
        MainForm.Hide()
        ' The Excel size and position are recorded here and restored by ExcelSizeAfter once
        ' measuring returns.
        ExcelSizeBefore()


        '計測開始
        Select Case Plan.type        '計測タイプ
            ' A Plan.type other than 1 or 2 runs no measurement, but the file close, size restore
            ' and cleanup below still happen.
            Case 1                      '一点一座標 XY 同時動作 設定比帰還
                MeasMain()
            Case 2                      '細切れ XY 同時動作
                MeasMainStep()
        End Select

        ' The file opened under FileNo is closed only when EmdFileOpenFlg says it is open. The
        ' flag is then cleared so a later pass does not close it again.
        If EmdFileOpenFlg = True Then
            Dim ArrayFileNo(0) As Integer
            ArrayFileNo(0) = FileNo
            FileClose(ArrayFileNo)
            EmdFileOpenFlg = False
        End If

        'Excelサイズ、ポジション復帰
        ExcelSizeAfter()

        StartMeasEnd()
        Exit Sub

' Reached from any error raised after On Error. The cleanup is the same as on a normal end.
Err_:
        If Language = True Then
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCrLf & vbCrLf & "(StartMeas " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCrLf & vbCrLf & "(StartMeas " & Err.Number & " " & Err.Description & ")")
        End If

        StartMeasEnd()

    End Sub

    '計画Excelで計測終了
    Sub StartMeasEnd()

        '計測状態を終了状態にする
        StartPlanExcel = False


        'Excelは閉じる
        ExcelClose()

        '***** Excelオブジェクト変数解放*****
        Exl_ObjNothing()

        '制御用/計測用インスタンス変数解放
        For i As Short = 0 To 31
            ' All 32 slots are cleared regardless of AxesCount, so both arrays must be dimensioned
            ' to at least index 31.
            ExlIFIO_Seigyo(i) = Nothing
            ExlIFIO_Keisoku(i) = Nothing
        Next

        '計測中フラグを中止処理
        For iAxisNo As Short = 0 To Plan.AxesCount - 1
            If Plan.Axis(iAxisNo).AxisIx <> -1 Then
                For iDisp As Short = 0 To 7
                Next
            End If
        Next

        ' Marks sampling as stopped, the reverse of the False set at the start of StartMeas.
        TerminalEndFlg = True

        If BeepSound = True Then
            ' Sounds a 1000 Hz tone for 3000 ms when BeepSound is on.
            Console.Beep(1000, 3000)
        End If


        ' Shown on every path through here, including early exits that happen before StartMeas
        ' hides the form.
        MainForm.Show()


    End Sub

End Module
