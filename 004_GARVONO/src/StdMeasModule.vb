''' <summary>
''' Holds the shared Excel automation state used to show measurement results, and the routines that
''' use it. ReadyExcelFile prepares a workbook, either a new one or an existing file checked through
''' Exl_CheckOpenBook. It fills DispBookName, DispTitleSheetNo and DispSheetNoT, which
''' DispResultInExcel, DispResultInExcel_Inst and DispTitleInExcel then use to address cells, so it
''' must run first while xlApp holds a live Excel object. Preparation failures go through Exl_Error,
''' which brings the calling forms back before a message box, while the write routines just return
''' False. ExcelCheck only tests that Excel can be reached and sets xlApp back to Nothing
''' afterwards.
''' </summary>
Module StdMeasModule
    '
    '   Excelユーザーライブラリーstdmeasで必要な変数の定義
    '
    ' Excelシート見出し用定数
    Public Const INST_CAPTION As String = "Instruction"
    Public Const RESULT_CAPTION As String = "Result"
    Public Const TITLE_CAPTION As String = "Title"
    'ワークブックの状態
    Public Const BOOK_CLOSED As Short = 0
    Public Const BOOK_OPENED As Short = 1
    Public Const BOOK_NONE As Short = 2
    'Excel関連の変数
    Public xlApp As Object 'Excelアプリケーション
    Public ExlCreated As Boolean
    ''' <summary>
    ''' Either one of the two new-book labels tested in ReadyExcelFile or a file path; a path is
    ''' split by Exl_CheckOpenBook, so it needs a "\" or "/" to be found.
    ''' </summary>
    Public ExcelFileName As String
    Public DispBookName As String '表示用ﾌﾞｯｸ名
    ''' <summary>
    ''' Zero-based list of 1-based worksheet indexes, one per result table; ReadyExcelFile fills
    ''' entries 0 to DispSheetCnt-1 without resizing, so the array must already hold at least
    ''' DispSheetCnt elements, and callers pass the table number as the index.
    ''' </summary>
    Public DispSheetNoT() As Short '表示用シート番号
    ''' <summary>
    ''' A value of 1 selects a single sheet named "Result"; any other count names the sheets
    ''' "Result1", "Result2" and so on.
    ''' </summary>
    Public DispSheetCnt As Short '表示用シート数
    ''' <summary>
    ''' Worksheet index of the Title sheet, set by ReadyExcelFile and read by DispTitleInExcel.
    ''' </summary>
    Public DispTitleSheetNo As Short 'タイトル情報シート番号
    Public ResultTCnt As Short '結果用カラム(行)数
    ''' <summary>
    ''' Read from index 1 up to FixedColTCnt, so element 0 is never used as a header.
    ''' </summary>
    Public FixedColT() As String '固定カラムタイトル
    Public FixedColTCnt As Short '固定カラム数
    Public MeasStartTime As DateTime '測定開始時刻
    Public MeasStopTime As DateTime '測定終了時刻
    ''' <summary>
    ''' Declared without a type, so it holds Object; DispTitleInExcel writes its ToString text.
    ''' </summary>
    Public MeasDiffTime            '測定時間
    Public Comment As String      'Titleシートのコメント部分の内容
    Public EMSCurPath As String   '測定条件設定ファイルのパスを格納する変数
    Public EMSFile As String      '測定条件設定ファイル名を格納する変数
    Public SGDCurPath As String    '測定の実行に必要な全情報を保存するファイルのパスを格納する変数
    Public SGDFile As String        '測定の実行に必要な全情報を保存するファイル名を格納する変数
    Public KekkaColNumT() As Short
    Public KekkaColCnt As Short
    ''' <summary>
    ''' Only drops this module's reference; nothing here closes Excel or its workbooks.
    ''' </summary>
    Public Sub Exl_ObjNothing()
        If xlApp Is Nothing Then Exit Sub
        xlApp = Nothing

    End Sub
    '********************************
    '  表示用Excelファイルの準備    *
    '  機能：ﾌｧｲﾙを新規作成または　 *
    '       既存のｵﾌﾞｼﾞｪｸﾄを再利用   *
    '*******************************
    Public Function ReadyExcelFile() As Boolean
        Dim i, j, col As Short, mybook As Object
        Dim Res As Boolean
        Dim BookState As Short
        Dim BookName As String, iii As Short
        On Error GoTo DspErr
        ReadyExcelFile = True
        BookName = "" : DispBookName = ""

        ' Either spelling of the new-book label starts a fresh workbook; anything else is treated
        ' as a file path.
        If ExcelFileName = "新規ﾌﾞｯｸ" Or ExcelFileName = "New book" Then
            '表示用ファイル名がコンボボックスに"新規ﾌﾞｯｸ"と記録されていた場合
            '新規ブックを開く
            xlApp.workbooks.Add()
            ' The added workbook is the active one, so its name is read from ActiveWorkbook and
            ' kept in DispBookName for every later cell write.
            DispBookName = xlApp.ActiveWorkbook.Name 'アクティブブックの名前を取得

            mybook = xlApp.workbooks(DispBookName) 'ブックオブジェクトを取得
            'Resultシートがなければ追加
            If DispSheetCnt = 1 Then
                ' Two sheets are inserted in front of the workbook's default sheets: position 1
                ' becomes Title and position 2 the single Result sheet, and the default sheets
                ' stay behind them.
                mybook.worksheets.Add(before:=mybook.worksheets(1), Count:=2)
                mybook.worksheets(2).Name = RESULT_CAPTION
                DispSheetNoT(0) = 2
                mybook.worksheets(1).Name = TITLE_CAPTION
                DispTitleSheetNo = 1
                mybook.worksheets(1).Columns("A").ColumnWidth = 18
                mybook.worksheets(1).Columns("B").ColumnWidth = 60
                ' Header row 1 gets each fixed column title, a fill colour and a black border;
                ' FixedColT is read from index 1.
                For col = 1 To FixedColTCnt
                    mybook.worksheets(2).Cells(1, col).value = FixedColT(col)
                    mybook.worksheets(2).Cells(1, col).Interior.ColorIndex = 40
                    mybook.worksheets(2).Cells(1, col).BorderAround(, , , RGB(0, 0, 0))
                Next
            Else
                ' Example: with DispSheetCnt = 3, four sheets are inserted before the first,
                ' giving Title at 1 and Result1 to Result3 at 2 to 4, so DispSheetNoT becomes {2,
                ' 3, 4}.
                mybook.worksheets.Add(before:=mybook.worksheets(1), Count:=DispSheetCnt + 1)
                mybook.worksheets(1).Name = TITLE_CAPTION
                DispTitleSheetNo = 1
                mybook.worksheets(1).Columns("A").ColumnWidth = 18
                mybook.worksheets(1).Columns("B").ColumnWidth = 60
                For i = 0 To DispSheetCnt - 1
                    mybook.worksheets(i + 2).Name = RESULT_CAPTION & CStr(i + 1)
                    DispSheetNoT(i) = i + 2
                    For col = 1 To FixedColTCnt
                        mybook.worksheets(DispSheetNoT(i)).Cells(1, col).value = FixedColT(col)
                        mybook.worksheets(DispSheetNoT(i)).Cells(1, col).Interior.ColorIndex = 40
                        mybook.worksheets(DispSheetNoT(i)).Cells(1, col).BorderAround(, , , RGB(0, 0, 0))
                    Next
                Next
            End If
            mybook = Nothing
        Else
            '表示用EXCELﾌｧｲﾙが存在するので、実在を確認する
            BookState = Exl_CheckOpenBook(ExcelFileName, BookName)
            Select Case BookState
                Case BOOK_CLOSED
                    xlApp.workbooks.Open(filename:=ExcelFileName)
                Case BOOK_OPENED         '表示用EXCEL ﾌﾞｯｸからのｵｰﾌﾟﾝ要求
                    'アクティベートされるのみ
                Case BOOK_NONE
                    If Language = True Then
                        Exl_Error("このファイルは存在しません" & ChrW(13) + ChrW(10) + "(" & ExcelFileName & ")")
                    Else
                        Exl_Error(My.Resources.str1103 & ChrW(13) + ChrW(10) + "(" & ExcelFileName & ")")
                    End If

                    ReadyExcelFile = False
                    Exit Function
            End Select
            ' From here on the book is addressed by file name only, which is also how
            ' Exl_CheckOpenBook matched it.
            DispBookName = BookName 'ワークブックを決定
            'ブック（ファイル）の中でタイトルシートを探す
            mybook = xlApp.workbooks(DispBookName)
            DispTitleSheetNo = 0
            ' Case-insensitive search, so a sheet named "TITLE" or "title" is reused; the first
            ' match wins.
            For iii = 1 To mybook.worksheets.Count
                If UCase(mybook.worksheets(iii).Name) = UCase(TITLE_CAPTION) Then
                    DispTitleSheetNo = iii
                    Exit For
                End If
            Next iii
            If DispTitleSheetNo = 0 Then 'タイトルシートがない場合
                ' A missing Title sheet is appended after the last sheet, so its index equals the
                ' new sheet count.
                mybook.worksheets.Add(after:=mybook.worksheets(mybook.worksheets.Count), Count:=1) 'シートを追加   
                DispTitleSheetNo = mybook.worksheets.Count
                mybook.worksheets(DispTitleSheetNo).Name = TITLE_CAPTION 'タイトルシートの名前を設定    
                mybook.worksheets(DispTitleSheetNo).Columns("A").ColumnWidth = 18
                mybook.worksheets(DispTitleSheetNo).Columns("B").ColumnWidth = 60
            End If
            'Resultシートがなければ追加
            'Resultシートを何番にするかは現在のシート数によらず、
            'データ吸い上げマクロで指定したシート数分となる
            If DispSheetCnt = 1 Then 'Resultシートは１枚
                Res = False
                For i = 1 To mybook.worksheets.Count
                    ' Only the name "Result" (any case) counts here; numbered sheets such as
                    ' "Result1" are not reused in the single-sheet case.
                    If UCase(mybook.worksheets(i).Name) = UCase(RESULT_CAPTION) Then
                        'Resultシートが既に存在する
                        DispSheetNoT(0) = i
                        j = 1
                        Res = True
                        Exit For
                    End If
                Next
                If Res = False Then
                    'Resultシートがない場合
                    '最後のシートの後に新規にシートを追加し、シート名をResultに設定する
                    mybook.worksheets.Add(after:=mybook.worksheets(mybook.worksheets.Count), Count:=1)
                    mybook.worksheets(mybook.worksheets.Count).Name = RESULT_CAPTION
                    DispSheetNoT(0) = mybook.worksheets.Count
                    j = 1
                End If
            Else                       'Resultシートは2枚以上
                j = 0
                ' Each numbered sheet is looked up on its own: found ones keep their position and
                ' missing ones are appended. Example: a book holding only Title and Result2
                ' (indexes 1 and 2) with DispSheetCnt = 2 gets Result1 as sheet 3, giving
                ' DispSheetNoT = {3, 2}.
                For i = 1 To DispSheetCnt
                    Dim kk As Short
                    Res = False
                    For kk = 1 To mybook.worksheets.Count
                        If UCase(mybook.worksheets(kk).Name) = UCase(RESULT_CAPTION & CStr(i)) Then
                            'Resultシートが既に存在する
                            DispSheetNoT(j) = kk
                            j = j + 1
                            Res = True
                            Exit For
                        End If
                    Next
                    If Res = False Then
                        mybook.worksheets.Add(after:=mybook.worksheets(mybook.worksheets.Count), Count:=1)
                        mybook.worksheets(mybook.worksheets.Count).Name = RESULT_CAPTION & CStr(i)
                        DispSheetNoT(j) = mybook.worksheets.Count
                        j = j + 1
                    End If
                Next
            End If
            ' Header row 1 is rewritten on reused sheets too, overwriting whatever those cells
            ' held.
            For i = 0 To j - 1
                For col = 1 To FixedColTCnt
                    mybook.worksheets(DispSheetNoT(i)).Cells(1, col).value = FixedColT(col)
                    mybook.worksheets(DispSheetNoT(i)).Cells(1, col).Interior.ColorIndex = 40
                    mybook.worksheets(DispSheetNoT(i)).Cells(1, col).BorderAround(, , , RGB(0, 0, 0))
                Next
            Next
            mybook = Nothing
        End If
        ' Leaves the first result table's sheet in front on both paths.
        xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(0)).Activate
        Exit Function
DspErr:
        ' Any Excel error above lands here; the message carries Err.Number and Err.Description,
        ' and the function returns False.
        If Language = True Then
            Exl_Error("表示用Excelファイルの準備でエラーが発生しました。" & ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) & _
                      "(ReadyExcelFile " & CStr(Err.Number) & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1090 & ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) & _
                      "(ReadyExcelFile " & CStr(Err.Number) & " " & Err.Description & ")")
        End If

        ReadyExcelFile = False

    End Function
    '**********************************
    ' データエリアにInstructionと測定データを
    ' 表示するためのサブルーチン
    '**********************************
    Public Function DispResultInExcel(ByRef TblNo As Short, ByRef Row As Integer, ByRef InstT() As String, ByRef ResultT() As String, ByRef ResultFlg As Boolean) As Boolean
        Dim i As Short
        On Error GoTo ErrorExit
        DispResultInExcel = True


        ' Row is 1-based; InstT(0) goes to column 1.
        For i = 0 To UBound(InstT)
            '**************新**************
            xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(TblNo)).Cells(Row, i + 1).value = InstT(i)
        Next i
        If ResultFlg Then
            For i = 0 To UBound(ResultT)
                ' Results continue right after the instruction columns: with UBound(InstT) = 2,
                ' InstT fills columns 1 to 3 and ResultT(0) lands in column 4 (0 + 2 + 2).
                xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(TblNo)).Cells(Row, i + 2 + UBound(InstT)).value = ResultT(i)
            Next i
        End If
        Exit Function
' Errors such as a TblNo outside DispSheetNoT or a missing book are not shown to the user; only
' the False return signals them.
ErrorExit:
        DispResultInExcel = False
    End Function
    '**********************************
    ' データエリアにInstructionを
    ' 表示するためのサブルーチン
    '**********************************
    Public Function DispResultInExcel_Inst(ByRef TblNo As Short, ByRef Row As Integer, ByRef ResultT() As String) As Boolean
        Dim i As Short

        On Error GoTo ErrorExit
        ' Same layout as the instruction part of DispResultInExcel, without result columns.
        DispResultInExcel_Inst = True
        '
        For i = 0 To UBound(ResultT)
            '**************新**************
            xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(TblNo)).Cells(Row, i + 1).value = ResultT(i)
        Next i
        Exit Function

ErrorExit:
        DispResultInExcel_Inst = False
    End Function
    '**********************************
    ' Titleシートに設定項目を表示する
    '**********************************
    Public Sub DispTitleInExcel()
        Dim XX As Object
        On Error GoTo ErrorExit
        ' Relies on DispBookName and DispTitleSheetNo having been set by ReadyExcelFile.
        XX = xlApp.workbooks(DispBookName).worksheets(DispTitleSheetNo)

        ' Both branches write the same cells; only the labels differ, coming either from literals
        ' or from resources.
        If Language = True Then
            XX.Cells(1, 1).value = "測定日"
            ' The start time is written twice, formatted as a date in row 1 and as a time in row
            ' 15.
            XX.Cells(1, 2).value = MeasStartTime
            XX.Cells(1, 2).NumberFormatLocal = "yyyy/m/d"

            XX.Cells(2, 1).value = "設定ファイル名"
            ' The path cell is left blank when no settings file name is set; otherwise the full
            ' EMSCurPath is written rather than EMSFile.
            If EMSFile = "" Then
                XX.Cells(2, 2).value = ""
            Else
                XX.Cells(2, 2).value = EMSCurPath
            End If
            XX.Cells(3, 1).value = "コメント"
            XX.Cells(3, 2).value = Comment

            XX.Cells(15, 1).value = "測定開始時刻"
            XX.Cells(15, 2).value = MeasStartTime
            XX.Cells(15, 2).NumberFormatLocal = "h:mm:ss"

            XX.Cells(16, 1).value = "測定終了時刻"
            XX.Cells(16, 2).value = MeasStopTime
            XX.Cells(16, 2).NumberFormatLocal = "h:mm:ss"

            XX.Cells(17, 1).value = "測定時間"
            XX.Cells(17, 2).value = MeasDiffTime.ToString
            XX.Cells(17, 2).NumberFormatLocal = "h:mm:ss"

        Else


            XX.Cells(1, 1).value = My.Resources.str1075
            XX.Cells(1, 2).value = MeasStartTime
            XX.Cells(1, 2).NumberFormatLocal = "yyyy/m/d"

            XX.Cells(2, 1).value = My.Resources.str1091

            If EMSFile = "" Then
                XX.Cells(2, 2).value = ""
            Else
                XX.Cells(2, 2).value = EMSCurPath
            End If
            XX.Cells(3, 1).value = My.Resources.str510
            XX.Cells(3, 2).value = Comment

            XX.Cells(15, 1).value = My.Resources.str1076
            XX.Cells(15, 2).value = MeasStartTime
            XX.Cells(15, 2).NumberFormatLocal = "h:mm:ss"
            XX.Cells(16, 1).value = My.Resources.str1077
            XX.Cells(16, 2).value = MeasStopTime
            XX.Cells(16, 2).NumberFormatLocal = "h:mm:ss"
            XX.Cells(17, 1).value = My.Resources.str1078
            XX.Cells(17, 2).value = MeasDiffTime.ToString
            XX.Cells(17, 2).NumberFormatLocal = "h:mm:ss"

        End If
        XX = Nothing
        Exit Sub
ErrorExit:
        If Language = True Then
            Exl_Error("Titleシートへの書込みでエラーが発生しました。" & ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) & _
                       "(DispTitleInExcel " & CStr(Err.Number) & " " & Err.Description & ")")

        Else
            Exl_Error(My.Resources.str1104 & ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) & _
                       "(DispTitleInExcel " & CStr(Err.Number) & " " & Err.Description & ")")

        End If

    End Sub
    '**********************************
    ' エラー表示用定型サブルーチン
    '**********************************
    Public Sub Exl_Error(ByRef Msg As String)

        ' When the run was started from an Excel plan, the form matching Plan.type is brought back
        ' before the message box; any other type shows only the message.
        If StartPlanExcel Then
            If Plan.type = 1 Then 'Excelからシーケンス実行の場合
                FrmDuring.Close()
                MainForm.Show()
            ElseIf Plan.type = 2 Then 'Excelから外部制御の場合
                FrmMeasuringStep.TopMost = True
                FrmMeasuringStep.Show()
            End If
        End If
        MsgBox(Msg, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub

    '******************************
    'Excel共通関数郡
    '******************************
    '表示用Excelのファイルが開かれているかどうかのﾁｪｯｸ
    Public Function Exl_CheckOpenBook(ByRef BookPath As String, ByRef BookName As String) As Short
        ' Same values as the module constants, which ReadyExcelFile compares the result against.
        Const BOOK_CLOSED As Short = 0, BOOK_OPENED As Short = 1, BOOK_NONE As Short = 2
        Dim iStr As Short
        Dim SrcBook

        Exl_CheckOpenBook = BOOK_CLOSED
        ' Slashes become backslashes only to find the last separator; the position still fits the
        ' original string because the replacement keeps its length.
        iStr = InStrRev(Replace(BookPath, "/", "\"), "\")
        ' A path with no "\" or "/" is reported as BOOK_NONE even if the file exists in the current
        ' folder.
        If iStr = 0 Then
            ' "\"が存在しない
            Exl_CheckOpenBook = BOOK_NONE '文字列が成立していない 
            Exit Function
        Else
            ' "\"が存在する場合
            BookName = Mid$(BookPath, iStr + 1, Len(BookPath) - iStr)
            If iStr Then
                ' Dir returns an empty string when no file matches the path.
                If Dir(BookPath) = "" Then
                    'ファイルが存在しない
                    Exl_CheckOpenBook = BOOK_NONE 'ファイルが存在しない
                    Exit Function
                End If
            End If
        End If

        '開かれているかの判定
        For Each SrcBook In xlApp.workbooks
            If UCase(SrcBook.Name) = UCase(BookName) Then
                SrcBook.Activate() 'アクティベート
                Exl_CheckOpenBook = BOOK_OPENED
                Exit For
            End If
        Next
    End Function
    '*****************
    '*Excelの大きさ調整
    '*****************
    Public Sub ExcelSizeBefore()

        ' Only display mode 2 changes the window state; ExcelSizeBefore and ExcelSizeAfter set two
        ' different WindowState values as a pair.
        If ExcelDisplayMode = 2 Then
            xlApp.WindowState = CShort(-4140)
        End If
    End Sub
    '*****************
    '* Excelの大きさ戻し
    '*****************
    Public Sub ExcelSizeAfter()

        If ExcelDisplayMode = 2 Then
            xlApp.WindowState = CShort(-4143)
        End If
    End Sub
    '*******************
    '*Excelのスクロール
    '*******************
    Public Sub ExcelScroll(ByRef ResultRow As Integer)
        Dim VisibleRowCount As Integer

        ' Scrolling happens only in display mode 0.
        If ExcelDisplayMode = 0 Then
            VisibleRowCount = xlApp.ActiveWindow.VisibleRange.Rows.Count
            ' Example: with 30 rows visible, a ResultRow of 30 or more scrolls the window down by
            ' one row for each call.
            If ResultRow >= VisibleRowCount Then
                xlApp.ActiveWindow.SmallScroll(Down:=1)

            End If
        End If
    End Sub
    '*******************
    ' Excelの存在を確認
    '*******************
    Public Function ExcelCheck() As Boolean
        ExcelCheck = True
        On Error Resume Next
        ' Errors are ignored here so that a failed attach to a running Excel falls through to the
        ' check below.
        xlApp = GetObject(, "Excel.application") '既に起動している場合
        If Err.Number <> 0 Then
            'アプリケーションがactiveでない場合
            Err.Clear()
            ' A failure to start Excel jumps to ErrorExit and makes the result False.
            On Error GoTo ErrorExit
            xlApp = CreateObject("Excel.Application") '起動していない場合、起動する
        End If
        ' On success the reference is released again, so xlApp is Nothing afterwards and must be
        ' obtained again before the other routines use it.
        If xlApp Is Nothing Then Exit Function
        xlApp = Nothing
        Exit Function
ErrorExit:
        If xlApp IsNot Nothing Then xlApp = Nothing
        ExcelCheck = False
    End Function


End Module
