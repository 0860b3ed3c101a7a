' Runs three script commands held in the shared cell text CellStr: a conditional wait, a
' conditional format test, and an unconditional jump. Each one splits CellStr on single spaces and
' checks the grammar. Each reports any problem through Exl_Error_SGTERM and returns False. The two
' If commands turn the outcome of Exl_WaitUntil or Exl_NormalForm into "TRUE"/"FALSE" and compare
' it with the script's expected value. All three then move the shared cursor Rw/Cl to a target
' cell taken from the script, or to the cell that Exl_FindNextCell returns.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System

Partial Module stdExcel

#Region "If～"
    '********************************************************************************
    'Function Exl_IfWaitUntil(ByRef InstNo As Short) As Boolean
    '       実行
    '   ＜引　数＞  InstNo : インストラクションシート番号
    '   ＜機　能＞  判定条件が合うまで待つ判定を行う
    '   ＜備　考＞  書式：[If WaitUntil ( m, n 〜 X, Y ) = TRUE/FALSE Then (Line) ]
    '*******************************************************************************
    Function Exl_IfWaitUntil(ByRef InstNo As Short) As Boolean
        '------------------------------------, IF
        Dim CWC As New CmdWaitClass ' CWC.Flg1, CWC.Tmr
        ' Any runtime error jumps to the handler at the end, for example when xlSheet.Range gets
        ' an address it cannot resolve. The function result then stays False.
        On Error GoTo Exl_IfWaitUntil_Err

        Dim CalcFlg As Short
        Dim WaitFlg As Boolean
        Dim i, CellRow, CellColumn, nRow, nCol As Short
        Dim NextRow As Integer
        Dim Str1 As String
        Dim Param() As String
        Dim Cnt As Short

        Dim xlSheet As Object
        xlSheet = stdDefine.xlInstObj
        '測定条件設定
        WaitFlg = g_VBFalse
        '-----------------------------------------------------------パラメータ抽出
        Param = Split(CellStr, " ")
        ' Cnt is the upper bound, so it is one less than the token count. Six tokens (Cnt 5) form
        ' "If cond op value Then cell", and eight tokens (Cnt 7) add "Else cell".
        Cnt = UBound(Param)

        Exl_IfWaitUntil = g_VBFalse             '判定用フラグを初期化

        '-----------------------------------------------------------文法チェック
        CalcFlg = g_SFALSE

        '--------条件パラメータチェック
        If Cnt <> 5 And Cnt <> 7 Then  '比較パラメータ数チェック
            ' CalcFlg is only ever set here and never cleared. Every check still runs, and any
            ' single failure produces one grammar error.
            CalcFlg = g_STRUE                       '書式エラーフラグをセット
        Else
            If Param(2) <> "=" And Param(2) <> "<>" Then  '演算子チェック
                CalcFlg = g_STRUE                         '書式エラーフラグをセット
            End If
            ' Only TRUE/FALSE is uppercased first, so it is case-insensitive. "Then" and "Else"
            ' below must match exactly, including case.
            Param(3) = UCase(Param(3))              'ステートメントの大文字化
            If Param(3) <> "TRUE" And Param(3) <> "FALSE" Then
                CalcFlg = g_STRUE                         '書式エラーフラグをセット
            End If
            If Param(4) <> "Then" Then  '予約語チェック
                CalcFlg = g_STRUE
            End If
            ' The jump targets must pass Exl_CheckCellNo because they are later handed directly to
            ' xlSheet.Range.
            If Exl_CheckCellNo(Param(5)) = g_VBFalse Then  '移動先がCell番地かチェック
                CalcFlg = g_STRUE
            End If
            If Cnt = 7 Then
                If Param(6) <> "Else" Then  '予約語チェック
                    CalcFlg = g_STRUE
                End If
                If Exl_CheckCellNo(Param(7)) = g_VBFalse Then  '移動先がCell番地かチェック
                    CalcFlg = g_STRUE
                End If
            End If
        End If

        'エラーフラグが立っていたら関数を抜ける
        If CalcFlg Then
            If Language = g_VBTrue Then
                Str1 = "文法エラー"
                Call Exl_Error_SGTERM(Str1)
            Else
                Str1 = "Grammar error."
                Call Exl_Error_SGTERM(Str1)
            End If
            Exit Function
        End If

        '--------コマンドライン選択部書式チェック
        '書式文字列が定められた書式と一致するかチェック（書式は変更可）
        i = Len(Param(1))
        ' The condition token must be 3 or 4 characters long, leaving 1 or 2 characters after the
        ' first two.
        If i < 3 Or i > 4 Then                      'First文の文字数　3or4
            If Language = g_VBTrue Then
                Str1 = "書式エラー"
                Call Exl_Error_SGTERM(Str1)
            Else
                Str1 = "Form error."
                Call Exl_Error_SGTERM(Str1)
            End If
            Exit Function
        End If
        '先頭の2文字を除いた部分の数値判定
        Str1 = Right(Param(1), i - 2)
        ' Val returns 0 for non-numeric text, which fails the 1–10 range. A 4-character token
        ' ending in "10" gives 10 and passes. A 3-character token ending in "0" gives 0 and is
        ' rejected.
        CalcFlg = Val(Str1)
        If CalcFlg < 1 Or CalcFlg > 10 Then
            If Language = g_VBTrue Then
                Str1 = "書式エラー"
                Call Exl_Error_SGTERM(Str1)
            Else
                Str1 = "Form error."
                Call Exl_Error_SGTERM(Str1)
            End If
            Exit Function
        End If

        ' Only for sheet formats 1, 2 and 3, the device is chosen from the RangeTbl block that
        ' contains the current cell Rw/Cl.
        If InstSheet(InstNo).Format_Renamed = 2 Or InstSheet(InstNo).Format_Renamed = 1 Or InstSheet(InstNo).Format_Renamed = 3 Then

            CellRow = -1
            ' The scan runs row by row over 256×16 entries and keeps the row index of the first
            ' rectangle that contains Rw/Cl. That index selects the SelectTbl entry.
            For nRow = 0 To 255
                For nCol = 0 To 15
                    If Rw >= RangeTbl(nRow, nCol).StartRow And Rw <= RangeTbl(nRow, nCol).EndRow And Cl >= RangeTbl(nRow, nCol).StartCol And Cl <= RangeTbl(nRow, nCol).EndCol Then
                        CellRow = nRow
                        ' Exit For leaves only the nCol loop, so the check after the inner loop is
                        ' what stops the outer scan.
                        Exit For
                    End If
                Next nCol
                If CellRow <> -1 Then
                    Exit For
                End If
            Next nRow

            If CellRow = -1 Then
                If Language = g_VBTrue Then
                    Call Exl_Error_SGTERM("このｾﾙは選択範囲外です(行:" & Rw & "列:" & Cl & ")")
                Else
                    Call Exl_Error_SGTERM("This cell is outside the selected range.(Row:" & Rw & "Column:" & Cl & ")")
                End If
                Exit Function
            End If
            ' The device interface and number for the matched range are set before
            ' Exl_NormalCommReady is called. If that call fails, the function exits with False.
            IOIF_Number = DeviceList.Dev_IF(InstSheet(InstNo).SelectTbl(CellRow).DeviceNo)
            IOID_Number = DeviceList.Dev_No(InstSheet(InstNo).SelectTbl(CellRow).DeviceNo) 'Device番号の設定
            If Exl_NormalCommReady() = g_VBFalse Then Exit Function
        End If

        ' The Boolean outcome becomes a string so it can be compared with the already uppercased
        ' Param(3).
        If Exl_WaitUntil(Param(1), False) Then      '条件が満たされるまで待つ
            Str1 = "TRUE"
        Else
            Str1 = "FALSE"
        End If
        Select Case Param(2)                    '条件判断
            Case "="
                ' If the wait returns False and the script says "= FALSE", the strings match and
                ' the Then target is taken. With "<> FALSE" the Else path would be used instead.
                If Str1 = Param(3) Then
                    WaitFlg = g_VBTrue
                End If
            Case "<>"
                If Str1 <> Param(3) Then
                    WaitFlg = g_VBTrue
                End If
            Case Else
        End Select

        '条件判定結果による処理
        If WaitFlg = g_VBTrue Then
            ' On a match, the cursor moves to the Then cell. Its row and column come from the
            ' sheet's own parsing of the address.
            Rw = xlSheet.Range(Param(5)).Row
            Cl = xlSheet.Range(Param(5)).Column
        ElseIf Cnt = 7 Then
            Rw = xlSheet.Range(Param(7)).Row
            Cl = xlSheet.Range(Param(7)).Column
        Else
            ' With no Else clause and no match, execution continues at the next cell after the
            ' current one.
            If Exl_FindNextCell(Rw, Cl, NextRow, CellColumn) Then  '次のCELLを探す
                Rw = NextRow
                Cl = CellColumn
            Else
                ' When no next cell exists, StartFlg is cleared. The command still reports
                ' success, because the If itself was valid.
                StartFlg = g_VBFalse
                Exl_IfWaitUntil = g_VBTrue
                Exit Function
            End If
        End If

        Exl_IfWaitUntil = g_VBTrue                  '関数フラグON

        xlSheet = Nothing
        Exit Function

        '============================================================エラー集
