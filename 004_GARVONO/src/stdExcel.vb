' Finds a running Excel instance or starts one through late binding, and stores it in
' StdMeasModule.xlApp, which every other routine here then uses. Exl_CheckInstBookOpen and
' Exl_SetxlOutObj find a workbook by file name among the open workbooks, opening it from disk only
' when a path was given. They then keep the name Excel itself reports. Exl_SetxlOutObj also picks
' the result sheet, or appends it if missing, and stores it in stdDefine.xlOutObj. Exl_SetxlOutObj
' does not call Exl_ObjectCheck, so xlApp must already be set when it runs. Each failure is
' reported through Exl_Error_SGTERM and returns False, and Exl_Quit clears the stored Excel
' references.
Partial Module stdExcel
    Dim CellStr As String

    Dim OffsetRW As Integer
    Dim OffsetCL As Integer
    Dim StartRW As Integer
    Dim StartCL As Integer
    Dim EndRW As Integer
    Dim EndCL As Integer
    Dim CellTbl(1, 1) As String

    Public UseCellTblFlg As Boolean
    Public RunCellTblFlg As Boolean

    Public AreaStr As String
    Dim IO_ChrMode As Boolean

    Const g_VBTrue As Boolean = True
    Const g_VBFalse As Boolean = False
    ''' <summary>
    ''' Short forms of True and False, where -1 is the numeric value VB gives to True.
    ''' </summary>
    Const g_STRUE As Short = -1
    Const g_SFALSE As Short = 0


    '-----------------------------------------------------------------------
    ' function: Exl_ObjectCheck() As Boolean
    '           EXCELプログラムの存在確認と実行
    ' argument: none
    ' date:     09/02/10	データベース連動対応
    '-----------------------------------------------------------------------
    Public Function Exl_ObjectCheck() As Boolean
        ' The result stays True unless the error handler runs.
        Exl_ObjectCheck = True

        ' Resume Next lets GetObject fail quietly when no Excel is running, so Err.Number can be
        ' tested and CreateObject tried instead.
        On Error Resume Next
        StdMeasModule.xlApp = GetObject(, "Excel.application")
        If Err.Number <> 0 Then
            Err.Clear()

            ' From here an error jumps to the handler, so only a failure of CreateObject is
            ' reported.
            On Error GoTo ErrorHand
            StdMeasModule.xlApp = CreateObject("Excel.Application")
        End If
        Exit Function

ErrorHand:
        Dim msg As String
        msg = "[Exl_ObjectCheck]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(msg)      ' '09/02/10	データベース連動対応

        If StdMeasModule.xlApp Is Nothing Then                 '### 1428 ADD START
        End If

        ' It is reached only through the handler, so a failed CreateObject returns False after the
        ' message.
        Exl_ObjectCheck = False
    End Function

    '-----------------------------------------------------------------------
    ' function: Exl_CreateObject() As Boolean
    '           EXCELを起動する
    ' argument: none
    ' date:     09/02/10	データベース連動対応
    '-----------------------------------------------------------------------
    Public Function Exl_CreateObject() As Boolean
        Exl_CreateObject = True

        ' It reuses a running Excel when there is one, otherwise it starts a new instance.
        If Exl_ObjectCheck() = False Then
            Return False
        End If

        On Error GoTo ErrorHand
        ' The instance is made visible, and Add gives it a new blank workbook.
        StdMeasModule.xlApp.Visible = True

        StdMeasModule.xlApp.workbooks.Add()
        Exit Function

ErrorHand:
        Dim msg As String
        msg = "[Exl_CreateObject]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(msg)      ' '09/02/10	データベース連動対応

        Return False
    End Function

    '-----------------------------------------------------------------------
    ' function: Exl_Quit()
    '           EXCELを閉じる
    ' argument: none
    ' return:   なし
    ' date:     09/02/10	データベース連動対応
    '-----------------------------------------------------------------------
    Public Sub Exl_Quit()

        ' Only the module-level references are set to Nothing; the Excel application's Quit method
        ' is not called here.
        On Error GoTo ErrorHand
        If StdMeasModule.xlApp Is Nothing Then                 '### 1428 ADD START
        Else
            StdMeasModule.xlApp = Nothing
        End If
        If stdDefine.xlInstObj Is Nothing Then
        Else
            stdDefine.xlInstObj = Nothing
        End If
        If stdDefine.xlOutObj Is Nothing Then
        Else
            stdDefine.xlOutObj = Nothing
        End If
        If stdDefine.PrintFromObj Is Nothing Then
        Else
            stdDefine.PrintFromObj = Nothing
        End If
        If stdDefine.PrintToObj Is Nothing Then
        Else
            stdDefine.PrintToObj = Nothing
        End If
        Exit Sub

ErrorHand:
        Dim msg As String
        msg = "[Exl_Quit]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(msg)      ' '09/02/10	データベース連動対応

    End Sub

    '-----------------------------------------------------------------------
    ' function: Exl_CheckInstBookOpen() As Boolean
    '           指示ブックがOPENしているかを確認する
    '-----------------------------------------------------------------------
    Public Function Exl_CheckInstBookOpen() As Boolean
        Exl_CheckInstBookOpen = True

        On Error GoTo ErrorHand

        ' An empty instruction book name is rejected before any Excel access.
        If stdDefine.InstBook = "" Then
            If Language Then
                Call Exl_Error_SGTERM("指示ブックを指定してください")
            Else
                Call Exl_Error_SGTERM("Specify an instruction workbook.")
            End If
            Return False
        End If

        Dim KcBook As String
        Dim i, cnt As Short
        ' After slashes become backslashes, i is the position of the last separator. For
        ' "C:\data\inst.xls", i = 8 and the Mid below takes the 8 characters from position 9,
        ' "inst.xls".
        i = InStrRev(Replace(stdDefine.InstBook, "/", "\"), "\")          'ファイル名のパス名部分をカット
        ' A bare name with no path is not checked on disk; it can only succeed if a workbook of
        ' that name is already open.
        If i = 0 Then
            KcBook = stdDefine.InstBook
        Else
            ' A name with a path must exist on disk, tested by Dir returning an empty string.
            If Dir(stdDefine.InstBook) = "" Then                         ' Book name check
                If Language Then
                    Call Exl_Error_SGTERM("この指示ブックは存在しません")
                Else
                    Call Exl_Error_SGTERM("This instruction workbook does not exist.")
                End If
                Return False
            End If
            KcBook = Mid(stdDefine.InstBook, i + 1, Len(stdDefine.InstBook) - i)
        End If

        ' Excel is only reached after the name checks pass.
        If Exl_ObjectCheck() = False Then
            Return False
        End If

        On Error GoTo ErrorHand
        Dim bFound As Boolean = False

        ' PC内にある同名のブックをチェックしてオブジェクトへのセットアップ
        For cnt = 1 To CType(xlApp.workbooks.Count, Short)
            If UCase(xlApp.workbooks(cnt).Name) = UCase(KcBook) Then
                bFound = True
                Exit For
            End If
        Next cnt

        If Not bFound Then
            ' A bare name that is not open cannot be opened, because there is no path to open it
            ' from.
            If i = 0 Then
                If Language Then
                    Call Exl_Error_SGTERM("この指示ブックはディスクに存在しないため開けません")
                Else
                    Call Exl_Error_SGTERM("Since this instruction workbook does not exist in a disk, it cannot be opened.")
                End If
                Return False
            End If

            xlApp.workbooks.Open(filename:=stdDefine.InstBook)
            ' The workbook just opened becomes the active one, so its Name gives the spelling
            ' Excel uses for it.
            KcBook = xlApp.ActiveWorkbook.Name              'FileNameを小文字のExcelが内部に持っている名称にあわせる
        End If

        ' Later code addresses the book in xlApp.workbooks by this stored name.
        stdDefine.WkInBookName = KcBook                           'これより以降ではExcelと同じ名称を使う

        Exit Function

ErrorHand:
        Dim msg As String
        msg = "[Exl_CheckInstBookOpen]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(msg)      ' '09/02/10	データベース連動対応

        Return False
    End Function

    ' '09/02/10	データベース連動対応

    Public Function Exl_CheckResultBookOpen(ByRef WkOutBook As String, ByRef WkOutSheet As String) As Object
        On Error GoTo ErrorHand

        Exl_CheckResultBookOpen = True
        ' This only wraps Exl_SetxlOutObj and passes its failure on as False.
        If Not Exl_SetxlOutObj(WkOutBook, WkOutSheet) Then Return False

        Exit Function

ErrorHand:
        Dim msg As String
        msg = "[Exl_CheckResultBookOpen]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(msg)      ' '09/02/10	データベース連動対応

        Exl_CheckResultBookOpen = False
        Return False
    End Function

    ' '09/02/10	データベース連動対応
    Public Function Exl_SetxlOutObj(ByRef Book As String, ByRef Sheet As String) As Boolean
        Exl_SetxlOutObj = True

        On Error GoTo ErrorHand

        Dim i, cnt As Short
        ' The book name is split the same way as in Exl_CheckInstBookOpen, with i = 0 meaning no
        ' path was given.
        i = CType(InStrRev(Replace(Book, "/", "\"), "\"), Short)          'ファイル名のパス名部分をカット
        Dim KcBook As String
        If i = 0 Then
            KcBook = Book
        Else
            KcBook = Mid(Book, i + 1, Len(Book) - i)
        End If

        '   new ファイルが指定され , 同例のファイルが存在しない場合
        Dim msg As String
        ' Only a book given with a path is checked on disk; a bare name must already be open,
        ' which the loop below checks.
        If i <> 0 Then
            If Dir(Book) = "" Then                         ' Book name check
                If Language Then
                    msg = "結果出力先ブックは存在しません" & vbCrLf & Book
                    Call Exl_Error_SGTERM(msg)
                Else
                    msg = "The output result workbook does not exist." & vbCrLf & Book
                    Call Exl_Error_SGTERM(msg)
                End If
                Return False
            End If
        End If

        ' PC内にある同名のブックをチェックしてオブジェクトへのセットアップ
        Dim bFoundBook As Boolean = False

        ' This uses xlApp directly, so Exl_ObjectCheck or Exl_CheckInstBookOpen must have run
        ' first.
        For cnt = 1 To CType(xlApp.workbooks.Count, Short)
            If UCase(xlApp.workbooks(cnt).Name) = UCase(KcBook) Then
                bFoundBook = True
                Exit For
            End If
        Next cnt

        If Not bFoundBook Then
            If i = 0 Then
                If Language Then
                    msg = "結果出力先ブックは存在しません" & vbCrLf & Book
                    Call Exl_Error_SGTERM(msg)
                Else
                    msg = "The output result workbook does not exist." & vbCrLf & Book
                    Call Exl_Error_SGTERM(msg)
                End If
                Return False
            End If

            ' The opened book becomes active, and its Excel name replaces KcBook for the sheet
            ' lookup.
            xlApp.workbooks.Open(filename:=Book)
            KcBook = xlApp.ActiveWorkbook.Name             '後の作業用にファイル名を加工

        End If
        Dim wkOutBook As String
        wkOutBook = KcBook

        ' 結果出力先シートオブジェクトセットアップ
        ' ・指定されたシートがブック内に存在しない場合はシートを追加する
        Dim bFoundSheet As Boolean = False
        ' The sheet name is matched case-insensitively within the resolved book.
        For cnt = 1 To CType(xlApp.workbooks(wkOutBook).Worksheets.Count, Short)
            If UCase(xlApp.workbooks(wkOutBook).Worksheets(cnt).Name) = UCase(Sheet) Then
                bFoundSheet = True
                Exit For
            End If
        Next cnt

        Dim wkOutSheet As String
        If bFoundSheet Then
            wkOutSheet = Sheet
        Else
            ' The new sheet is placed after the current last sheet. Excel makes an added sheet the
            ' active one, so ActiveSheet in the next line is that new sheet.
            xlApp.workbooks(wkOutBook).Worksheets.Add(after:=xlApp.workbooks(wkOutBook).Worksheets(xlApp.workbooks(wkOutBook).Worksheets.Count))

            xlApp.workbooks(wkOutBook).ActiveSheet.Name = Sheet
            wkOutSheet = Sheet                         'シートの名前をセット
        End If

        ' 結果出力オブジェクトをセットアップ
        stdDefine.xlOutObj = xlApp.workbooks(wkOutBook).Worksheets(wkOutSheet)

        Exit Function

ErrorHand:
        ' Any Excel error in the lookup, open, add or rename steps ends up here, is reported, and
        ' the function returns False.
        msg = "[Exl_SetxlOutObj]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(msg)      ' '09/02/10	データベース連統対応

        Exl_SetxlOutObj = False
    End Function
End Module
