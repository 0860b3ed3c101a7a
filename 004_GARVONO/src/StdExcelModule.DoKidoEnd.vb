' Sends commands to instruments and controllers through a late-bound I/O object (IF_IO), using
' per-environment settings held in EnvKeisoku, EnvSeigyo and EnvController. DoKidoEndKaisu and
' DoKidoEndTime work the same way: an optional wait, SetIniIFIO, then a dummy-command loop around
' a retry loop, after which the reply is split, trimmed and copied into EditDataT. They differ
' only in how they decide a reply sequence is complete: after a set number of reads, or at the
' first failed read. DoSeigyo sends one control command, optionally checks its reply, then waits.
' BeforeMeasMain sizes the shared arrays, so it must run before SaveStartPos fills StartPosT;
' AxisSetSpeed sends one speed command per device.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Module StdExcelModule

#Region "指示計測のモジュール"



    '指示計測のパラメータ

    '他の制御系との同期移動

    '************************************************************************************************
    '機能：キードの終了回数を行う
    '引数：IF_IO   I/O ポート
    '    ：EnvNum  環境ファイル番号
    '    ：EditDataT 計測データー
    '戻値：成功=true,失敗=false
    '************************************************************************************************
    Public Function DoKidoEndKaisu(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef EditDataT() As String) As Boolean

        ' Any run-time error, including one raised inside the late-bound IF_IO calls, lands in
        ' ErrorHandler and makes the function return False.
        On Error GoTo ErrorHandler
        '変数定義
        Dim i As Short
        Dim j As Short
        Dim flg As Boolean
        Dim readflg As Boolean
        Dim cnt As Short
        Dim RedStr As String
        Dim ReadStr As String
        Dim TmpReadT() As String
        Dim pos As Short
        Dim AllReadStr As String
        Dim Time As Object
        Dim st As Single
        Dim en As Single


        ' An empty command string means there is nothing to measure, so the function returns True
        ' and EditDataT keeps its old contents.
        DoKidoEndKaisu = True
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then
            Exit Function
        End If

        '書き込み後の待ち時間
        If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
            ' Write_Wait is scaled by 0.1 before it goes to Check_Timer, so a setting of 5 becomes
            ' 0.5; the loop keeps the UI alive with DoEvents and does not check StopMeasFlg.
            en = EnvKeisoku.Write_Wait(EnvNum) * 0.1
            st = VB.DateAndTime.Timer()
            Time = Today
            Do
                Application.DoEvents()
                If Check_Timer(Time, st, en) Then Exit Do
            Loop
        End If

        ' SetIniIFIO must succeed before any SGIOWrite or SGIORead; if it fails, False is returned
        ' and EditDataT is untouched.
        If SetIniIFIO(IF_IO) = False Then
            DoKidoEndKaisu = False
            Exit Function
        End If

        readflg = False
        RedStr = ""
        ' Each pass repeats the whole write and read exchange. Dummy_Num = 2 gives three passes,
        ' and because Red_Str is cleared at the start of each pass, only the reply of the last
        ' pass survives.
        For i = 0 To EnvKeisoku.Dummy_Num(EnvNum)      'ダミー指令のカウント
            If StopMeasFlg Then Exit For              '計測停止中なら抜ける
            EnvKeisoku.Red_Str(EnvNum) = ""
            RedStr = ""
            ' Retry_Num = 2 allows up to three attempts. Each attempt starts with an empty RedStr
            ' and a zero cnt, so replies gathered by a failed attempt are thrown away.
            For j = 0 To EnvKeisoku.Retry_Num(EnvNum) '書き込みリトライカウント
                If StopMeasFlg Then Exit For          '計測停止中なら抜ける
                flg = True
                RedStr = ""
                cnt = 0
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    flg = False                   'コマンド書き込み失敗
                    ' A failed write skips reading. flg stays False, so the retry pause runs and
                    ' the next attempt writes again.
                    GoTo SkipRead
                End If
                flg = True

                '書き込み後の待ち時間
                en = EnvKeisoku.Read_Wait(EnvNum) * 0.1
                st = VB.DateAndTime.Timer
                Time = Today
                Do
                    Application.DoEvents()
                    If Check_Timer(Time, st, en) = True Then Exit Do
                Loop