Exl_IfWaitUntil_Err:
        ' The message includes the runtime error number and description, prefixed with the
        ' function name.
        Call Exl_Error_SGTERM("[Exl_Ifwaituntil]" & vbCrLf & Err.Number & " " & Err.Description)
        Exit Function
    End Function

    '****************************************************************************
    'Function Exl_IfFormat(ByRef InstNo As Short) As Boolean
    '   ＜引　数＞  InstNo - 実行するシート番号
    '   ＜機　能＞  指定されたファイルフォーマットであるか判定
    '****************************************************************************
    Function Exl_IfFormat(ByRef InstNo As Short) As Boolean
        '------------------------------------, IF
        Dim CWC As New CmdWaitClass ' CWC.Flg1, CWC.Tmr
        ' This uses the same grammar and branching as Exl_IfWaitUntil. It skips the
        ' condition-token length and number check and the device selection, and takes its outcome
        ' from Exl_NormalForm.
        On Error GoTo Exl_IfFormat_Err

        Dim CalcFlg As Short
        Dim WaitFlg As Boolean
        ' CellRow and CellColumn receive the next-cell position from Exl_FindNextCell. They are
        ' not used for a range lookup here.
        Dim CellRow As Integer
        Dim CellColumn As Short
        Dim Str1 As String
        Dim Param() As String
        Dim Cnt As Short

        Dim xlSheet As Object
        xlSheet = stdDefine.xlInstObj
        '測定条件設定
        WaitFlg = g_VBFalse
        '-----------------------------------------------------------パラメータ抽出
        Param = Split(CellStr, " ")
        Cnt = UBound(Param)

        Exl_IfFormat = g_VBFalse                '判定用フラグを初期化

        '-----------------------------------------------------------文法チェック
        CalcFlg = g_SFALSE

        '--------条件パラメータチェック
        If Cnt <> 5 And Cnt <> 7 Then  '比較パラメータ数チェック
            CalcFlg = g_STRUE                       '書式エラーフラグをセット
        Else
            If Param(2) <> "=" And Param(2) <> "<>" Then  '演算子チェック
                CalcFlg = g_STRUE                         '書式エラーフラグをセット
            End If
            Param(3) = UCase(Param(3))              'ステートメントの大文字化
            If Param(3) <> "TRUE" And Param(3) <> "FALSE" Then
                CalcFlg = g_STRUE                         '書式エラーフラグをセット
            End If
            If Param(4) <> "Then" Then  '予約語チェック
                CalcFlg = g_STRUE
            End If
            If Exl_CheckCellNo(Param(5)) = g_VBFalse Then  '移動先がCell番地かチェック
                CalcFlg = g_STRUE
            End If
            If Cnt = 7 Then
                If Param(6) <> "Else" Then  '予約語チェック
                    CalcFlg = g_STRUE
                End If
                If Exl_CheckCellNo(Param(7)) = g_VBFalse Then  '移動先がCell番地かチェック
                    CalcFlg = g_STRUE
                End If
            End If
        End If

        'エラーフラグが立っていたら関数を抜ける
        If CalcFlg Then
            If Language = g_VBTrue Then
                Str1 = "文法エラー"
                Call Exl_Error_SGTERM(Str1)
            Else
                Str1 = "Grammar error."
                Call Exl_Error_SGTERM(Str1)
            End If
            Exit Function
        End If

        'フォーマットチェック
        If Exl_NormalForm(Param(1), False) Then
            Str1 = "TRUE"
        Else
            Str1 = "FALSE"
        End If
        Select Case Param(2)                    '条件判断
            Case "="
                If Str1 = Param(3) Then
                    WaitFlg = g_VBTrue
                End If
            Case "<>"
                If Str1 <> Param(3) Then
                    WaitFlg = g_VBTrue
                End If
            Case Else
        End Select

        '条件判定結果による処理
        If WaitFlg = g_VBTrue Then
            ' On a match, the cursor moves to the Then cell, exactly as in the wait variant.
            Rw = xlSheet.Range(Param(5)).Row
            Cl = xlSheet.Range(Param(5)).Column
        ElseIf Cnt = 7 Then
            Rw = xlSheet.Range(Param(7)).Row
            Cl = xlSheet.Range(Param(7)).Column
        Else
            If Exl_FindNextCell(Rw, Cl, CellRow, CellColumn) Then  '次のCELLを探す
                Rw = CellRow
                Cl = CellColumn
            Else
                ' When no next cell exists, StartFlg is cleared and True is still returned.
                StartFlg = g_VBFalse
                Exl_IfFormat = g_VBTrue
                Exit Function
            End If
        End If

        Exl_IfFormat = g_VBTrue                  '関数フラグON

        xlSheet = Nothing
        Exit Function

        '============================================================エラー集
