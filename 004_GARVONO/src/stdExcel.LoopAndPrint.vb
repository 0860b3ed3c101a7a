' Runs the Loop, Print and print-setup commands of a script written in worksheet cells, and
' converts between cell addresses and row/column numbers. Each command function splits the shared
' CellStr into space-separated tokens, checks the grammar, and on failure reports through
' Exl_Error_SGTERM (Japanese text when Language is True) and returns False. Exl_LoopProc pushes an
' entry onto LoopTbl and moves the shared Rw/Cl position to the loop's start cell.
' Exl_PrintSetProc binds PrintFromObj and PrintToObj, which Exl_PrintProc then uses to copy one
' cell value. PrintTbl remembers each Print command by its own position, so each later run of the
' same command shifts its destination.
Option Strict Off
Option Explicit On
Partial Module stdExcel

    'ループ処理
    Public Function Exl_LoopProc(ByRef InstNo As Short) As Boolean

        Dim TmpText As String
        Dim TmpArray() As String
        On Error GoTo ErrorHandle

        Exl_LoopProc = True

        ' The expected form is four tokens (keyword, start cell, end cell, repeat count), e.g.
        ' "Loop A5 C9 3", which gives UBound 3; a doubled space adds an empty token and fails the
        ' count.
        TmpArray = Split(CellStr, " ")
        'Grammar Check
        Dim Err_Flg As Boolean = False

        '文法チェック
        If UBound(TmpArray) <> 3 Then
            Err_Flg = True
        Else
            If Exl_CheckCellNo(TmpArray(1)) = False Then Err_Flg = True
            If Exl_CheckCellNo(TmpArray(2)) = False Then Err_Flg = True
            ' Val returns 0 for non-numeric text, so a bad count falls below 1 and is rejected;
            ' the upper bound is the largest Short.
            If Val(TmpArray(3)) < 1 Or Val(TmpArray(3)) > 32767 Then Err_Flg = True
        End If

        If Err_Flg Then
            If Language Then
                TmpText = "文法エラー"
                Exl_Error_SGTERM(TmpText)
            Else
                TmpText = "Grammar error."
                Exl_Error_SGTERM(TmpText)
            End If
            Exl_LoopProc = False
            Exit Function
        End If

        ' The level goes up before the limit test, so only levels below 128 ever get a LoopTbl
        ' entry.
        NowLoopLevel += 1
        If NowLoopLevel >= 128 Then
            If Language Then
                TmpText = "Loopの階層は" & 128 & "までです"
                Exl_Error_SGTERM(TmpText)
            Else
                TmpText = "The class of a loop is to " & 128
                Exl_Error_SGTERM(TmpText)
            End If
            Exl_LoopProc = False
            Exit Function
        End If

        ' Records where the Loop command itself was read and its repeat count; NowTimes starts at
        ' 1 because the pass about to begin is the first.
        LoopTbl(NowLoopLevel).WrittenRow = Rw
        LoopTbl(NowLoopLevel).WrittenCol = Cl
        LoopTbl(NowLoopLevel).Times = Val(TmpArray(3))
        LoopTbl(NowLoopLevel).NowTimes = 1

        With LoopTbl(NowLoopLevel)
            ' Start and end are stored both as a single cell number from Exl_CalcCellNo, whose
            ' ordering follows Dir_Flg, and as plain row/column pairs.
            .StartCell = Exl_CalcCellNo(xlInstObj.Range(TmpArray(1)).Row, xlInstObj.Range(TmpArray(1)).Column)
            .EndCell = Exl_CalcCellNo(xlInstObj.Range(TmpArray(2)).Row, xlInstObj.Range(TmpArray(2)).Column)
            .StartRow = xlInstObj.Range(TmpArray(1)).Row
            .StartCol = xlInstObj.Range(TmpArray(1)).Column
            .EndRow = xlInstObj.Range(TmpArray(2)).Row
            .EndCol = xlInstObj.Range(TmpArray(2)).Column
        End With

        ' Rw and Cl are module-wide, so code that reads them next works from the loop's start cell
        ' instead of the Loop command's cell.
        Rw = xlInstObj.Range(TmpArray(1)).Row
        Cl = xlInstObj.Range(TmpArray(1)).Column

        Exl_LoopProc = True

        Exit Function