' Further replies are read from here without writing again or repeating the Read_Wait pause.
ReadNext:
                ReadStr = ""
                '読み込み関数の呼び出し
                If IF_IO.SGIORead(ReadStr) = False Then
                    flg = False                    '読み込み失敗
                Else
                    flg = True
                End If
                If IF_IO.Delimiter <> "" Then
                    ' Only the text before the first delimiter is kept: with Delimiter "#", the
                    ' reply "12.5#" becomes "12.5".
                    pos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If pos <> 0 Then
                        ReadStr = Mid(ReadStr, 1, pos - 1)
                    End If
                End If
                If flg = True Then
                    cnt = cnt + 1                  '読み込みカウント１アップ
                End If
                ' With Read_End_Kaisu = 3 and replies "1", "2", "3", RedStr grows to "1," and then
                ' "1,2,", and the third read stores "1,2,3" with no trailing comma. A setting of 0
                ' or less ends after the first read, even a failed one.
                If EnvKeisoku.Read_End_Kaisu(EnvNum) <= cnt Then    '読み込み終了回数に達したら終り
                    EnvKeisoku.Red_Str(EnvNum) = RedStr & ReadStr '読み込み終了回数分の文字列を保持
                    readflg = False                '続きデータなし
                Else
                    ' A failed read adds nothing. Because flg is False, the attempt ends below and
                    ' the next retry starts from scratch.
                    If flg = True Then         '１回の文字列らしければ
                        RedStr = RedStr & ReadStr & ","
                    End If
                    readflg = True
                End If

