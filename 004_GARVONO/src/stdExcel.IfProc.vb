' Implements three parts of a cell-driven script interpreter: waiting for a configured reply
' (Wait_Until), finding the next cell to run, and evaluating If statements. Exl_IfProc splits the
' current cell text (CellStr) and asks Exl_IfTypeCheck for its type. A plain If goes to
' Exl_IfNormal, which compares two cells and writes the jump target into the shared Rw/Cl. When a
' plain If is false and has no Else, Exl_IfNormal calls Exl_FindNextCell, which walks the sheet by
' row or by column (Dir_Flg) and steps through loops kept in LoopTbl/NowLoopLevel. Errors are
' reported through Exl_Error_SGTERM in Japanese or English, chosen by Language.
Option Strict Off
Option Explicit On

Imports LangInt

Partial Module stdExcel

    'キーコード格納用変数

    '****************************************************************************************
    '*  機能     : 応答完了待ちコマンド(Wait_Until)実行用関数                              *
    '*  返り値   : 関数成否  True=成功 False=失敗                                          *
    '*  機能説明 : 引数で指定されたメッセージが受信されるまで待ち合わせ                    *
    '*             自動実行中はOuter Macroから強制停止される                               *
    '****************************************************************************************
    Function Exl_WaitUntil(ByRef Command_Renamed As String, ByRef MsgFlg As Boolean) As Boolean
        '受信クラスのインスタンス作成
        Dim WaitClass As New CmdWaitClass

        ' Any runtime error jumps to Exl_WaitUntil_Err, which reports it, clears the RS-232-C
        ' input buffer when interface 1 is in use, and returns False.
        On Error GoTo Exl_WaitUntil_Err

        '関数復帰値をセット
        Exl_WaitUntil = True

        Dim RecvStr As String '受信文字列
        Dim Number As Short   '番号
        Dim StrLen As Short   '文字列長さ

        '文字数チェック
        StrLen = Len(Command_Renamed)
        ' Only 3- or 4-character commands are accepted, so the number after the first two
        ' characters has one or two digits, e.g. "No3" or "No10".
        If StrLen < 3 Or StrLen > 4 Then
            If MsgFlg = True Then
                If Language = True Then
                    Exl_Error_SGTERM("書式エラー")
                Else
                    Exl_Error_SGTERM("Form error.")
                End If
            End If
            Exl_WaitUntil = False
            Exit Function
        End If

        '番号取得 「No000」
        Dim numberStr As String = Right(Command_Renamed, StrLen - 2)
        ' Val reads leading digits, so "No7" gives 7 and "Nox" gives 0; 0 then fails the 1 to 10
        ' check below.
        Number = Val(numberStr)

        '番号チェック1<=Number<=10
        If Number < 1 Or Number > 10 Then
            If MsgFlg = True Then
                If Language = True Then
                    Exl_Error_SGTERM("書式エラー")
                Else
                    Exl_Error_SGTERM("Form error.")
                End If
            End If
            Exl_WaitUntil = False
            Exit Function
        End If

        'WaitUntil設定テーブルはインデックス0スタートなので、1減らす
        Number = Number - 1

        '指定番号にメッセージなし
        If WaitUntilTbl(Number).SendStr = "" Then
            ' An empty table slot is not an error: the function returns the True set earlier
            ' without sending anything.
            Exit Function
        End If

        '待ち合わせデータ作成
        RecvStr = New String("1"c, WaitUntilTbl(Number).StartPosition - 1) & _
            WaitUntilTbl(Number).RecvStr

        'メッセージ表示OFF
        IF_IO.Msg_Show = False

        Select Case IOIF_Number
            Case 1
            Case 2
            Case 3
            Case 4
        End Select

        '受信データを応答完了待ちコマンドクラスに渡してデータ処理
        WaitClass.Interface_Renamed = IOIF_Number

        ' RecvStr was padded with StartPosition-1 "1" characters so the expected text begins at
        ' StartPosition; e.g. StartPosition 4 and RecvStr "OK" give "111OK". Command_Wait gets
        ' this pattern with the send string, start, length and timeout from the same table entry.
        If WaitClass.Command_Wait(IF_IO, WaitUntilTbl(Number).SendStr, RecvStr, _
            WaitUntilTbl(Number).StartPosition, WaitUntilTbl(Number).GetLength, _
            WaitUntilTbl(Number).TimeOut) = False Then

            ' A failed wait is reported only while StartFlg is True; otherwise the function falls
            ' through and still returns True.
            If StartFlg = True Then
                If MsgFlg = True Then
                    If Language = True Then
                        Exl_Error_SGTERM("指定文字列受信待ちエラー" & vbCrLf & "(タイムアウト)")
                    Else
                        Exl_Error_SGTERM("Receive waiting error." & vbCrLf & "(Timeout)")
                    End If
                End If
                'RS-232-Cの場合はバッファをクリアする
                If IOIF_Number = 1 Then
                    ' Interface 1 is RS-232-C; unread bytes from the failed exchange are dropped
                    ' so they do not reach the next command.
                    IF_IO.RSobj.DiscardInBuffer()
                End If

                Exl_WaitUntil = False
                Exit Function
            End If
        End If

        Exit Function