' Any runtime error, such as Range rejecting an address, lands here; the message carries the error
' number and description, and the function returns False.
ErrorHandle:
        TmpText = "[Exl_LoopProc]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(TmpText)
        Exl_LoopProc = False

    End Function

    'Print
    Public Function Exl_PrintProc() As Boolean

        Dim i As Int16
        Dim PrNo As Int16
        Dim Row As Integer
        Dim Col As Int16
        Dim NowCol As Int16
        Dim NowRow As Integer
        Dim CellNo As Integer
        Dim Param() As String
        Dim Cmd_Flg As Boolean
        Dim UseTempRow As Boolean
        Dim TmpText As String
        Dim ArrayRange As Int16

        On Error GoTo ErrorHandle

        Exl_PrintProc = True
        ' -1 stays only if all 256 slots are taken by other commands.
        PrNo = -1
        '指定したセルに以前コマンドが存在したか調べる
        Cmd_Flg = False
        ' Slots fill from index 0 upward, so the first empty slot ends the search; a slot whose
        ' CmdCol/CmdRow equals the current Cl/Rw means this same Print cell has run before.
        For i = 0 To 255
            If PrintTbl(i).CmdCol = 0 And PrintTbl(i).CmdRow = 0 Then
                PrNo = i
                Exit For
            End If
            If PrintTbl(i).CmdCol = Cl And PrintTbl(i).CmdRow = Rw Then
                PrNo = i
                Cmd_Flg = True
                Exit For
            End If
        Next i

        If PrNo = -1 Then
            If Language Then
                TmpText = "Print文が多すぎます。" & "(MAX:" & 256 & ")"
                Exl_Error_SGTERM(TmpText)
            Else
                TmpText = "There are too many 'Print' sentences. " & "(MAX:" & 256 & ")"
                Exl_Error_SGTERM(TmpText)
            End If
            Exl_PrintProc = False
            Exit Function
        End If

        ' With no delimiter, Split breaks on spaces.
        Param = Split(CellStr)

        ArrayRange = UBound(Param)
        ' Missing tokens are filled in: three tokens gain offset 0 and then fall into the next
        ' test; four tokens gain a direction taken from Dir_Flg. So "Print A1 B2" becomes "Print
        ' A1 B2 0 Row" when Dir_Flg is True.
        If ArrayRange = 2 Then
            ReDim Preserve Param(3)
            ArrayRange = 3
            Param(3) = 0
        End If
        If ArrayRange = 3 Then
            ReDim Preserve Param(4)
            ArrayRange = 4
            If Dir_Flg Then
                Param(4) = "Row"
            Else
                Param(4) = "Col"
            End If

        End If

        ' Grammar is checked only on the first run of a given Print cell; later runs reuse the
        ' same slot without checking again.
        If Cmd_Flg = False Then
            Dim Err_Flg As Boolean = False
            'Grammar Check

            If ArrayRange <> 4 Then
                Err_Flg = True
            End If
            If Err_Flg = False Then
                If Exl_CheckCellNo(Param(1)) = False Then Err_Flg = True
            End If

            If Err_Flg = False Then
                If Exl_CheckCellNo(Param(2)) = False Then Err_Flg = True
            End If

            If Err_Flg = False Then
                If IsNumeric(Param(3)) = False Then Err_Flg = True
            End If

            If Err_Flg = False Then
                Select Case Param(4)
                    Case "Row"
                        ' The offset may move at most one full sheet height (Row) or width (Col)
                        ' in either direction.
                        If Val(Param(3)) < (MaxRow * -1) Or Val(Param(3)) > MaxRow Then
                            Err_Flg = True
                        End If
                    Case "Col"
                        If Val(Param(3)) < (MaxCol * -1) Or Val(Param(3)) > MaxCol Then
                            Err_Flg = True
                        End If
                    Case Else
                        Err_Flg = True
                End Select
            End If

            If Err_Flg = True Then
                If Language Then
                    TmpText = "文法エラー"
                    Exl_Error_SGTERM(TmpText)
                Else
                    TmpText = "Grammar error."
                    Exl_Error_SGTERM(TmpText)
                End If
                Exl_PrintProc = False
                Exit Function
            End If

        End If

        'FROMのセルの場所を調べる
        Call Exl_CalcRowCol(Param(1), Row, Col)
        '移動行・移動列を調べる
        CellNo = Val(Param(3))
        If Param(4) = "Row" Then
            UseTempRow = True
        Else
            UseTempRow = False
        End If

        ' On a repeat, the previous destination is shifted by the offset along the chosen
        ' direction and clamped to the sheet. Example: "Print A1 B2 1 Row" writes to B2 first,
        ' then to B3, then to B4 on later runs.
        If Cmd_Flg = True Then
            If UseTempRow = True Then
                NowCol = PrintTbl(PrNo).NowCol
                NowRow = PrintTbl(PrNo).NowRow + CellNo
                If NowRow < 1 Then NowRow = 1
                If NowRow > MaxRow Then NowRow = MaxRow
            Else
                NowRow = PrintTbl(PrNo).NowRow
                NowCol = PrintTbl(PrNo).NowCol + CellNo
                If NowCol < 1 Then NowCol = 1
                If NowCol > MaxCol Then NowCol = MaxCol
            End If
        Else
            ' The first run writes to the cell named in the command itself; the offset is not
            ' applied yet.
            Call Exl_CalcRowCol(Param(2), NowRow, NowCol)
        End If

        ' Only the cell value is copied, from the source sheet bound by Exl_PrintSetProc to the
        ' destination sheet.
        PrintToObj.cells(NowRow, NowCol).value = PrintFromObj.cells(Row, Col).value

        'PrintTblに書込む
        PrintTbl(PrNo).CmdCol = Cl
        PrintTbl(PrNo).CmdRow = Rw
        PrintTbl(PrNo).NowCol = NowCol
        PrintTbl(PrNo).NowRow = NowRow

        Exit Function