SkipRead:
                '読み込み失敗かつリトライインターバルが０より大きければリトライインターバル分待つ
                If flg = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    en = EnvKeisoku.Retry_Interval(EnvNum)
                    st = VB.DateAndTime.Timer
                    Time = Today
                    Do
                        Application.DoEvents()
                        If StopMeasFlg Then Exit Do '計測停止中なら抜ける
                        If Check_Timer(Time, st, en) = True Then Exit Do
                    Loop
                End If
                ' After a success, either fetch the next reply or, once the target count is
                ' reached, leave the retry loop with Red_Str filled.
                If flg = True Then          '読み込み成功なら
                    If readflg = True Then  '続きデータがあれば
                        GoTo ReadNext
                    Else
                        Exit For               '次のデータへ
                    End If
                End If
            Next
            If flg = True Then
                j = 0
            Else
                ' A pass whose retries all failed stops any further dummy passes.
                Exit For    '読み込み失敗なら終了
            End If
        Next
        ' flg reflects only the last attempt. It starts as False, so a stop request before the
        ' first write makes the function return False and clears EditDataT(0).
        If flg = True Then      'リトライで読めるなら結果取得
            AllReadStr = EnvKeisoku.Red_Str(EnvNum)
        Else                            '読めなかったらnull設定
            AllReadStr = ""
        End If

        'データが１つももらえなかった場合にはnullが返ってきているだけのため
        If AllReadStr = "" Then
            ' An empty result still yields a one-element array, so EditDataT(0) is overwritten
            ' with "".
            ReDim TmpReadT(0)
            TmpReadT(0) = ""
        ElseIf EnvKeisoku.Data_Div(EnvNum) = 0 Then
            'データ分割なし
            ReDim TmpReadT(0)
            TmpReadT(0) = AllReadStr
        Else                                        'データ分割
            ' With Sep_Str ",", "1,2,3" splits into three elements. When Data_Div is 0, the whole
            ' string, commas included, stays in one element.
            TmpReadT = Split(AllReadStr, EnvKeisoku.Sep_Str(EnvNum))
        End If
        '編集
        '編集データがnullならそのままデータセット
        If AllReadStr <> "" Then
            If EnvKeisoku.Edit_Enable(EnvNum) = True Then
                For j = 0 To UBound(TmpReadT)
                    ' Mid takes Edit_Length characters starting at the 1-based Edit_Start. For
                    ' "A12.0" with start 2 and length 4 this gives "12.0", and removing ".0"
                    ' leaves "12". A start beyond the text yields "".
                    TmpReadT(j) = Mid(TmpReadT(j), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                    '末尾".0"の場合には削除
                    If VB.Len(TmpReadT(j)) >= 2 Then
                        If VB.Right(TmpReadT(j), 2) = ".0" Then
                            TmpReadT(j) = Mid(TmpReadT(j), 1, VB.Len(TmpReadT(j)) - 2)
                        End If
                    End If
                Next
            End If
        End If
        ' Only as many elements as both arrays hold are copied. Extra fields are dropped, and
        ' elements of EditDataT beyond the result keep their old values.
        For j = 0 To UBound(TmpReadT)
            If j > UBound(EditDataT) Then Exit For
            EditDataT(j) = TmpReadT(j)
        Next
        ' The result is True only if the last attempt read successfully.
        DoKidoEndKaisu = flg
        Exit Function
ErrorHandler:
        DoKidoEndKaisu = False
    End Function

    '************************************************************************************************
    '機能：キードの終了時間を行う
    '引数：IF_IO IOobj I/O ポート
    '    ：EnvNum  環境ファイル番号
    '    ：EditDataT 計測データー
    '戻値：成功=true,失敗=false
    '************************************************************************************************
    Public Function DoKidoEndTime(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef EditDataT() As String) As Boolean

        ' Errors, setup and the dummy and retry loops behave as in DoKidoEndKaisu; only the rule
        ' for ending a reply sequence differs.
        On Error GoTo ErrorHandler
        '変数定義
        Dim i As Short
        Dim j As Short
        Dim flg As Boolean
        Dim ReadFlg As Boolean
        Dim cnt As Integer
        Dim RedStr As String
        Dim ReadStr As String
        Dim TmpReadT() As String
        Dim pos As Short
        Dim AllReadStr As String
        Dim Time As Object
        Dim st As Single
        Dim en As Single


        DoKidoEndTime = True
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then
            Exit Function
        End If

        '書き込み後の待ち時間
        If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
            en = EnvKeisoku.Write_Wait(EnvNum) * 0.1
            st = VB.DateAndTime.Timer()
            Time = Today
            Do
                Application.DoEvents()
                If Check_Timer(Time, st, en) Then Exit Do
            Loop
        End If

        If SetIniIFIO(IF_IO) = False Then
            DoKidoEndTime = False
            Exit Function
        End If
        ReadFlg = False
        RedStr = ""
        For i = 0 To EnvKeisoku.Dummy_Num(EnvNum) 'ダミー指令のカウント
            If StopMeasFlg Then Exit For          '計測停止中なら抜ける
            EnvKeisoku.Red_Str(EnvNum) = ""
            RedStr = ""
            For j = 0 To EnvKeisoku.Retry_Num(EnvNum) '書き込みリトライカウント
                If StopMeasFlg Then Exit For          '計測停止中なら抜ける
                flg = True
                RedStr = ""
                cnt = 0
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    flg = False                   'コマンド書き込み失敗
                    GoTo SkipRead
                End If
                flg = True

                '書き込み後の待ち時間
                en = EnvKeisoku.Read_Wait(EnvNum) * 0.1
                st = VB.DateAndTime.Timer
                Time = Today
                Do
                    Application.DoEvents()
                    If Check_Timer(Time, st, en) = True Then Exit Do
                Loop

' There is no target count here: every success loops back for another reply, and only a failed
' read ends the sequence.
ReadNext:
                ReadStr = ""
                '読み込み関数の呼び出し
                If IF_IO.SGIORead(ReadStr) = False Then
                    flg = False                    '読み込み失敗
                Else
                    flg = True
                End If
                If IF_IO.Delimiter <> "" Then
                    pos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If pos <> 0 Then
                        ReadStr = Mid(ReadStr, 1, pos - 1)
                    End If
                End If
                If flg Then cnt = cnt + 1
                If flg = True Then
                    ' Each successful reply is appended with a trailing comma, and ReadFlg is set
                    ' so that control returns to ReadNext.
                    RedStr = RedStr & ReadStr & ","
                    ReadFlg = True
                Else
                    ' A failed read that follows at least one success is taken as the end of the
                    ' data: flg becomes True, the trailing comma is removed and the text is
                    ' stored. Replies "5" and "6" followed by a failure give "5,6". A failure with
                    ' cnt 0 leaves flg False and moves to the next retry.
                    If cnt > 0 Then                '読み込み回数１回以上なら連続読み込みも確定
                        flg = True
                        ReadFlg = False
                        If VB.Right(RedStr, 1) = "," Then RedStr = Mid(RedStr, 1, VB.Len(RedStr) - 1)
                        EnvKeisoku.Red_Str(EnvNum) = RedStr
                    End If
                End If

SkipRead:
                '読み込み失敗かつリトライインターバルが０より大きければリトライインターバル分待つ
                If flg = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    en = EnvKeisoku.Retry_Interval(EnvNum)
                    st = VB.DateAndTime.Timer
                    Time = Today
                    Do
                        Application.DoEvents()
                        If StopMeasFlg Then Exit Do '計測停止中なら抜ける
                        If Check_Timer(Time, st, en) = True Then Exit Do
                    Loop
                End If
                If flg = True Then          '読み込み成功なら
                    If ReadFlg = True Then  '続きデータがあれば
                        GoTo ReadNext
                    Else
                        Exit For               '次のデータへ
                    End If
                End If
            Next
            If flg = True Then
                j = 0
            Else
                Exit For    '読み込み失敗なら終了
            End If
        Next
        If flg = True Then      'リトライで読めるなら結果取得
            AllReadStr = EnvKeisoku.Red_Str(EnvNum)
        Else                            '読めなかったらnull設定
            AllReadStr = ""
        End If

        'データが１つももらえなかった場合にはnullが返ってきているだけのため
        If AllReadStr = "" Then
            ReDim TmpReadT(0)
            TmpReadT(0) = ""
        ElseIf EnvKeisoku.Data_Div(EnvNum) = 0 Then
            'データ分割なし
            ReDim TmpReadT(0)
            TmpReadT(0) = AllReadStr
        Else                                        'データ分割
            ' Splitting, editing and copying into EditDataT match DoKidoEndKaisu, including the
            ' one-element "" result when nothing was read.
            TmpReadT = Split(AllReadStr, EnvKeisoku.Sep_Str(EnvNum))
        End If
        '編集
        '編集データがnullならそのままデータセット
        If AllReadStr <> "" Then
            If EnvKeisoku.Edit_Enable(EnvNum) = True Then
                For j = 0 To UBound(TmpReadT)
                    TmpReadT(j) = Mid(TmpReadT(j), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                    '末尾".0"の場合には削除
                    If VB.Len(TmpReadT(j)) >= 2 Then
                        If VB.Right(TmpReadT(j), 2) = ".0" Then
                            TmpReadT(j) = Mid(TmpReadT(j), 1, VB.Len(TmpReadT(j)) - 2)
                        End If
                    End If
                Next
            End If
        End If
        For j = 0 To UBound(TmpReadT)
            If j > UBound(EditDataT) Then Exit For
            EditDataT(j) = TmpReadT(j)
        Next
        DoKidoEndTime = flg
        Exit Function
ErrorHandler:
        DoKidoEndTime = False
    End Function

    '************************************************************************************************
    '機能：制御指令の書き込みと応答チェック、書き込み後の待ち時間
    '引数：IF_IO IOobj I/O ポート
    '    ：EnvNum 環境ファイル番号
    '    ：WriteStr 書き込みストリング
    '戻値：成功=true,失敗=false
    '************************************************************************************************
    Public Function DoSeigyo(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef WriteStr As String) As Boolean

        ' Any run-time error makes the command count as failed.
        On Error GoTo ErrorHandler
        '変数定義
        Dim pos As Short
        Dim ReadStr As String
        Dim now As Object
        Dim st As Single
        Dim en As Single


        DoSeigyo = True
        ' An empty command does no I/O and no wait and returns True.
        If WriteStr = "" Then Exit Function

        If SetIniIFIO(IF_IO) = False Then
            DoSeigyo = False
            Exit Function
        End If

        'IOへの書き込み
        If IF_IO.SGIOWrite(WriteStr) = False Then
            DoSeigyo = False
            Exit Function
        End If

        'IOからの読み込み
        If SGLCESFlg = True Then '制御完了待ちを行う場合
            ' With SGLCESFlg set, the reply is read whenever Rcv_Mode is on. If Red_Str is empty,
            ' the reply is consumed but not compared.
            If EnvSeigyo.Rcv_Mode(EnvNum) = True Then '指令応答を行う場合
                ReadStr = ""
                If IF_IO.SGIORead(ReadStr) = False Then
                    DoSeigyo = False
                    Exit Function
                End If
                If IF_IO.Delimiter <> "" Then
                    pos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If pos <> 0 Then
                        ' The reply is cut at the first delimiter before it is compared.
                        ReadStr = VB.Left(ReadStr, pos - 1)
                    End If
                End If
                '応答チェック
                If EnvSeigyo.Red_Str(EnvNum) <> "" Then '応答チェックフラグがＯＮなら
                    ' Any difference from Red_Str, as StrComp reports it, returns False and skips
                    ' the closing wait.
                    If VB.StrComp(EnvSeigyo.Red_Str(EnvNum), ReadStr) <> 0 Then
                        DoSeigyo = False
                        Exit Function
                    End If
                End If
            End If
        Else
            ' Without SGLCESFlg, a reply is read only when an expected Red_Str is configured, and
            ' it must then match.
            If EnvSeigyo.Red_Str(EnvNum) <> "" Then '応答チェックフラグがＯＮなら
                ReadStr = ""
                If IF_IO.SGIORead(ReadStr) = False Then
                    DoSeigyo = False
                    Exit Function
                End If
                If IF_IO.Delimiter <> "" Then
                    pos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If pos <> 0 Then
                        ReadStr = VB.Left(ReadStr, pos - 1)
                    End If
                End If
                If VB.StrComp(EnvSeigyo.Red_Str(EnvNum), ReadStr) <> 0 Then
                    DoSeigyo = False
                    Exit Function
                End If
            End If
        End If
        '書き込み後の待ち時間
        en = EnvSeigyo.Wait_Time(EnvNum) * 0.1
        ' Wait_Time is scaled by 0.1 (20 becomes 2). The wait runs only after a successful write
        ' and check, and it ends early on StopMeasFlg.
        If en <> 0 Then
            st = VB.DateAndTime.Timer
            now = Today
            Do
                Application.DoEvents()
                If StopMeasFlg Then Exit Do '計測停止中なら抜ける
                If Check_Timer(now, st, en) Then Exit Do
            Loop
        End If
        Exit Function
ErrorHandler:
        DoSeigyo = False
    End Function

    '機能：測定主処理前の前処理
    '引数：なし
    '戻値：成功true,失敗false
    '解説
    '　測定主処理をするために必要はパラメータにメモリを引き直したり必要なファイルを開く
    '************************************************************************************************
    Public Function BeforeMeasMain() As Boolean

        ' Errors are reported through Exl_Error, in Japanese when Language is True and otherwise
        ' from a resource string, and make the function return False.
        On Error GoTo ErrorHandler
        BeforeMeasMain = True

        'CSVファイルヘッドの作成
        If Plan.CsvFileName <> "" Then
            ' The header is written only when a CSV file name is set. If writing fails, the arrays
            ' below are not resized.
            If WriteTextHeader(FileNo) = False Then
                BeforeMeasMain = False
                Exit Function
            End If
        End If

        '繰り返し回数の設定
        If Plan.MultiSheet = True Then
            ' InstCnt takes InstSheetCnt only when Plan.MultiSheet is on; otherwise it is 1.
            InstCnt = InstSheetCnt
        Else
            InstCnt = 1
        End If

        '動的変数の再定義
        ReDim InstStrT(Plan.AxesCount)
        ' ReDim without Preserve discards old contents. InstStrT, OldInstStrT, StartPosT and
        ' GIP101PosT get AxesCount+1 elements, TmpInstStrT gets AxesCount, and ResultT gets
        ' KekkaColCnt. This must run before SaveStartPos writes StartPosT.
        ReDim OldInstStrT(Plan.AxesCount)
        ReDim ResultT(KekkaColCnt - 1)
        ReDim TmpInstStrT(Plan.AxesCount - 1)
        ReDim StartPosT(Plan.AxesCount)

        '同期移動要求があった場合の初期化
        ReDim GIP101PosT(Plan.AxesCount)
        ' ReadySameMove is called only after GIP101PosT has been sized for the current axis count.
        ReadySameMove()

        Exit Function
ErrorHandler:
        If Language = True Then
            Exl_Error("Excel指示計測でエラーが発生しました。" & vbCrLf & vbCrLf & "(BeforeMeasMain " & Err.Number & " " & Err.Description & ")")
        Else
            Exl_Error(My.Resources.str1086 & vbCrLf & vbCrLf & "(BeforeMeasMain " & Err.Number & " " & Err.Description & ")")
        End If
        BeforeMeasMain = False
    End Function

    '機能：計測開始点をマークチェックする
    '引数：なし
    '戻値：成功true,失敗false
    Public Function SaveStartPos() As Boolean

        '変数定義
        Dim i As Short
        ' Axes with AxisIx -1 are skipped and keep their StartPosT entry. AxisIx is 1-based, so
        ' AxisIx 3 reads from MarkCtl(EnvIx, 2).
        SaveStartPos = True
        For i = 0 To Plan.AxesCount - 1
            If Plan.Axis(i).AxisIx <> -1 Then
                If SetIniIFIO(MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).IOobj) = False Then
                    SaveStartPos = False
                    ' The first failure stops the scan; positions already stored are kept. There
                    ' is no error handler here, so exceptions reach the caller.
                    Exit For
                End If
                StartPosT(i) = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).GetPosition()
            End If
        Next
    End Function

    '機能：各軸のスピードセットを行う
    '引数：なし
    '戻値：成功true,失敗false
    Public Function AxisSetSpeed() As Boolean

        '変数定義
        Dim i As Short
        Dim j As Short
        Dim SGip101 As Boolean
        ' DevFlg is indexed by DevIx and covers 0 to 32. Any other DevIx throws, and with no error
        ' handler here the exception reaches the caller.
        Dim DevFlg(32) As Boolean

        AxisSetSpeed = True

        ' Axes with AxisIx -1 or controller type 12, 13, 14, 31 to 34 or 70 are skipped below;
        ' they get no speed command and no GIP101Mode update.
        For i = 1 To 32
            DevFlg(i) = False
        Next
        '全軸
        For i = 0 To Plan.AxesCount - 1
            'SR4000コントローラ以外の時
            If Plan.Axis(i).AxisIx <> -1 AndAlso ((EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 12) And (EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 13) And (EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 14) And (EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 31) And (EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 32) And (EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 33) And (EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 34) And (EnvController.ControllerType(Plan.Axis(i).EnvIx) <> 70)) Then
                'まだ、同じデバイスを設定していない時
                If DevFlg(Plan.Axis(i).DevIx) = False Then
                    '制御系環境
                    For j = 0 To 7
                        ' All eight MarkCtl entries 0 to 7 of the axis's environment are
                        ' initialised, not just this axis's entry, and any failure returns False
                        ' at once.
                        If SetIniIFIO(MarkCtl(Plan.Axis(i).EnvIx, j).IOobj) = False Then
                            AxisSetSpeed = False
                            Exit Function
                        End If
                    Next j
                    'スピードセット
                    If Exe_Speed(Plan.Axis(i).DevIx, Plan.Axis(i).EnvIx) = False Then
                        ' A failed speed command stops the loop; devices configured earlier keep
                        ' their settings.
                        AxisSetSpeed = False
                        Exit For
                    End If
                    'デバイスセット済み
                    DevFlg(Plan.Axis(i).DevIx) = True
                    ' Each device is marked done only after Exe_Speed succeeds, so axes sharing a
                    ' DevIx get one speed command. Type 72 reads its mode back from the controller
                    ' after that command; every other type is forced to True.
                    If EnvController.ControllerType(Plan.Axis(i).EnvIx) = 72 Then
                        'スピードコマンド後にGIPモードに設定
                        SGip101 = MarkCtl(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx - 1).Get_GIP101Mode()

                        EnvController.GIP101Mode(Plan.Axis(i).EnvIx) = SGip101
                    Else
                        EnvController.GIP101Mode(Plan.Axis(i).EnvIx) = True
                    End If
                End If
            End If
        Next
    End Function
#End Region

End Module