Exl_IfFormat_Err:
        ' The result stays False because it was set to False before any step that can fail.
        Call Exl_Error_SGTERM("[Exl_IfFormat]" & vbCrLf & Err.Number & " " & Err.Description)
        Exit Function
    End Function

#End Region

#Region "Exl_JumpProc"
    '****************************************************************************
    'Function Exl_JumpProc() As Boolean
    '   ＜引　数＞  None
    '   ＜機　能＞  指定されたIF文の行へ飛ぶ
    '   ＜備　考＞  書式：[Jump To Cell-No ]
    '****************************************************************************
    Function Exl_JumpProc() As Boolean
        ' Accepts exactly two tokens, the keyword and a cell address, and moves Rw/Cl to that
        ' address.
        On Error GoTo Exl_JumpProc_Err

        Dim Param() As String
        Dim Str1 As String

        Dim xlSheet As Object
        xlSheet = stdDefine.xlInstObj
        '--------------------------------------------------------------------パラメータ抽出
        Param = Split(CellStr, " ")

        Exl_JumpProc = g_VBFalse                '判定用フラグを初期化

        '--------------------------------------------------------------------文法書式チェック
        If UBound(Param) <> 1 Then
            ' More or fewer than two tokens is treated as a grammar error, not as a runtime error.
            GoTo Func_Error
        End If

        'パラメータ抽出
        If Exl_CheckCellNo(Param(1)) = g_VBFalse Then  '移動先がCell番地かチェック
            GoTo Func_Error
        End If

        ' Only the cursor changes here. The caller picks up the new Rw/Cl as the next cell to run.
        Rw = xlSheet.Range(Param(1)).Row
        Cl = xlSheet.Range(Param(1)).Column

        Exl_JumpProc = g_VBTrue                 '関数フラグON
        xlSheet = Nothing
        Exit Function

' Both grammar failures land here, report the language-specific message and return False.
Func_Error:
        If Language = g_VBTrue Then
            Str1 = "文法エラー"
            Call Exl_Error_SGTERM(Str1)
        Else
            Str1 = "Grammar error."
            Call Exl_Error_SGTERM(Str1)
        End If
        xlSheet = Nothing
        Exit Function

        '============================================================エラー集
Exl_JumpProc_Err:
        ' Unexpected runtime errors are reported with their number and description, and the result
        ' stays False.
        Str1 = "[Exl_JumpProc]" & vbCrLf & Err.Number & " " & Err.Description     'エラーメッセージ設定
        Call Exl_Error_SGTERM(Str1)

    End Function
#End Region

End Module