ErrorHandle:
        TmpText = "[Exl_PrintProc]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(TmpText)
        Exl_PrintProc = False

    End Function

    'プリントの対象になるエクセルの設定
    Public Function Exl_PrintSetProc() As Boolean

        Dim StartNo As Int16
        Dim EndNo As Int16
        Dim TmpText As String
        Dim OutBook As String
        Dim OutSheet As String

        Dim ErrorFlg As Boolean

        On Error GoTo ErrorHandle

        Exl_PrintSetProc = True

        Dim TmpStr() As String
        '位置の計算
        TmpStr = Split(CellStr)
        ' ElementNo is the number of arguments after the keyword: 0, 1 or 2.
        Dim ElementNo As Int16 = UBound(TmpStr)
        ErrorFlg = False
        If ElementNo > 2 Then
            ErrorFlg = True
        End If
        If ErrorFlg = False Then
            If ElementNo <> 0 Then
                If IsNumeric(TmpStr(1)) = False Then
                    ErrorFlg = True
                Else
                    ' Each argument selects an OutputTbl entry and must lie from 1 to 128.
                    If Val(TmpStr(1)) < 1 Or Val(TmpStr(1)) > 128 Then
                        ErrorFlg = True
                    End If
                End If
            End If
        End If
        If ErrorFlg = False Then
            If ElementNo = 2 Then
                If IsNumeric(TmpStr(2)) = False Then
                    ErrorFlg = True
                Else
                    If Val(TmpStr(2)) < 1 Or Val(TmpStr(2)) > 128 Then
                        ErrorFlg = True
                    End If
                End If
            End If
        End If

        If ErrorFlg = True Then
            If Language Then
                TmpText = "文法エラー"
                Exl_Error_SGTERM(TmpText)
            Else
                TmpText = "Grammar error."
                Exl_Error_SGTERM(TmpText)
            End If
            Exl_PrintSetProc = False
            Exit Function
        End If

        ' Validation has limited ElementNo to 0..2, so one case always sets StartNo and EndNo;
        ' with no arguments, source and destination are both entry 1.
        Select Case ElementNo
            Case 0
                StartNo = 1
                EndNo = StartNo
            Case 1
                StartNo = Val(TmpStr(1))
                EndNo = StartNo
            Case 2
                StartNo = Val(TmpStr(1))
                EndNo = Val(TmpStr(2))
        End Select

        ' An empty book name falls back to InstBook, and an empty sheet name falls back to a sheet
        ' called "Result".
        If OutputTbl(StartNo).Book = "" Then
            OutBook = InstBook
        Else
            OutBook = OutputTbl(StartNo).Book
        End If

        If OutputTbl(StartNo).Sheet = "" Then
            OutSheet = "Result"
        Else
            OutSheet = OutputTbl(StartNo).Sheet
        End If

        If Exl_SetxlOutObj(OutBook, OutSheet) = False Then
            Exl_PrintSetProc = False
            Exit Function
        End If
        ' Exl_SetxlOutObj reports through xlOutObj, and the second call sets it again, so the
        ' source is taken from xlOutObj right after its own call.
        PrintFromObj = xlOutObj

        If OutputTbl(EndNo).Book = "" Then
            OutBook = InstBook
        Else
            OutBook = OutputTbl(EndNo).Book
        End If

        If OutputTbl(EndNo).Sheet = "" Then
            OutSheet = "Result"
        Else
            OutSheet = OutputTbl(EndNo).Sheet
        End If

        If Exl_SetxlOutObj(OutBook, OutSheet) = False Then
            Exl_PrintSetProc = False
            Exit Function
        End If
        PrintToObj = xlOutObj

        Exit Function