' The buffer is discarded here as well, because the error may happen in the middle of an exchange.
Exl_WaitUntil_Err:
        If MsgFlg = True Then
            Exl_Error_SGTERM("[Exl_WaitUntil]" & vbCrLf & Err.Number & " " & Err.Description)
        End If
        'RS-232-Cの場合はバッファをクリアする
        If IOIF_Number = 1 Then
            IF_IO.RSobj.DiscardInBuffer()
        End If
        Exl_WaitUntil = False
        Exit Function

    End Function

    '****************************************************************************************
    '*  機能      : After()で処理中のセルの次に処理すべきセルを探し、次セルの行列を返す関数  *
    '*  返り値    : 関数成否  True=成功 False=失敗                                          *
    '*  機能説明  : 次に処理すべきセルが存在するならその行列をNextRow,NextColに書き込み   *
    '*              なければFalseを返す                                                     *
    '****************************************************************************************
    Function Exl_FindNextCell(ByRef NowRow As Integer, ByRef NowCol As Short, ByRef NextRow As Integer, ByRef NextCol As Short) As Boolean

        ' Returns False only when the walk runs past the last row and column. NowRow and NowCol
        ' are ByRef: when a loop finishes they are moved to the loop's WrittenRow/WrittenCol, and
        ' the caller's variables change with them.
        Exl_FindNextCell = True

        'ループ内にいるとき⇒終端セルの次の処理セルを調べる
        If NowLoopLevel > -1 Then
            'ループの最終セルならループ終端処理を行い2,3セル目を対象にする
            If NowRow = LoopTbl(NowLoopLevel).EndRow And NowCol = LoopTbl(NowLoopLevel).EndCol Then
                ' At the loop's end cell the next cell is the loop's start cell, and the pass
                ' counter goes up by one.
                NextRow = LoopTbl(NowLoopLevel).StartRow
                NextCol = LoopTbl(NowLoopLevel).StartCol
                '繰り返し回数をプラス１
                LoopTbl(NowLoopLevel).NowTimes = LoopTbl(NowLoopLevel).NowTimes + 1
                'ループ終端の判断
                If LoopTbl(NowLoopLevel).NowTimes > LoopTbl(NowLoopLevel).Times Then
                    ' The loop is finished: the walk continues from the cell where the loop was
                    ' written, one level further out, through the ordinary scan below.
                    NowRow = LoopTbl(NowLoopLevel).WrittenRow
                    NowCol = LoopTbl(NowLoopLevel).WrittenCol
                    'ループテーブルレベルをマイナス１
                    NowLoopLevel = NowLoopLevel - 1
                Else
                    ' Passes remain, so the loop start cell set above is returned.
                    Exit Function
                End If
            Else
                'ループの最終行ならループ終端処理を行い2,3部目を対象
                If Dir_Flg = True Then
                    ' Walking by column: the end row of the loop goes back to its start row in the
                    ' next column, so each column of the loop body is run in turn.
                    If NowRow = LoopTbl(NowLoopLevel).EndRow Then
                        NextRow = LoopTbl(NowLoopLevel).StartRow
                        NextCol = NowCol + 1
                        Exit Function
                    End If
                Else
                    'ループの終端列ならループ終端処理を行い2,3部目を対象
                    If NowCol = LoopTbl(NowLoopLevel).EndCol Then
                        ' Walking by row: the end column of the loop goes back to its start column
                        ' on the next row.
                        NextCol = LoopTbl(NowLoopLevel).StartCol
                        NextRow = NowRow + 1
                        Exit Function
                    End If
                End If
            End If
        End If
        ' Ordinary scan: one step down (Dir_Flg True) or one step right, wrapping at MaxRow or
        ' MaxCol.
        If Dir_Flg = True Then
            '処理中のセルが書かれた行の一つ下のセルを調べる
            NextRow = NowRow + 1
            NextCol = NowCol
            '最終行を超えたときは
            If NextRow > MaxRow Then
                ' Past the last row the scan wraps to row 1 of the next column; past MaxCol as
                ' well, there is no next cell.
                NextRow = 1

                '次列へ移動
                NextCol = NowCol + 1
                If NextCol > MaxCol Then
                    '検索終了
                    Exl_FindNextCell = False
                    Exit Function
                End If

            End If
        Else
            '処理中のセルが書かれた列の一つ右のセルを調べる
            NextRow = NowRow
            NextCol = NowCol + 1

            ' E.g. MaxCol 5 at row 3, column 5: NextCol 6 is too large, so the scan wraps to row
            ' 4, column 1, unless row 4 is past MaxRow.
            If NextCol > MaxCol Then
                NextRow = NowRow + 1
                NextCol = 1

                '最終行を超えたときは
                If NextRow > MaxRow Then
                    '検索終了
                    Exl_FindNextCell = False
                    Exit Function
                End If
            End If
        End If
    End Function

    '****************************************************************************************
    '*  機能     : If文の内容を精査し従来の形式（最大5行）に合わせる                       *
    '*  返り値   : 関数成否  True=成功 False=失敗                                          *
    '****************************************************************************************
    Function Exl_IfProc(ByRef InstNo As Short) As Boolean
        ' Sends the current If cell to the handler for its type and returns False on any grammar
        ' or format mismatch.
        Dim IfType As Short
        Dim WkSplit() As String
        Dim SpCount As Short

        On Error GoTo Exl_IfProc_Err

        '関数復帰値をセット
        Exl_IfProc = True

        With xlInstObj

            'If文せき分け
            WkSplit = Split(CellStr, " ", -1)

            'SPLITした個数を取得
            SpCount = UBound(WkSplit)

            ' SpCount is UBound, one less than the token count, so at least two tokens ("If" and a
            ' word to classify) are needed.
            If SpCount >= 1 Then
                'IF文の型をチェック
                IfType = Exl_IfTypeCheck(WkSplit(1))
            Else
                If Language = True Then
                    Exl_Error_SGTERM("文法エラー")
                Else
                    Exl_Error_SGTERM("Grammar error.")
                End If
                Exl_IfProc = False
                Exit Function
            End If

            'IF文の型による分岐
            Select Case IfType

                '通常のIF
                Case 0 '本来のIFフォーマット
                    'If文の処理
                    If Exl_IfNormal() = False Then
                        Exl_IfProc = False
                        Exit Function
                    End If

                    '拡張IFでWaitUntilコンバート対応
                Case 1
                    '拡張IFの処理
                    If InstSheet(InstNo).Format_Renamed = 4 Then
                        ' The WaitUntil form is refused when the sheet's format is 4; this returns
                        ' False without a message.
                        Exl_IfProc = False
                        Exit Function
                    End If
                    If Exl_IfWaitUntil(InstNo) = False Then
                        Exl_IfProc = False
                        Exit Function
                    End If

                    '拡張IFでフォーマットコンバート対応
                Case 2
                    '拡張IFの処理
                    If InstSheet(InstNo).Format_Renamed <> 4 Then
                        ' The format form is accepted only when the sheet's format is 4, the
                        ' reverse of the case above.
                        Exl_IfProc = False
                        Exit Function
                    End If
                    If Exl_IfFormat(InstNo) = False Then
                        Exl_IfProc = False
                        Exit Function
                    End If

            End Select

        End With

        Exit Function

