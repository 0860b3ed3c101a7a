' Finds or opens the instruction workbook and caches a block of its cells for lookup.
' Exl_ExistBookOpen activates the workbook if one with the same file name is already open;
' otherwise it opens it, then records the first sheet name. SetCellTbl copies the range named in
' AreaStr from xlInstObj into CellTbl and stores its bounds. GetCellTbl reads cells back by sheet
' row and column, so SetCellTbl must run first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module stdExcel

    '-------------------------------------------------------------------------------
    '	機能	現在OPENされている指示ブックを検索します。
    '	返り値	なし
    '	備考	
    '-------------------------------------------------------------------------------
    Public Sub Exl_ExistBookOpen()

        On Error GoTo ExitSub

        Dim I As Short
        Dim buf As String
        Dim Msg As String

        Dim BookFlag As Boolean

        If Exl_ObjectCheck() = False Then
            Exit Sub
        End If

        'フルパスから指示ブック名のみを抽出
        I = InStrRev(INSTBOOK, "\")
        If I = 0 Then
            buf = INSTBOOK
        Else
            ' Only a value that contains a path is checked on disk; a bare file name is passed
            ' straight to Open.
            If Dir(INSTBOOK) = "" Then
                If Language = True Then
                    Msg = "この指示ブックは存在しません"
                Else
                    Msg = "This instruction workbook does not exist."
                End If
                Call Exl_Error_SGTERM(Msg)
                Exit Sub
            End If
            buf = Mid(INSTBOOK, I + 1, Len(INSTBOOK) - I)
        End If

        '同名のファイルが既に開かれているかチェック
        BookFlag = False
        For I = 1 To xlApp.workbooks.Count
            ' Names are upper-cased on both sides, so an open "Book.xlsx" matches "BOOK.XLSX".
            If VB.UCase(xlApp.workbooks(I).Name) = VB.UCase(buf) Then
                BookFlag = True
                Exit For
            End If
        Next

        If BookFlag = True Then
            '既に開いている場合
            xlApp.workbooks(buf).Activate()
        Else
            '新規にオープン
            xlApp.workbooks.Open(filename:=INSTBOOK)
        End If
        xlApp.Visible = True

        'シート名をセットする
        InitInstSheet()
        If xlApp.ActiveWorkbook.Worksheets.Count >= 1 Then
            ' InitInstSheet runs first, so the first sheet's name is written into freshly
            ' initialised entries.
            INSTSHEET(0).Name = xlApp.ActiveWorkbook.Worksheets(1).Name
        End If

        xlApp = Nothing
        Exit Sub

ExitSub:
        ' Any runtime error in the routine ends here and is reported with its error number.
        Msg = "[Exl_ExistBookOpen]" & vbCrLf & Err.Number & " " & Err.Description
        Call Exl_Error_SGTERM(Msg)
    End Sub

#Region "セル情報テーブル操作関数"

    '----------------------------------------------------------------------------------
    '	機能	指定のセル範囲をテーブルに設定
    '	返り値	
    '	備考	
    '----------------------------------------------------------------------------------
    Public Function SetCellTbl() As Boolean
        On Error GoTo SetCellTblError

        Dim RANGE() As String
        Dim TmpROW As Integer, TmpCOL As Short
        Dim I As Integer
        Dim J As Integer

        ' AreaStr must hold two corner references; without a colon, RANGE(1) raises an error and
        ' the function returns False.
        RANGE = Split(AreaStr, ":")
        Call Exl_CalcRowCol(RANGE(0), TmpROW, TmpCOL)

        StartRW = TmpROW
        StartCL = TmpCOL
        Call Exl_CalcRowCol(RANGE(1), TmpROW, TmpCOL)
        EndRW = TmpROW
        EndCL = TmpCOL

        OffsetRW = StartRW
        OffsetCL = StartCL

        TmpROW = EndRW - StartRW
        TmpCOL = EndCL - StartCL

        ' For corners at row 2, column 2 and row 5, column 4, the table is CellTbl(3, 2), which
        ' holds 4 by 3 cells.
        ReDim CellTbl(TmpROW, TmpCOL)

        For I = StartRW To EndRW
            For J = StartCL To EndCL
                CellTbl(I - OffsetRW, J - OffsetCL) = xlInstObj.cells(I, J).value
            Next
        Next
        Return True

SetCellTblError:
        Return False
    End Function

    ''' <summary>
    ''' Takes sheet coordinates rather than table indexes; outside the stored bounds it returns
    ''' False with an empty CellVal.
    ''' </summary>
    Public Function GetCellTbl(ByVal RWNo As Integer, ByVal CLNo As Short, ByRef CellVal As String) As Boolean

        If ((RWNo < StartRW) Or (RWNo > EndRW)) Then
            CellVal = ""
            Return False
        ElseIf ((CLNo < StartCL) Or (CLNo > EndCL)) Then
            CellVal = ""
            Return False
        End If
        CellVal = CellTbl(RWNo - OffsetRW, CLNo - OffsetCL)
        Return True
    End Function
#End Region

End Module