ErrorHandle:
        TmpText = "[Exl_PrintSetProc]" & vbCrLf & Err.Number & " " & Err.Description
        Exl_Error_SGTERM(TmpText)
        Exl_PrintSetProc = False

    End Function

    'セルＮｏを計算する
    Public Function Exl_CalcCellNo(ByRef Row As Integer, ByRef Col As Int16) As Integer

        ' Numbers cells in sequence down columns when Dir_Flg is True and across rows otherwise.
        ' Example: row 3, column 2 gives MaxRow+3 down columns, or 2*MaxCol+2 across rows.
        If Dir_Flg Then
            Exl_CalcCellNo = (Col - 1) * MaxRow + Row
        Else
            Exl_CalcCellNo = (Row - 1) * MaxCol + Col
        End If

    End Function

    'エクセルのセルの位置を数値にする
    Public Sub Exl_CalcRowCol(ByRef CellStr As String, ByRef RowNo As Integer, ByRef ColNo As Int16)

        Dim i As Int16
        Dim StrCol As String
        Dim StrRow As String
        Dim CheckStr As String

        '文字の切り分け
        StrRow = ""
        StrCol = ""
        ' The parameter CellStr hides the module-level one here. Digits build the row and every
        ' other character builds the column, so "AB12" splits into "AB" and "12".
        For i = 1 To Len(CellStr)
            CheckStr = Mid(CellStr, i, 1)
            If IsNumeric(CheckStr) Then
                StrRow = StrRow + CheckStr
            Else
                StrCol = StrCol + CheckStr
            End If
        Next i
        RowNo = Val(StrRow)

        ' A single letter maps A=1 to Z=26. Two letters give first*26+second, so "AB" is 1*26+2 =
        ' 28; any letters after the second are ignored.
        If Len(StrCol) = 1 Then
            ColNo = Asc(StrCol) - Asc("A") + 1
        Else
            ColNo = (Asc(Mid(StrCol, 1, 1)) - Asc("A") + 1) * 26
            ColNo = ColNo + (Asc(Mid(StrCol, 2, 1)) - Asc("A") + 1)
        End If

    End Sub

    'セルの位置を表す文字列を計算する
    Public Sub Exl_CalcRange(ByRef RowNo As Integer, ByRef ColNo As Int16, ByRef CellStr As String)

        Dim CarryNo As Int16
        Dim GetNo As Int16
        Dim GetColStr As String
        Dim SetColStr As String

        'ColNoを計算
        CarryNo = (ColNo - 1) \ 26
        GetNo = (ColNo - 1) Mod 26
        If CarryNo = 0 Then
            ' 65 (&H41) is the character code of "A", so GetNo 2 becomes "C"; ColNo 26 gives "Z"
            ' and 27 gives "AA".
            GetColStr = CStr(CShort(GetNo + &H41S))
            SetColStr = Chr(CInt(GetColStr))
        Else
            GetColStr = CStr(CarryNo - 1 + &H41)
            SetColStr = Chr(CInt(GetColStr))
            GetColStr = CStr(CShort(GetNo + &H41S))
            SetColStr = SetColStr & Chr(CInt(GetColStr))
        End If

        ' The row number is appended as decimal, e.g. "AB" with row 5 gives "AB5".
        CellStr = SetColStr & RowNo

    End Sub
End Module
