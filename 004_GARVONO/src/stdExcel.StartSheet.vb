' Prepares one instruction sheet and then executes it. It finds the worksheet by case-insensitive
' name in the input workbook, clears the shared RangeTbl and PrintTbl tables, binds the output
' sheet through Exl_SetxlOutObj, and builds the cell table once if that is enabled. It then fills
' RangeTbl from the sheet's SelectTbl in the way Format_Renamed selects. For grid, toggle and read
' formats the ranges are painted, the sheet is run through Exl_StartSheetStep or Exl_StartSheetRun
' depending on StepRun, and the paint is removed afterwards. Any runtime error jumps to the
' handler, which reports it through Exl_Error_SGTERM, returns False and lifts the scroll
' restriction.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module stdExcel

    '''=========================================================================
    '''<summary>指示シートの開始</summary>
    '''<param name="InstNo">指示シート番号(0オリジン)</param>
    '''<returns>TRUE:OK　FALSE:NG</returns>
    '''=========================================================================
    Public Function Exl_StartSheet(ByRef InstNo As Short) As Boolean
        ' Any automation error from here to Exit Function lands in ErrorHandler, so the function
        ' returns False instead of raising to the caller.
        On Error GoTo ErrorHandler
        Dim ColNo As Short
        Dim RowNo As Integer
        Dim StrBuf As String
        Dim wStr As String
        Dim [wEnd] As String
        Dim Sheet() As String
        Dim SheetEnd As String
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim SelFlg As Boolean

        ' The result starts True, and only failure paths overwrite it with False; a failing Step
        ' or Run still lets the colour reset below run.
        Exl_StartSheet = True
        ' This is reset before the sheet search, so even a start that fails because the sheet is
        ' missing leaves it at -1.
        NowLoopLevel = -1       'ループポインタクリア

        ' Excel worksheet indexes run from 1 to Count. Both names are upper-cased before
        ' comparing, so an instruction name "result" matches a sheet named "Result".
        SelFlg = False
        'シートの検索
        For i = 1 To CShort(xlApp.workbooks(WkInBookName).Worksheets.Count)
            If VB.UCase(xlApp.workbooks(WkInBookName).Worksheets(i).Name) = VB.UCase(InstSheet(InstNo).Name) Then
                SelFlg = True
                Exit For
            End If
        Next
        ' The missing-sheet message is in Japanese or English according to Language. The function
        ' returns before any table is cleared or any output sheet is bound.
        If SelFlg = False Then
            If Language Then
                StrBuf = "この指示シートは存在しません" & vbCrLf & InstSheet(InstNo).Name
                Exl_Error_SGTERM(StrBuf)
            Else
                StrBuf = "This instruction sheet does not exist." & vbCrLf & InstSheet(InstNo).Name
                Exl_Error_SGTERM(StrBuf)
            End If
            Exl_StartSheet = False
            Exit Function
        End If
        ' The sheet is fetched again by its stored name; Excel's name lookup ignores case, so this
        ' is the sheet matched above.
        xlInstObj = xlApp.workbooks(WkInBookName).Worksheets(InstSheet(InstNo).Name)
        'シート上で定義されている最大行数の取り出し

        MaxRow = CInt(xlInstObj.Rows.Count) '.UPDATE 06.07.11 MULTI EXCEL対応
        MaxCol = CShort(xlInstObj.Columns.Count) '.UPDATE 06.07.11 MULTI EXCEL対応

        'ﾃｰﾌﾞﾙｸﾘｱ
        For i = 0 To 255
            ' All 256 selection slots times 16 sub-ranges are blanked. The later loops stop at the
            ' first empty RangeStr and paint every non-empty one, so leftovers from a previously
            ' started sheet would otherwise be painted and run again.
            For j = 0 To 15
                RangeTbl(i, j).RangeStr = ""
                RangeTbl(i, j).StartRow = 0
                RangeTbl(i, j).StartCol = 0
                RangeTbl(i, j).EndRow = 0
                RangeTbl(i, j).EndCol = 0
            Next j
        Next i

        'ID印刷ﾃｰﾌﾞﾙ初期化 uP_PrintTblInit
        For i = 0 To 255
            ' Command and current positions are zeroed for all 256 print entries before any output
            ' is produced.
            PrintTbl(i).CmdCol = 0
            PrintTbl(i).CmdRow = 0
            PrintTbl(i).NowCol = 0
            PrintTbl(i).NowRow = 0
        Next i

        '出力制御の格納 デフォルトは書込みブック'デフォルト時
        If OutputTbl(1).Book = "" Then
            ' Only OutputTbl(1) is consulted. An empty Book falls back to InstBook and an empty
            ' Sheet falls back to "Result".
            wStr = InstBook
        Else
            wStr = OutputTbl(1).Book
        End If
        If OutputTbl(1).Sheet = "" Then
            [wEnd] = "Result"
        Else
            [wEnd] = OutputTbl(1).Sheet
        End If
        ' Exl_SetxlOutObj binds xlOutObj. On failure this function returns False without reporting
        ' anything itself.
        If Exl_SetxlOutObj(wStr, [wEnd]) = False Then
            Exl_StartSheet = False
            Exit Function
        End If

        ' Both the print source and the print destination start at the output sheet just bound.
        PrintFromObj = xlOutObj
        PrintToObj = xlOutObj

        'セルテーブルを使うならブック読み込み時書いてもよい　2005.03.16
        If (UseCellTblFlg = True) Then
            ' The cell table is built at most once. After a success RunCellTblFlg stays True, so
            ' later sheets skip SetCellTbl; a failure leaves it False, so the next start retries.
            ' With UseCellTblFlg off the flag is forced False.
            If (RunCellTblFlg = False) Then
                If (SetCellTbl() = True) Then
                    RunCellTblFlg = True
                Else
                    RunCellTblFlg = False
                End If
            End If

        Else
            RunCellTblFlg = False
        End If

        'セルレンジのセット
        With InstSheet(InstNo)

            ' Value 0 sets up device communication, 1 treats entries as column letters, 2 as row
            ' numbers, and 3 as full cell ranges. Any other value fills no ranges at all.
            Select Case .Format_Renamed
                Case 0
                    'フォーマットがNoneのとき、デバイス番号からボード番号とID番号を取り出す
                    IOIF_Number = DeviceList.Dev_IF(.DeviceNo)
                    ' DeviceNo indexes DeviceList. The two globals set here are read by
                    ' Exl_NormalCommReady, so they must be assigned before that call.
                    IOID_Number = DeviceList.Dev_No(.DeviceNo)
                    'sgos.dll用にIOテーブル初期化して返す

                    If Exl_NormalCommReady() = False Then
                        Exl_StartSheet = False
                        Exit Function
                    End If

                Case 2
                    'トグルのとき、セレクトテーブルに定義されているレンジによりアチーブを作成。
                    For i = 0 To 255
                        ' Slot i of SelectTbl maps to row i of RangeTbl, which is how the colour
                        ' pass later pairs each range with its SelectTbl colour.
                        If .SelectTbl(i).Range <> "" Then
                            'ｾﾚｸﾄﾃｰﾌﾞﾙ設定がある時

                            '文字列をカンマで分解 uf_Excel_Range_Make
                            Sheet = Split(.SelectTbl(i).Range, ",")

                            ' j compacts the comma pieces by skipping empty ones. For "3,,5-7" the
                            ' split yields three pieces, and RangeTbl(i,0) gets "3" while
                            ' RangeTbl(i,1) gets "5-7".
                            j = 0 'jを再利用（ｾﾙﾚﾝｼﾞﾃｰﾌﾞﾙ書き込み位置用)"
                            For k = 0 To UBound(Sheet)

                                If Sheet(k) <> "" Then
                                    RangeTbl(i, j).RangeStr = Sheet(k)
                                    j = CShort(j + 1)
                                End If

                            Next k

                            'セレクトテーブルに定義されているレンジの開始行と終了行を算出
                            For k = 0 To UBound(Sheet)

                                ' After compaction the first empty slot marks the end of this
                                ' entry's ranges.
                                If RangeTbl(i, k).RangeStr = "" Then
                                    Exit For '次の指示
                                End If

                                ' Toggle entries are rows, spanning column A to column IV. With no
                                ' hyphen, "3" becomes "A3" and "IV3", one whole row; with a
                                ' hyphen, "5-7" becomes "A5" to "IV7". Exl_CalcRowCol fills RowNo
                                ' and ColNo from each address.
                                j = CShort(InStr(RangeTbl(i, k).RangeStr, "-"))
                                'UPDATE START 05/12/12 行列入れ替え ------------------------------------------
                                If j = 0 Then
                                    wStr = "A" & RangeTbl(i, k).RangeStr
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).StartRow = RowNo
                                    RangeTbl(i, k).StartCol = ColNo
                                    wStr = "IV" & RangeTbl(i, k).RangeStr
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).EndRow = RowNo
                                    RangeTbl(i, k).EndCol = ColNo

                                Else
                                    ' For "5-7" the hyphen is at 2, so SheetEnd = Mid(s,1,1) = "5"
                                    ' and StrBuf = Mid(s,3,1) = "7".
                                    SheetEnd = Mid(RangeTbl(i, k).RangeStr, 1, CInt(j - 1))
                                    StrBuf = Mid(RangeTbl(i, k).RangeStr, j + 1, Len(RangeTbl(i, k).RangeStr) - j)
                                    wStr = "A" & SheetEnd
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).StartRow = RowNo
                                    RangeTbl(i, k).StartCol = ColNo
                                    wStr = "IV" & StrBuf
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).EndRow = RowNo
                                    RangeTbl(i, k).EndCol = ColNo
                                    'UPDATE END 05/12/12 -----------------------------------------------------------
                                End If
                            Next k
                        End If
                    Next i

                Case 1
                    'グリッドのとき、セレクトテーブルに定義されているレンジによりアチーブを作成。
                    For i = 0 To 255
                        If .SelectTbl(i).Range <> "" Then
                            'ｾﾚｸﾄﾃｰﾌﾞﾙ設定がある時

                            '文字列をカンマで分解 uf_Excel_Range_Make
                            Sheet = Split(.SelectTbl(i).Range, ",")

                            j = 0 'jを再利用（ｾﾙﾚﾝｼﾞﾃｰﾌﾞﾙ書き込み位置用)"
                            For k = 0 To UBound(Sheet)

                                If Sheet(k) <> "" Then
                                    RangeTbl(i, j).RangeStr = Sheet(k)
                                    j = CShort(j + 1)
                                End If

                            Next k

                            'セレクトテーブルに定義されているレンジの開始行と終了行を算出
                            For k = 0 To UBound(Sheet)

                                If RangeTbl(i, k).RangeStr = "" Then
                                    Exit For '次の指示
                                End If

                                ' Grid entries are columns running from row 1 to MaxRow. "C" gives
                                ' "C1" to "C" & MaxRow, and "B-D" gives "B1" to "D" & MaxRow.
                                j = CShort(InStr(RangeTbl(i, k).RangeStr, "-"))

                                'UPDATE START 05/12/12 行列入れ替え ------------------------------------------
                                If j = 0 Then
                                    wStr = RangeTbl(i, k).RangeStr & "1"
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).StartRow = RowNo
                                    RangeTbl(i, k).StartCol = ColNo
                                    wStr = RangeTbl(i, k).RangeStr & CStr(MaxRow)
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).EndRow = RowNo
                                    RangeTbl(i, k).EndCol = ColNo
                                Else
                                    SheetEnd = Mid(RangeTbl(i, k).RangeStr, 1, CInt(j - 1))
                                    StrBuf = Mid(RangeTbl(i, k).RangeStr, j + 1, Len(RangeTbl(i, k).RangeStr) - j)

                                    wStr = SheetEnd & "1"
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).StartRow = RowNo
                                    RangeTbl(i, k).StartCol = ColNo
                                    wStr = StrBuf & CStr(MaxRow)
                                    Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                    RangeTbl(i, k).EndRow = RowNo
                                    RangeTbl(i, k).EndCol = ColNo
                                    'UPDATE END 05/12/12 -------------------------------------------------------------
                                End If
                            Next k
                        End If
                    Next i

                Case 3
                    'リードのとき、セレクトテーブルに定義されているレンジによりアチーブを作成。
                    For i = 0 To 255
                        If .SelectTbl(i).Range <> "" Then
                            'ｾﾚｸﾄﾃｰﾌﾞﾙ設定がある時

                            '文字列をカンマで分解 uf_Excel_Range_Make
                            Sheet = Split(.SelectTbl(i).Range, ",")

                            j = 0 'jを再利用（ｾﾙﾚﾝｼﾞﾃｰﾌﾞﾙ書き込み位置用)"
                            For k = 0 To UBound(Sheet)

                                If Sheet(k) <> "" Then
                                    RangeTbl(i, j).RangeStr = Sheet(k)
                                    j = CShort(j + 1)
                                End If

                            Next k

                            'セレクトテーブルに定義されているレンジの開始行と終了行を算出
                            For k = 0 To UBound(Sheet)

                                If RangeTbl(i, k).RangeStr = "" Then
                                    Exit For '次の指示
                                End If

                                ' Read entries are explicit address pairs. "B2:D5" splits at the
                                ' colon into "B2" for the start and "D5" for the end. An entry
                                ' without a colon makes the first Mid length -1, which raises an
                                ' error and ends in ErrorHandler.
                                j = CShort(InStr(RangeTbl(i, k).RangeStr, ":"))
                                wStr = Mid(RangeTbl(i, k).RangeStr, 1, CInt(j - 1))
                                Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                RangeTbl(i, k).StartRow = RowNo
                                RangeTbl(i, k).StartCol = ColNo
                                wStr = Mid(RangeTbl(i, k).RangeStr, CInt(j + 1), Len(RangeTbl(i, k).RangeStr) - j) 'UPDATE 05/12/12
                                Call Exl_CalcRowCol(wStr, RowNo, ColNo)
                                RangeTbl(i, k).EndRow = RowNo
                                RangeTbl(i, k).EndCol = ColNo
                            Next k
                        End If
                    Next i

            End Select

            ' Each range is selected and then painted through xlApp.Selection. Walking i downwards
            ' leaves the final selection on slot 0. The colour &HFFFFFF means the range is
            ' selected but left unpainted.
            If (.Format_Renamed = 2) Or (.Format_Renamed = 1) Or (.Format_Renamed = 3) Then
                'シートの色変えセット
                'アクティブセルを色を変えるための先頭にセットして右下から左上へ向かって設定する
                For i = 255 To 0 Step -1
                    If .SelectTbl(i).Range <> "" Then
                        For k = 0 To 15
                            If RangeTbl(i, k).RangeStr <> "" Then

                                'UPDATE START 05/12/12 行列入れ替え ------------------------------------------
                                xlInstObj.Activate
                                xlInstObj.Range(xlInstObj.cells(RangeTbl(i, k).StartRow, RangeTbl(i, k).StartCol), _
                                                xlInstObj.cells(RangeTbl(i, k).EndRow, RangeTbl(i, k).EndCol)).Select
                                'UPDATE END 05/12/12 -----------------------------------------------------------
                                If InstSheet(InstNo).SelectTbl(i).Color <> &HFFFFFF Then
                                    With xlApp.Selection.Interior
                                        .Color = InstSheet(InstNo).SelectTbl(i).Color
                                        ' Pattern 1 is a solid fill, so the colour set above
                                        ' actually shows.
                                        .Pattern = CShort(1) '20030523追加
                                    End With
                                End If
                            End If
                        Next k
                    End If
                Next i
            End If

            ' Scrolling is pinned to A1 only while the sheet executes. The restriction is lifted
            ' after the run, and also in ErrorHandler if a step raises.
            If Scroll_Flg = False Then                      '.ADD 02/14
                'ワークシート上のスクロールエリア制限開始
                xlInstObj.ScrollArea = "a1:a1"
            End If
            'ステップの状態チェック
            If StepRun = True Then 'ステップ！の場合は
                'ステップ実行処理の場合は
                If Exl_StartSheetStep(InstNo) = False Then Exl_StartSheet = False
            Else
                'ステップイン以外ならば
                'ラン実行処理
                If Exl_StartSheetRun(InstNo) = False Then Exl_StartSheet = False

            End If

            ' The restriction is lifted whatever Step or Run returned, because their result only
            ' changes the return value.
            If Scroll_Flg = False Then                      'ADD 02/14
                'ワークシート上のスクロールエリア制限解除
                xlInstObj.ScrollArea = ""
            End If

            ' This pass revisits the same ranges in the same order to undo the paint. ColorIndex
            ' -4142 removes the fill entirely, including any fill those cells had before the sheet
            ' started.
            If .Format_Renamed = 2 Or .Format_Renamed = 1 Or .Format_Renamed = 3 Then
                For i = 255 To 0 Step -1
                    If .SelectTbl(i).Range <> "" Then
                        For k = 0 To 15
                            If RangeTbl(i, k).RangeStr <> "" Then

                                'UPDATE START 05/12/12 行列入れ替え ------------------------------------------
                                xlInstObj.Activate
                                xlInstObj.Range(xlInstObj.cells(RangeTbl(i, k).StartRow, RangeTbl(i, k).StartCol), _
                                                xlInstObj.cells(RangeTbl(i, k).EndRow, RangeTbl(i, k).EndCol)).Select
                                'UPDATE END 05/12/12 -----------------------------------------------------------
                                If InstSheet(InstNo).SelectTbl(i).Color <> &HFFFFFF Then
                                    xlApp.Selection.Interior.ColorIndex = CShort(-4142) 'Win標準値
                                End If

                            End If
                        Next k
                    End If
                Next i
            End If

        End With

        ' This exit keeps the normal path from falling into the handler.
        Exit Function

ErrorHandler:
        ' The message names this function and carries the error number and text, so the source of
        ' the error is visible to the user.
        StrBuf = "[Exl_StartSheet]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(StrBuf)
        Exl_StartSheet = False
        If Scroll_Flg = False Then
            ' xlInstObj is module state. It may be Nothing, or may still point at an earlier sheet
            ' if the error came before the assignment above.
            If xlInstObj Is Nothing = False Then                'ADD 02/14
                xlInstObj.ScrollArea = ""
            End If
        End If
    End Function

End Module