Exl_IfProc_Err:
        ' Runtime errors are always reported here, whatever the language setting.
        Exl_Error_SGTERM("[Exl_IfProc]" & vbCrLf & Err.Number & " " & Err.Description)
        Exl_IfProc = False
        Exit Function

    End Function

    '****************************************************************************************
    '*  機能     : If文の型を判断する関数                                       *
    '*  返り値   : 0:通常のIf文 1:if RecvXX文 2:if Format -1:エラー
    '*  機能説明 :
    '****************************************************************************************
    Function Exl_IfTypeCheck(ByRef Word As String) As Short
        ' Classifies an If by the word that follows "If". The WaitUntil test runs first, so a word
        ' that matches both patterns is type 1.
        Dim Idx As Short

        On Error GoTo Exl_IfTypeCheck_Err

        '関数復帰値をセット
        Exl_IfTypeCheck = 0


        'If WaitUntil対応
        If Left(Word, 2) = WaitUntilFormat Then
            Exl_IfTypeCheck = 1
            Exit Function
        End If

        'フォーマット形式
        If Left(Word, 1) = Left(CommFormat, 1) Then
            Idx = InStr(Word, ":")
            ' Type 2 needs a colon as the 4th or 5th character, e.g. three or four characters then
            ' ":", and a first character equal to that of CommFormat.
            If Idx = 4 Or Idx = 5 Then
                Exl_IfTypeCheck = 2
                Exit Function
            End If
        End If


        Exit Function

