''' <summary>
''' Module-wide globals hold spreadsheet sort, search, cursor and window settings, three format
''' strings, and the write/read test string tables with their matching result arrays, alongside
''' validators for each sheet's selection-range text. Validation runs top-down: AllSheetCheckRange
''' walks the InstSheet table and hands each selection entry to CheckRangeText, which splits it into
''' comma-separated entries and dash-separated start and end parts. CheckRangeTextSub checks each
''' part by sheet format, calling CheckRowText for row numbers 1 to 65536 and CheckColText for
''' column letters A to IV. CheckRangeText then uses Val or CellStrToNo to require the start to lie
''' below the end. The global Language flag picks Japanese text when True and English otherwise, and
''' each failing check shows a message box before False is returned.
''' </summary>
Module EnvModule
    ''' <summary>
    ''' Holds one write/read string pair with its type. It is used only while a settings file is
    ''' being read and checked.
    ''' </summary>
    Public Structure Test_Str
        Public WStr As String
        Public RStr As String
        Public RType As Short
    End Structure
    ''' <summary>
    ''' Matches the 128 sheets, indexes 0 to 127, that AllSheetCheckRange walks.
    ''' </summary>
    Public Const MaxSheetSelNum As Short = 128
    Public IF_Number As Short
    Public ID_Number As Short

    '設定ファイル読込時のチェックで使用するテストシートの文字列(一時使用ﾃﾞﾀ)
    Public RS_Test_Str(8) As Test_Str
    Public GP_Test_Str(30) As Test_Str
    Public USB_Test_Str(8) As Test_Str
    Public LAN_Test_Str(1) As Test_Str

    ''' <summary>
    ''' Each result array has the same upper bound as the test string array with the same prefix (8,
    ''' 30, 8 and 1), so an index valid in one is valid in the other.
    ''' </summary>
    Public RS_Test_Result(8) As Short
    Public GP_Test_Result(30) As Short
    Public USB_Test_Result(8) As Short
    Public LAN_Test_Result(1) As Short

    '表計算ソート基準
    Public Dir_Flg As Boolean

    '表計算スペースセル評価
    Public SpaceCell_Flg As Short

    '表計算終了文字列検出方向
    Public EndStr_Flg As Boolean
    Public EndCell_Str As String
    Public EndType As Boolean

    '現在位置表示
    Public CurPos_Flg As Boolean
    Public CurPos_Color As Integer

    Public Scroll_Flg As Boolean

    'ウィンドウサイズ
    Public WindowSize As Short

    Public WaitFormat As String
    Public CommFormat As String
    Public WaitUntilFormat As String


    ''' <summary>
    ''' Returns False at the first selection entry that fails, so at most one error message is shown
    ''' per call. Sheets with no name and formats other than 1, 2 and 3 are skipped.
    ''' </summary>
    Public Function AllSheetCheckRange() As Boolean
        Dim Ret As Boolean
        Dim i, j As Short

        Ret = True
        For i = 0 To 127
            ' A sheet with an empty name is treated as unused, so its selection table is never
            ' examined, even if entries in it are filled.
            If InstSheet(i).Name <> "" Then
                If InstSheet(i).Format_Renamed = 2 Or InstSheet(i).Format_Renamed = 1 Or InstSheet(i).Format_Renamed = 3 Then
                    ' All 256 selection entries are checked; empty entries pass.
                    For j = 0 To 255
                        ' The sheet's own format is passed down, so the same text can pass under
                        ' one format and fail under another. For example, "3-10" passes as a row
                        ' selection but fails as cell ranges because of the dash.
                        If CheckRangeText(InstSheet(i).SelectTbl(j).Range, InstSheet(i).Format_Renamed) = False Then
                            Ret = False
                            AllSheetCheckRange = Ret
                            Exit Function
                        End If
                    Next j
                End If
            End If
        Next i

        AllSheetCheckRange = Ret
    End Function

    ''' <summary>
    ''' Format 1 is column selection, 2 is row selection and 3 is cell ranges. Every failure shows
    ''' its own message box and returns False. An empty Range returns True.
    ''' </summary>
    Public Function CheckRangeText(ByRef Range As String, ByRef Format_Renamed As Short) As Boolean
        Dim strings() As String
        Dim strings_Renamed(15) As String
        Dim start_col_no, end_col_no As Integer
        Dim k As Short
        Dim comma_cnt As Short

        Dim row_col_start_pos As Short
        Dim start_cell_str, end_cell_str As String

        On Error GoTo ErrorHandler


        ' The result starts True and each failing check overwrites it before leaving. Reaching an
        ' empty slot or the end of the loop therefore both report success.
        CheckRangeText = True

        If Range = "" Then
            Exit Function
        End If

        ' A trailing comma yields an empty last piece, e.g. "1,3-5," splits into "1", "3-5" and
        ' "", giving UBound 2.
        strings = Split(Range, ",")
        ' Empty pieces are counted here, so 16 entries followed by a trailing comma already give
        ' UBound 16 and are rejected.
        If UBound(strings) > 15 Then
            If Language = True Then
                MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & _
                        "カンマで区切って指定できる範囲は、" & 16 & "個までです", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & _
                        "The range which can be divided and chosen with a comma is to " & 16 & "places.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            CheckRangeText = False
            Exit Function
        End If

        '文字列の右端に","があった場合には除く
        comma_cnt = 0
        ' Empty pieces anywhere are dropped and the rest are packed to the front, so "1,,3"
        ' becomes slot 0 = "1" and slot 1 = "3". Because UBound was already held to 15, at most 16
        ' pieces arrive, and they fit slots 0 to 15.
        For k = 0 To UBound(strings)
            If strings(k) <> "" Then
                strings_Renamed(comma_cnt) = strings(k)
                comma_cnt = comma_cnt + 1
            End If
        Next k

        ' The first empty slot marks the end of the list, so reaching it means every entry passed.
        For k = 0 To (15)
            If strings_Renamed(k) = "" Then
                Exit Function
            End If

            ' Position of the first "-", so "3-10" splits into "3" and "10". A second "-" stays in
            ' the end text and fails that text's own check.
            row_col_start_pos = InStr(strings_Renamed(k), "-")

            '範囲表示"-"が含まれたら、範囲指定モードの場合エラー
            If (row_col_start_pos <> 0) And (Format_Renamed = 3) Then
                If Language = True Then
                    MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "範囲指定時 ’-’ は使用できません", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "When the mode is 'RANGE', '-' cannot be used.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
                CheckRangeText = False
                Exit Function
            End If

            ' With no "-", the entry is a single row, column or cell range, and only its start is
            ' checked.
            If row_col_start_pos = 0 Then
                start_cell_str = strings_Renamed(k)
                end_cell_str = ""
            Else
                ' Worked example for "3-10": the dash is at position 2, so the start is
                ' Mid(...,1,1) = "3" and the end is Mid(...,3,2) = "10". A leading dash as in "-5"
                ' gives an empty start, which then fails its own check.
                start_cell_str = Mid(strings_Renamed(k), 1, row_col_start_pos - 1)
                end_cell_str = Mid(strings_Renamed(k), row_col_start_pos + 1, Len(strings_Renamed(k)) - row_col_start_pos)
            End If
            '開始文字列チェック
            If CheckRangeTextSub(start_cell_str, Format_Renamed) = False Then
                CheckRangeText = False
                Exit Function
            End If

            '終了文字列チェック
            If end_cell_str <> "" Then
                If CheckRangeTextSub(end_cell_str, Format_Renamed) = False Then
                    CheckRangeText = False
                    Exit Function
                End If
            End If

            '開始行,列と終了行,列との比較
            If row_col_start_pos <> 0 Then
                If Format_Renamed = 2 Then
                    '行指定の開始行＞＝終了行ならエラー
                    If Val(start_cell_str) >= Val(end_cell_str) Then
                        If Language = True Then
                            MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "開始行番号 < 終了行番号で指定してください", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Specify a start number smaller than an end number.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckRangeText = False
                        Exit Function

                    End If
                ElseIf Format_Renamed = 1 Then
                    '列指定の開始列＞＝終了列ならエラー
                    start_col_no = CellStrToNo(start_cell_str & "1")
                    end_col_no = CellStrToNo(end_cell_str & "1")
                    If start_col_no >= end_col_no Then
                        If Language = True Then
                            MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "開始列番号 < 終了列番号で指定してください", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Specify a start number smaller than an end number.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckRangeText = False
                        Exit Function

                    End If
                End If
                'Cell指定の場合はCheckRangeText関数内でCheckRangeTextSub関数内で
                'チェックされるため他のﾊﾟﾀｰﾝは比較不必要
            End If

        Next k

        ' Without this exit, a successful run of the final entry would fall into the handler and
        ' report an error.
        Exit Function

' Any runtime error during the checks is reported with its number and becomes a False result.
ErrorHandler:
        MsgBox("[CheckRangeText]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Exclamation, My.Application.Info.Title)
        CheckRangeText = False
    End Function


    '選択範囲設定のチェック, False='範囲エラー
    Public Function CheckRangeTextSub(ByRef Range As String, ByRef Format_Renamed As Short) As Boolean
        Dim i As Short
        Dim cell_pos As Short
        Dim start_range As String
        Dim end_range As String
        Dim one_str As String
        Dim checkRows As String
        Dim checkCols As String

        ' The Select has no Case Else, so any format other than 1, 2 or 3 returns True without
        ' checking the text.
        CheckRangeTextSub = True
        checkRows = ""
        checkCols = ""
        Select Case Format_Renamed
            Case 2
                ' Wrapping Range in parentheses passes a temporary copy, so the ByRef parameter of
                ' the callee cannot change the caller's string.
                If CheckRowText((Range)) = False Then
                    CheckRangeTextSub = False
                    If Language = True Then
                        MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "行指定エラー(1～65536)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Else
                        MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Row = 1 - 65536", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                End If
            Case 1
                If CheckColText((Range)) = False Then
                    CheckRangeTextSub = False
                    If Language = True Then
                        MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "列指定エラー(A～IV)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Else
                        MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Column = A - IV", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                End If
            Case 3
                ' Only the first ":" splits the text. With "A1:B2:C3" the end is "B2:C3", and its
                ' ":" lands in the column letters, which then fail.
                cell_pos = InStr(Range, ":")
                'セル範囲設定の":"位置を検出、無ければ範囲エラー
                If cell_pos = 0 Then
                    CheckRangeTextSub = False
                    If Language = True Then
                        MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "範囲指定エラー(A1～IV65536)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Else
                        MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Range = A1 - IV65536", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                    Exit Function
                End If

                '開始の列と行を取り出す
                start_range = Mid(Range, 1, cell_pos - 1)
                '終了の列と行を取り出す
                end_range = Mid(Range, cell_pos + 1, Len(Range) - cell_pos)

                '列文字の抽出
                For i = 1 To Len(start_range)
                    one_str = Mid(start_range, i, 1)
                    If IsNumeric(one_str) Then
                        checkRows = checkRows & one_str
                    Else
                        checkCols = checkCols & one_str
                    End If
                Next i

                If CheckColText(checkCols) = False Then
                    CheckRangeTextSub = False
                    If Language = True Then
                        MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "範囲指定エラー(A1～IV65536)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Else
                        MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Range = A1 - IV65536", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                    Exit Function
                End If

                '行文字の抽出
                If CheckRowText(checkRows) = False Then
                    CheckRangeTextSub = False
                    If Language = True Then
                        MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "範囲指定エラー(A1～IV65536)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Else
                        MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Range = A1 - IV65536", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                    Exit Function
                End If

                '列文字の抽出
                checkCols = ""
                checkRows = ""
                For i = 1 To Len(end_range)
                    one_str = Mid(end_range, i, 1)
                    If IsNumeric(one_str) Then
                        checkRows = checkRows & one_str
                    Else
                        checkCols = checkCols & one_str
                    End If
                Next i

                If CheckColText(checkCols) = False Then
                    CheckRangeTextSub = False
                    If Language = True Then
                        MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "範囲指定エラー(A1～IV65536)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Else
                        MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Range = A1 - IV65536", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                    Exit Function
                End If

                '行文字の抽出
                If CheckRowText(checkRows) = False Then
                    CheckRangeTextSub = False
                    If Language = True Then
                        MsgBox("[Excel設定ﾀﾌﾞ-選択範囲]" & vbCrLf & vbCrLf & "範囲指定エラー(A1～IV65536)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Else
                        MsgBox("[Excel Settings Tab - Selected Range]" & vbCrLf & vbCrLf & "Range = A1 - IV65536", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                    Exit Function
                End If

        End Select
    End Function


    '列指定チェック
    Public Function CheckColText(ByRef ColText As String) As Boolean
        Dim length As Short
        Dim uper_str As String
        Dim str_0 As String
        Dim str_1 As String

        CheckColText = True
        ' Comparison is done on the upper-cased copy, so lower-case letters such as "iv" are
        ' accepted. The length is still taken from the original text, which has the same length.
        uper_str = UCase(ColText)
        length = Len(ColText)

        ' Three or more characters fail at once, e.g. "AAA". Empty text falls through to the
        ' two-letter branch, where "" sorts below "A" and so also fails.
        If length > 2 Then
            CheckColText = False
            Exit Function
        End If

        str_0 = Mid(uper_str, 1, 1)
        If length = 2 Then
            str_1 = Mid(uper_str, 2, 1)
        Else
            str_1 = ""
        End If

        If length = 1 Then
            'start_col,end_colの文字が"A"～"Z"の範囲外ならエラー
            If str_0 < "A" Or str_0 > "Z" Then
                CheckColText = False
            End If
        Else
            'start_col,end_colの1文字目が"A"～"I"の範囲外ならエラー
            If str_0 < "A" Or str_0 > "I" Then
                CheckColText = False
            ElseIf str_0 = "I" Then
                'start_col,end_colの1文字目が"I"なら2文字目は"A"～"V"の範囲外ならエラー
                If str_1 < "A" Or str_1 > "V" Then
                    CheckColText = False
                End If
                'start_col,end_colの1文字目が"A"～"H"ならば2文字目は
                '"A~Z"の範囲外ならエラー
            ElseIf str_1 < "A" Or str_1 > "Z" Then
                CheckColText = False
            End If
        End If
    End Function

    '行指定チェック
    Public Function CheckRowText(ByRef RowText As String) As Boolean
        CheckRowText = True

        ' IsNumeric rejects empty and non-numeric text before Val is used. The range check then
        ' rejects "0" and "65537", while "1" and "65536" pass.
        If IsNumeric(RowText) = False Then
            CheckRowText = False
        ElseIf Val(RowText) < 1 Or Val(RowText) > 65536 Then
            CheckRowText = False
        End If

    End Function

    '表計算シートのセル入力範囲の列を文字から数値に変換
    Public Function CellStrToNo(ByRef CellStr As String) As Integer
        Dim row As Short
        Dim col As Integer

        ' col and row are handed to Exl_CalcRowCol to be filled from CellStr, and their values
        ' after the call decide the result.
        Call Exl_CalcRowCol(CellStr, col, row)

        ' Row and column are packed into one number at 65536 per row. For a row-1 cell the result
        ' equals col, which is the form CheckRangeText relies on when it compares column letters.
        CellStrToNo = (row - 1) * 65536 + col

        Exit Function

    End Function

End Module