Exl_IfTypeCheck_Err:
        Exl_Error_SGTERM("[Exl_IfTypeCheck]" & vbCrLf & Err.Number & " " & Err.Description)
        ' -1 matches no Case in Exl_IfProc.
        Exl_IfTypeCheck = -1
        Exit Function

    End Function

    '****************************************************************************************
    '*  機能     : 通常のIF文を処理する関数                                       *
    '*  返り値   : 関数成否  True=成功 False=失敗                                          *
    '*  機能説明 :
    '****************************************************************************************
    Function Exl_IfNormal() As Boolean
        ' Checks the full If syntax, compares two cells, and leaves the next cell to run in Rw/Cl.
        Dim TmpRow As Integer
        Dim TmpCol As Short
        Dim IfResult As Boolean
        Dim WkSplit() As String
        Dim SpCount As Short
        Dim eResult As Boolean

        On Error GoTo Exl_IfNormal_Err

        '関数復帰値をセット
        Exl_IfNormal = True

        'If文判定結果
        IfResult = False

        '対象エクセルシートの項目による設定
        With xlInstObj

            'If文せき分け
            WkSplit = Split(CellStr, " ", -1)

            'SPLITした個数を取得
            SpCount = UBound(WkSplit)

            'If文内容チェック
            eResult = False
            'スペースで区切られた要素が6つか8つ以外ならエラー
            If SpCount <> 5 And SpCount <> 7 Then
                ' Accepted shapes are 6 tokens "If c1 op c2 Then c3" (SpCount 5) or 8 tokens with
                ' "Else c4" added (SpCount 7).
                eResult = True
            Else
                '"if" "範囲" "演算子" "範囲" "then" "範囲" 例 if A7 = B7 then G1
                'If文2番目＝範囲チェック
                If Exl_CheckCellNo(WkSplit(1)) = False Then
                    ' Every check sets eResult instead of leaving at once, so one grammar message
                    ' covers all faults. The indexes up to 5 (or 7) are always present, because
                    ' the token count was fixed above.
                    eResult = True
                End If

                'If文4番目＝範囲チェック
                If Exl_CheckCellNo(WkSplit(3)) = False Then
                    eResult = True
                End If

                'then
                If WkSplit(4) <> "Then" Then
                    eResult = True
                End If

                'If文6番目＝範囲チェック
                If Exl_CheckCellNo(WkSplit(5)) = False Then
                    eResult = True
                End If

                '"Else" "範囲"が続く場合
                If SpCount = 7 Then
                    'Else
                    If WkSplit(6) <> "Else" Then
                        eResult = True
                    End If

                    'If文8番目＝範囲チェック
                    If Exl_CheckCellNo(WkSplit(7)) = False Then
                        eResult = True
                    End If
                End If
            End If

            '項目チェック結果に異常があった場合はエラーメッセージを表示して復帰
            If eResult = True Then
                If Language = True Then
                    Exl_Error_SGTERM("文法エラー")
                Else
                    Exl_Error_SGTERM("Grammar error.")
                End If
                Exl_IfNormal = False
                Exit Function
            End If


            'If文の判定
            Select Case WkSplit(2)
                'if A=B then
                Case "="
                    ' The .value comparisons are late-bound under Option Strict Off, so two cells
                    ' compare as numbers or as text depending on what they hold.
                    If .Range(WkSplit(1)).value = .Range(WkSplit(3)).value Then
                        IfResult = True
                    Else
                        IfResult = False
                    End If

                    '<>条件（if A<>B then）の場合
                Case "<>"
                    If .Range(WkSplit(1)).value <> .Range(WkSplit(3)).value Then
                        IfResult = True
                    Else
                        IfResult = False
                    End If

                    '<条件（if A<B then）の場合
                Case "<"
                    If .Range(WkSplit(1)).value < .Range(WkSplit(3)).value Then
                        IfResult = True
                    Else
                        IfResult = False
                    End If

                    '>条件（if A>B then）の場合
                Case ">"
                    If .Range(WkSplit(1)).value > .Range(WkSplit(3)).value Then
                        IfResult = True
                    Else
                        IfResult = False
                    End If

                    '<=条件（if A<=B then）の場合
                Case "<=", "=<"
                    ' Both spellings of each two-character operator are accepted.
                    If .Range(WkSplit(1)).value <= .Range(WkSplit(3)).value Then
                        IfResult = True
                    Else
                        IfResult = False
                    End If

                    '>=条件（if A>=B then）の場合
                Case ">=", "=>"
                    If .Range(WkSplit(1)).value >= .Range(WkSplit(3)).value Then
                        IfResult = True
                    Else
                        IfResult = False
                    End If

                    '演算子エラー
                Case Else
                    If Language = True Then
                        Exl_Error_SGTERM("文法エラー")
                    Else
                        Exl_Error_SGTERM("Grammar error.")
                    End If
                    Exl_IfNormal = False
                    Exit Function

            End Select


            'If文が成立した場合
            If IfResult = True Then
                '移動先の設定
                Rw = .Range(WkSplit(5)).Row
                ' E.g. "If A7 < B7 Then G1 Else G2" with A7=3 and B7=5 is true, so Rw=1 and Cl=7
                ' (column G).
                Cl = .Range(WkSplit(5)).Column

                '"if"条件 "then" "移動先セル" "Else" "移動先セル"の場合
            ElseIf SpCount = 7 Then

                '移動先の設定
                Rw = .Range(WkSplit(7)).Row
                Cl = .Range(WkSplit(7)).Column

                '上記以外(if条件 Then 移動先セル)の場合
            Else
                'If文が偽の場合
                If Exl_FindNextCell(Rw, Cl, TmpRow, TmpCol) = False Then
                    ' No next cell exists, so the run is stopped through StartFlg, but the
                    ' function still returns True.
                    StartFlg = False
                    Exit Function
                End If

                '移動先セルが見つかった場合
                Rw = TmpRow
                Cl = TmpCol
            End If

        End With

        Exit Function

Exl_IfNormal_Err:
        ' Errors raised by the cell range lookups, such as a bad address, end up here and return
        ' False.
        Exl_Error_SGTERM("[Exl_IfNormal]" & vbCrLf & Err.Number & " " & Err.Description)
        Exl_IfNormal = False
        Exit Function

    End Function


End Module
