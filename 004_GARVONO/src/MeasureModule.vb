' Runs the measurement sequences. It walks the execution lists in ExeProc and picks each device's
' interface object by its interface number. It steps stage controllers through their grid of
' positions, queries measuring instruments and luminance meters, and writes one result row per
' position to a text file or to Excel. Exe_Mesure drives the main loop: each pass asks every
' controller for one step (Exe_Controller or Exe_Controller_AllAxis), takes readings through
' Exe_Keisoku, Exe_Seigyo and the Exe_Kido family, then calls Set_WrtData for the row. Per-axis
' progress is kept in EnvController (ExeCurrent, ExeCPos, ExeDir, ExeBit) and per-controller
' completion in ExeMark, and Exe_SetIniPos returns axes to the positions that Exe_GetIniPos
' recorded. Open_File must run before any row is written, because it sets the file number, the
' first Excel row and the cell count, and Exe_Stop is polled throughout so a run can be aborted.
Option Strict Off
Option Explicit On

Module MeasureModule

	'測定パラメータ
	Public DspMesCnt As Double
	''＊＊＊ 制御関係 ＊＊＊
	Public Exe_Stop As Boolean  '実行中止フラグ
	''' <summary>
	''' When True, the next Set_WrtData call with Time_Write on restarts the elapsed-time clock at
	''' zero and clears the flag, so the first row of a run shows an elapsed time near 0.
	''' </summary>
	Public Timer_Flg As Boolean  '計測タイマー開始フラグ
	''＊＊＊ データ書込み用 ＊＊＊
	Dim FlNo As Short  'ファイル番号
	''' <summary>
	''' Next Excel row for result data; Open_File starts it at 2 and Set_WrtData advances it by one
	''' after each row that was written successfully.
	''' </summary>
	Dim ExRow As Integer  'Excel行
	''' <summary>
	''' Number of result cells per row as counted by Set_TitleData inside Open_File. Exe_Mesure
	''' passes it to Set_WrtData, so a value below 1 (Open_File not run or title failure) makes
	''' every row write fail.
	''' </summary>
	Dim CellNum As Short  'セル数

    '計測上の制約事項:同じ計測器に複数入出力要求しない。
    '                 複数の計測器が同時に入出力することはない（毎回、IOのステータスを確認)
    '                 複数の制御器が同時に入出力することはある。なぜなら、同じステージを動かしたくないから
    '                 複数の計測器と制御器が同時に入出力することもある。


    '＊＊＊ 実行関連 ＊＊＊
    '----------------------------------------------------------------------------------
    ' 機能   : IOオブジェクトの初期化
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: IOオブジェクトSGIOを初期化する。
    '----------------------------------------------------------------------------------
    Public Function Set_IO_Ini(ByRef IF_IO As Object) As Boolean
        ' A Nothing interface slot returns False, and every caller then stops its whole list with
        ' failure. Callers run this for each list entry before using the object, not once per run,
        ' so IO_Read_Stop is cleared again before every device access.
        If IF_IO Is Nothing Then Return False
        IF_IO.IO_Read_Stop = False
        Return True
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 実行マーク 存在チェック
    ' 返り値 : 結果(True:存在, False:なし)
    ' 機能説明: 実行マーク 存在チェック
    '----------------------------------------------------------------------------------
    Public Function Check_ExeMark() As Boolean
        Dim Cnt As Short  'カウンタ
        ' Returns True as soon as any slot 1..Mark_Cnt still has its mark set. With Mark_Cnt 0 the
        ' loop does not run and the result is False. Exe_Mesure reads False as "every controller
        ' has finished its positions".
        Dim cRtn As Boolean  '戻り値
        cRtn = False

        For Cnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Stat(Cnt) = True Then cRtn = True : Exit For
        Next
        Check_ExeMark = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 機器マークリストの一括初期化
    ' 返り値 : なし
    ' 機能説明: 実行マークを一括設定
    '----------------------------------------------------------------------------------
    Public Sub Start_MarkList(ByRef Mode As Boolean)
        Dim DevCnt As Short  '機器台数(デバイス台数でなく機器台数で見る）

        ' Sets every mark slot to Mode regardless of which device it belongs to; Exe_Mesure calls
        ' it with True on the first pass so every controller counts as unfinished.
        For DevCnt = 1 To ExeMark.Mark_Cnt
            ExeMark.Mark_Stat(DevCnt) = Mode
        Next
    End Sub
    '----------------------------------------------------------------------------------
    ' 機能   : 機器マークの設定
    ' 返り値 : なし
    ' 機能説明: 実行マークを設定
    '----------------------------------------------------------------------------------
    Public Sub Set_MarkList(ByRef DevNum As Short, ByRef Mode As Boolean)
        Dim DevCnt As Short  'デバイスカウンタ

        ' Mark_Tbl maps a slot to a device number. Only the first slot holding DevNum is changed,
        ' and a DevNum that appears in no slot changes nothing.
        For DevCnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Tbl(DevCnt) = DevNum Then
                ExeMark.Mark_Stat(DevCnt) = Mode
                Exit For
            End If
        Next
    End Sub
    '----------------------------------------------------------------------------------
    ' 機能   : 機器マークの取得
    ' 返り値 : なし
    ' 機能説明: 実行マークを取得
    '----------------------------------------------------------------------------------
    Public Function Get_MarkStat(ByRef DevNum As Short) As Boolean
        Dim DevCnt As Short  'デバイスカウンタ
        Dim cRtn As Boolean  '戻り値
        cRtn = False

        ' Looks DevNum up in Mark_Tbl and returns that slot's mark; a device without a slot reads
        ' as False, the same as a finished controller.
        For DevCnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Tbl(DevCnt) = DevNum Then
                cRtn = ExeMark.Mark_Stat(DevCnt)
                Exit For
            End If
        Next
        Get_MarkStat = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : マークポイントのリストの取得（コントローラの）
    ' 返り値 : なし
    ' 機能説明: 実行マークを取得
    '----------------------------------------------------------------------------------
    Public Function Get_MarkList(ByRef SelNum As Short) As Short
        Dim EnvNum As Short  'ｺﾝﾄﾛｰﾗ番号
        Dim EnvCnt As Short  'ｺﾝﾄﾛｰﾗ番号
        Dim cRtn As Short  '戻り値
        '制御器の環境番号を取得
        EnvNum = ExeProc(Get_ExeList(SelNum, True)).Exe_Tbl(Get_ExeList(SelNum, False))
        'マークリストカウンタの算出
        For EnvCnt = 1 To ExeMark.Mark_Cnt
            If ExeMark.Mark_Tbl(EnvCnt) = EnvNum Then
                cRtn = EnvCnt : Exit For
            End If
            cRtn = 0
        Next EnvCnt
        Get_MarkList = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 選択位置から実行リストと実行カウンタを取得
    ' 返り値 : 実行カウント
    ' 機能説明: 選択位置から実行リストと実行カウンタを取得
    '----------------------------------------------------------------------------------
    Public Function Get_ExeList(ByRef SelNum As Short, ByRef Mode As Boolean) As Short
        Dim TmpList As Short
        Dim TmpCnt As Short
        Dim cRtn As Short  '戻り値
        '実行リストと実行カウンタを求める
        If (SelNum > 0 And SelNum <= ExeProc(1).Exe_Cnt) Then
            TmpList = 1
            TmpCnt = SelNum
        ElseIf (SelNum > ExeProc(1).Exe_Cnt And SelNum <= ExeProc(1).Exe_Cnt + ExeProc(2).Exe_Cnt) Then
            TmpList = 2
            TmpCnt = SelNum - ExeProc(1).Exe_Cnt
        ElseIf (SelNum > ExeProc(2).Exe_Cnt And SelNum <= ExeProc(1).Exe_Cnt + ExeProc(2).Exe_Cnt + ExeProc(3).Exe_Cnt) Then
            TmpList = 3
            TmpCnt = SelNum - (ExeProc(1).Exe_Cnt + ExeProc(2).Exe_Cnt)
        Else
            TmpList = 0
            TmpCnt = 0
        End If
        If Mode = True Then
            cRtn = TmpList
        Else
            cRtn = TmpCnt
        End If
        Get_ExeList = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 実行開始前と終了後の設定（計測指令をしない動作）
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: 制御器や計測器の移動及び計測器の設定を行う
    '----------------------------------------------------------------------------------
    Public Function Exe_StartEnd(ByRef Exe_Mode As Short) As Boolean
        Dim IF_IO As Object  'IFの定義
        Dim Dev_Num As Short  'デバイス番号
        Dim Env_Num As Short  '環境設定番号
        Dim Exe_Cnt As Short  '実行回数用カウンタ
        Dim T As Object
        Dim Timer_Start As Single
        Dim Timer_Count As Single
        Dim cRtn As Boolean  '戻り値
        ' Runs the start or end list ExeProc(Exe_Mode) once, in order, without writing a result
        ' row. Controllers make a single offset move, instruments and control strings are
        ' executed, and then each entry's wait is applied. The first failure shows a message where
        ' one is defined and stops the list with False.
        cRtn = True

        ' An empty list succeeds with no action, and ProgramMeasIO_TmMsg is then left untouched.
        If ExeProc(Exe_Mode).Exe_Cnt = 0 Then Exe_StartEnd = cRtn : Exit Function
        ' Set to True for each run. Any kind 2 or kind 4 entry whose environment has a non-zero
        ' Retry_Num clears it, and it stays cleared for the rest of the list.
        ProgramMeasIO_TmMsg = True
        'START ENDの実行
        For Exe_Cnt = 1 To ExeProc(Exe_Mode).Exe_Cnt
            ' Abort is checked once per entry. Stopping here leaves cRtn True, so a stopped list
            ' is reported as success.
            If Exe_Stop = True Then Exit For
            ' Exe_Tbl holds device numbers. DeviceList maps each one to its environment number,
            ' which indexes the EnvController, EnvKeisoku and EnvSeigyo settings and the MarkCtl
            ' axis objects.
            Dev_Num = ExeProc(Exe_Mode).Exe_Tbl(Exe_Cnt)  '実行ディバイスの設定
            Env_Num = DeviceList.Dev_Env(Dev_Num)  '環境設定番号の設定
            '自動繰返し行なっている時は計測完了メッセージを表示しない
            If DeviceList.Dev_kind(Dev_Num) = 2 Then
                If EnvKeisoku.Retry_Num(Env_Num) <> 0 Then ProgramMeasIO_TmMsg = False
            Else
                If DeviceList.Dev_kind(Dev_Num) = 4 Then
                    If EnvKeisoku.Retry_Num(Env_Num) <> 0 Then ProgramMeasIO_TmMsg = False
                End If
            End If
            '使用オブジェクトの変更
            If DeviceList.Dev_IF(Dev_Num) = 1 Then
                IF_IO = RSobj(DeviceList.Dev_No(Dev_Num))
                If Set_IO_Ini(IF_IO) = False Then cRtn = False : Exit For
            ElseIf DeviceList.Dev_IF(Dev_Num) = 2 Then
                IF_IO = GPobj(DeviceList.Dev_No(Dev_Num))
                If Set_IO_Ini(IF_IO) = False Then cRtn = False : Exit For
            ElseIf DeviceList.Dev_IF(Dev_Num) = 3 Then
                IF_IO = USBobj(DeviceList.Dev_No(Dev_Num))
                If Set_IO_Ini(IF_IO) = False Then cRtn = False : Exit For
            ElseIf DeviceList.Dev_IF(Dev_Num) = 4 Then
                IF_IO = LANobj(DeviceList.Dev_No(Dev_Num))
                If Set_IO_Ini(IF_IO) = False Then cRtn = False : Exit For
            Else
                cRtn = False : Exit For
            End If
            '本体の実行
            If DeviceList.Dev_kind(Dev_Num) = 1 Then  '制御器
                If EnvController.Hokan(Env_Num) Then
                    If StartEnd_Controller_AllAxis(Dev_Num, Env_Num) = -2 Then
                        If Language Then
                            MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1030, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        cRtn = False : Exit For
                    End If
                ElseIf StartEnd_Controller(Dev_Num, Env_Num, Exe_Mode) = -2 Then
                    If Language Then
                        MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1030, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    cRtn = False : Exit For
                End If
            ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Then  '計測器
                If Exe_Keisoku(IF_IO, Env_Num) = False Then
                    If Language Then
                        MsgBox("計測器の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1069, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    cRtn = False : Exit For
                End If
            ElseIf DeviceList.Dev_kind(Dev_Num) = 3 Then  '制御器
                ' Kind 3 devices send their configured control string and optionally check the
                ' reply; see Exe_Seigyo.
                If Exe_Seigyo(IF_IO, Env_Num) = False Then
                    If Language Then
                        MsgBox("制御器の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1070, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    cRtn = False : Exit For
                End If

            ElseIf DeviceList.Dev_kind(Dev_Num) = 4 Then  '輝度計
                If DeviceList.Dev_Mark(Dev_Num) = 1 Then
                    If Exe_Keisoku(IF_IO, Env_Num) = False Then
                        If Language Then
                            MsgBox("輝度計の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox("The error occured in communication of a colorimeter.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        cRtn = False : Exit For
                    End If
                Else
                    ' Kind 4 devices with any other Dev_Mark use Exe_Kido, which picks the repeat
                    ' mode from EnvKeisoku.Repeat_Type.
                    If Exe_Kido(IF_IO, Env_Num) = False Then
                        If Language Then
                            MsgBox("輝度計の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox("The error occured in communication of a colorimeter.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        cRtn = False : Exit For
                    End If
                End If
            End If
            '待機時間の実行
            Timer_Count = ExeProc(Exe_Mode).Exe_Wait(Exe_Cnt) * 0.1
            If Timer_Count <> 0 Then
                Timer_Start = DateAndTime.Timer
                T = Today
                Do
                    Application.DoEvents()
                Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
            End If
        Next
        Exe_StartEnd = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 制御器の初期位置設定（計測指令をしない動作）
    ' 返り値 : 結果(0:成功, -2:通信エラー)
    ' 機能説明: 制御器の移動を行う
    '----------------------------------------------------------------------------------
    Public Function StartEnd_Controller(ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short) As Short
        ' One-shot positioning for a start or end list. It returns 0 on success and -2 on any
        ' speed or motion failure. Disconnected axes are skipped, and ExeCPos and ExeCurrent are
        ' not changed, so the scan bookkeeping is unaffected.
        Dim AxisNum As Short
        Dim Pitch As Double
        Dim AxNum As Short
        With EnvController
            '速度変更
            If Not Exe_Speed(DvNum, EnvNum) Then
                StartEnd_Controller = -2 : Exit Function
            End If
            '移動
            For AxisNum = 1 To .AxisNum(EnvNum)
                AxNum = .ExeTurn(EnvNum, AxisNum)
                If .Connect(EnvNum, AxNum) Then
                    ' SetPos False gives minus Pitch and SetPos True plus Pitch, so a Pitch of 5
                    ' becomes a move of -5 or +5.
                    If .SetPos(EnvNum, AxNum) = False Then
                        Pitch = -1 * .Pitch(EnvNum, AxNum)  '計測時と逆方向に移動
                    Else
                        Pitch = .Pitch(EnvNum, AxNum)  '計測時と同じ方向に移動
                    End If
                    'ステージの原点復帰（実行すると移動するステージあり）
                    If Return_Org = True Then
                        If MarkCtl(EnvNum, AxNum - 1).ReturnOrigin = False Then
                            StartEnd_Controller = -2 : Exit Function
                        End If
                        ' Controller type 77 gets a 50 ms pause and then Wait_Ready_RM102 after
                        ' each motion command, so the next command is issued only after that wait;
                        ' the result of the wait is not checked.
                        If EnvController.ControllerType(EnvNum) = 77 Then
                            System.Threading.Thread.Sleep(50)
                            MarkCtl(EnvNum, AxNum - 1).Wait_Ready_RM102()
                        End If
                    End If

                    ' A zero pitch sends no move. Type 76 is given an absolute target, its current
                    ' position plus the pitch (at 120 with pitch -5 the target is 115). Other
                    ' types receive the pitch itself.
                    If Pitch <> 0 Then
                        If EnvController.ControllerType(EnvNum) = 76 Then Pitch = MarkCtl(EnvNum, AxNum - 1).CurrentPosition + Pitch
                        If MarkCtl(EnvNum, AxNum - 1).Move(Pitch) = False Then StartEnd_Controller = -2 : Exit Function

                        If EnvController.ControllerType(EnvNum) = 77 Then
                            System.Threading.Thread.Sleep(50)
                            MarkCtl(EnvNum, AxNum - 1).Wait_Ready_RM102()
                        End If
                    End If

                End If
            Next
        End With
        StartEnd_Controller = 0  '成功
    End Function
    Public Function StartEnd_Controller_AllAxis(ByRef DvNum As Short, ByRef EnvNum As Short) As Short
        ' Combined-axis form of StartEnd_Controller for Hokan environments, used by Exe_StartEnd.
        ' It returns 0 on success and -2 on a speed, origin or motion failure, and leaves ExeCPos
        ' and ExeCurrent unchanged.
        Dim AxisNum As Short
        Dim Pitch As Double
        ' Slots 1 to 8 cover every axis. Axes that are not connected keep a pitch of 0.
        Dim cPoint(8) As Double
        With EnvController
            '速度変更
            If Not Exe_Speed(DvNum, EnvNum) Then
                StartEnd_Controller_AllAxis = -2 : Exit Function
            End If
            '移動のためのパルス数格納

            For AxisNum = 1 To .AxisNum(EnvNum)
                If .Connect(EnvNum, AxisNum) Then
                    If .SetPos(EnvNum, AxisNum) = False Then
                        Pitch = -1 * .Pitch(EnvNum, AxisNum)  '計測時と逆方向に移動
                    Else
                        Pitch = .Pitch(EnvNum, AxisNum)  '計測時と同じ方向に移動
                    End If
                    cPoint(AxisNum) = Pitch
                End If

            Next

            ' For types 52 and 53, return to origin works per pair. Axes 1-2 go through MarkCtl
            ' slot 4 and axes 3-4 through slot 5 when both axes of the pair are connected;
            ' otherwise each connected axis of the pair goes on its own. All other types issue one
            ' ReturnOrigin on slot 4 without checking connections.
            If Return_Org = True Then
                If .ControllerType(EnvNum) = 52 Or .ControllerType(EnvNum) = 53 Then  'RM-02,RM-03
                    If .Connect(EnvNum, 1) And .Connect(EnvNum, 2) Then
                        If MarkCtl(EnvNum, 4).ReturnOrigin = False Then
                            StartEnd_Controller_AllAxis = -2 : Exit Function
                        End If
                    Else
                        For AxisNum = 1 To 2
                            If .Connect(EnvNum, AxisNum) Then
                                If MarkCtl(EnvNum, AxisNum - 1).ReturnOrigin = False Then
                                    StartEnd_Controller_AllAxis = -2 : Exit Function
                                End If
                            End If
                        Next
                    End If
                    If .Connect(EnvNum, 3) And .Connect(EnvNum, 4) Then
                        If MarkCtl(EnvNum, 5).ReturnOrigin = False Then
                            StartEnd_Controller_AllAxis = -2 : Exit Function
                        End If
                    Else
                        For AxisNum = 3 To 4
                            If .Connect(EnvNum, AxisNum) Then
                                If MarkCtl(EnvNum, AxisNum - 1).ReturnOrigin = False Then
                                    StartEnd_Controller_AllAxis = -2 : Exit Function
                                End If
                            End If
                        Next
                    End If
                Else
                    If MarkCtl(EnvNum, 4).ReturnOrigin = False Then
                        StartEnd_Controller_AllAxis = -2 : Exit Function
                    End If

                    If EnvController.ControllerType(EnvNum) = 77 Then
                        System.Threading.Thread.Sleep(50)
                        MarkCtl(EnvNum, 4).Wait_Ready_RM102()
                    End If

                End If
            End If
            ' The move follows the same pairing for types 52 and 53, with zeros for the two unused
            ' arguments. Type 73, unless Mode_PGCHIT is set, takes all eight offsets through slot
            ' 8. Every other type takes only axes 1-4 through slot 4, so offsets for axes 5-8 are
            ' not sent in that case.
            If .ControllerType(EnvNum) = 52 Or .ControllerType(EnvNum) = 53 Then  'RM-02
                If .Connect(EnvNum, 1) And .Connect(EnvNum, 2) Then
                    If MarkCtl(EnvNum, 4).MoveAllAxis(cPoint(1), cPoint(2), 0, 0) = False Then
                        StartEnd_Controller_AllAxis = -2 : Exit Function
                    End If
                Else
                    For AxisNum = 1 To 2
                        If .Connect(EnvNum, AxisNum) Then
                            If MarkCtl(EnvNum, AxisNum - 1).Move(cPoint(AxisNum)) = False Then
                                StartEnd_Controller_AllAxis = -2 : Exit Function
                            End If
                        End If
                    Next
                End If
                If .Connect(EnvNum, 3) And .Connect(EnvNum, 4) Then
                    If MarkCtl(EnvNum, 5).MoveAllAxis(cPoint(3), cPoint(4), 0, 0) = False Then
                        StartEnd_Controller_AllAxis = -2 : Exit Function
                    End If
                Else
                    For AxisNum = 3 To 4
                        If .Connect(EnvNum, AxisNum) Then
                            If MarkCtl(EnvNum, AxisNum - 1).Move(cPoint(AxisNum)) = False Then
                                StartEnd_Controller_AllAxis = -2 : Exit Function
                            End If
                        End If
                    Next
                End If

            ElseIf .ControllerType(EnvNum) = 73 And Mode_PGCHIT = False Then
                If MarkCtl(EnvNum, 8).MoveAllAxis(cPoint(1), cPoint(2), cPoint(3), cPoint(4), cPoint(5), cPoint(6), cPoint(7), cPoint(8)) = False Then
                    StartEnd_Controller_AllAxis = -2 : Exit Function
                End If
            Else
                If MarkCtl(EnvNum, 4).MoveAllAxis(cPoint(1), cPoint(2), cPoint(3), cPoint(4)) = False Then
                    StartEnd_Controller_AllAxis = -2 : Exit Function
                End If

                If EnvController.ControllerType(EnvNum) = 77 Then
                    System.Threading.Thread.Sleep(50)
                    MarkCtl(EnvNum, 4).Wait_Ready_RM102()
                End If

            End If

            ' GetPosition is called on every axis after the move, connected or not; its return
            ' value is discarded here.
            For AxisNum = 1 To .AxisNum(EnvNum)
                MarkCtl(EnvNum, AxisNum - 1).GetPosition()
            Next


        End With
        StartEnd_Controller_AllAxis = 0  '成功
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 実行時の動作
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: 制御器の移動及び計測器の計測の一連の動作処理を行う
    '----------------------------------------------------------------------------------
    Public Function Exe_Mesure(ByRef Exe_Mode As Short) As Boolean
        Dim Miss_Point(4) As Integer
        Dim Piv As Short  '
        Dim IF_IO As Object  'IFの定義
        Dim Dev_Num As Short  'デバイス番号
        Dim EnvNum As Short  '環境設定番号
        Dim Exe_Cnt As Short  '実行回数用カウンタ
        Dim cRtn As Boolean  '戻り値
        Dim Result_Controller As Integer  'ｺﾝﾄﾛｰﾗの実行結果
        Dim Result_Keisoku As Short  '計測器の実行結果
        Dim T As Object
        Dim Timer_Start As Single
        Dim Timer_Count As Single
        Dim ZeroFlg As Boolean  'True:最初の廻り
        Dim MoveFlg As Boolean  'True:制御器を移動した
        Dim CountMsg As String = ""

        ' Result_Controller holds the most recent controller result of the pass (0 or more moved,
        ' -1 finished, -2 error). Result_Keisoku holds the latest instrument result (-1 none yet,
        ' 0 ok, -2 error). After each pass they decide whether a row is written and whether the
        ' loop goes on.
        Result_Controller = 0
        Result_Keisoku = -1
        ZeroFlg = True
        ' The result is False after an interface failure, a communication error or a failed row
        ' write. An abort keeps whatever cRtn held, normally True.
        cRtn = True  'デフォルトはOK

        ' An empty list returns True at once: no pass is run and no row is written.
        If ExeProc(Exe_Mode).Exe_Cnt = 0 Then GoTo Exe_Mesure_Exit
        ProgramMeasIO_TmMsg = True

        With EnvController
            '実行
            Do
                For Exe_Cnt = 1 To ExeProc(Exe_Mode).Exe_Cnt
                    ' An abort jumps straight to the exit, so the current pass writes no row.
                    If Exe_Stop = True Then GoTo Exe_Mesure_Exit
                    Dev_Num = ExeProc(Exe_Mode).Exe_Tbl(Exe_Cnt)  '実行ディバイスの設定
                    EnvNum = DeviceList.Dev_Env(Dev_Num)  '環境設定番号の設定

                    '自動繰返し行なっている時は計測完了メッセージを表示しない
                    If DeviceList.Dev_kind(Dev_Num) = 2 Then    'if 計測器　then
                        If EnvKeisoku.Retry_Num(EnvNum) <> 0 Then ProgramMeasIO_TmMsg = False
                    Else
                        If DeviceList.Dev_kind(Dev_Num) = 4 Then    'if 輝度計　then
                            If EnvKeisoku.Retry_Num(EnvNum) <> 0 Then ProgramMeasIO_TmMsg = False
                        End If
                    End If
                    '使用オブジェクトの変更
                    If DeviceList.Dev_IF(Dev_Num) = 1 Then
                        IF_IO = RSobj(DeviceList.Dev_No(Dev_Num))
                        If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_Mesure_Exit
                    ElseIf DeviceList.Dev_IF(Dev_Num) = 2 Then
                        IF_IO = GPobj(DeviceList.Dev_No(Dev_Num))
                        If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_Mesure_Exit
                    ElseIf DeviceList.Dev_IF(Dev_Num) = 3 Then
                        IF_IO = USBobj(DeviceList.Dev_No(Dev_Num))
                        If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_Mesure_Exit
                    ElseIf DeviceList.Dev_IF(Dev_Num) = 4 Then
                        IF_IO = LANobj(DeviceList.Dev_No(Dev_Num))   'LAN()
                        If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_Mesure_Exit
                    Else
                        cRtn = False : GoTo Exe_Mesure_Exit
                    End If
                    '本体の実行
                    If DeviceList.Dev_kind(Dev_Num) = 1 Then  '制御器
                        ' Mes_Mode 1 is the scanning mode. On the first pass every mark is set and
                        ' no controller moves, so the first row is taken at the starting position.
                        If Mes_Mode = 1 Then
                            If ZeroFlg = True Then
                                Start_MarkList(True)
                                Result_Controller = 0
                            Else
                                If Mes_MarkLink Then    'Mes_MarkLinkの機能追加    2014.05.20
                                    ' With Mes_MarkLink, controllers nest like counters in list
                                    ' order: a controller moves only when no earlier controller in
                                    ' ExeProc(2) is still marked. For example, with controllers A
                                    ' then B, B stays put while A steps each pass. In the pass
                                    ' where A returns -1, A is unmarked, so B finds no marked
                                    ' predecessor, steps once and re-marks A, which then starts
                                    ' its positions again.
                                    If CheckBeforeMarkList(Exe_Cnt) = True Then
                                        MoveFlg = False
                                    Else
                                        MoveFlg = True
                                        If EnvController.Hokan(EnvNum) Then
                                            Result_Controller = Exe_Controller_AllAxis(Dev_Num, EnvNum)    'All axis
                                        Else
                                            Result_Controller = Exe_Controller(Dev_Num, EnvNum, Exe_Mode)
                                        End If


                                        If Result_Controller = -2 Then
                                            If Language Then
                                                MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                            Else
                                                MsgBox(My.Resources.str1030, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                            End If

                                            cRtn = False : Exit For
                                        ElseIf Result_Controller = -1 Then
                                            ' -1 means this controller has visited all its
                                            ' positions. Clearing its mark is what lets later
                                            ' controllers move, and what Check_ExeMark later sees.
                                            Set_MarkList(Dev_Num, False)
                                        Else
                                            ' After a real step the earlier controllers are marked
                                            ' again, so their inner scans restart from position 1,
                                            ' which Exe_After already set.
                                            SetBeforeMarkList(Exe_Cnt)
                                        End If
                                    End If
                                Else
                                    ' Without Mes_MarkLink every controller steps on every pass
                                    ' after the first, independently of the others, and clears its
                                    ' own mark when it reports -1.
                                    If EnvController.Hokan(EnvNum) Then
                                        Result_Controller = Exe_Controller_AllAxis(Dev_Num, EnvNum)    'All axis
                                    Else
                                        Result_Controller = Exe_Controller(Dev_Num, EnvNum, Exe_Mode)
                                    End If

                                    If Result_Controller = -2 Then
                                        If Language Then
                                            MsgBox("ｺﾝﾄﾛｰﾗの通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                        Else
                                            MsgBox(My.Resources.str1030, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                        End If
                                        cRtn = False : Exit For
                                    ElseIf Result_Controller = -1 Then
                                        ' This clears only the reporting controller's mark; the
                                        ' other controllers keep stepping on later passes.
                                        Set_MarkList(Dev_Num, False)
                                    End If
                                End If
                            End If
                        ElseIf Mes_Mode = 2 Then
                            ' Mes_Mode 2 moves nothing. It only queries each axis position so the
                            ' row shows where the stage is; after the pass one row is written and
                            ' the loop ends.
                            For Piv = 0 To .AxisNum(EnvNum) - 1
                                MarkCtl(EnvNum, Piv).GetPosition()
                            Next
                        End If
                    ElseIf DeviceList.Dev_kind(Dev_Num) = 2 Then  '計測器
                        If Exe_Keisoku(IF_IO, EnvNum) = False Then
                            If Language Then
                                MsgBox("計測器の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1069, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                            ' A result of -2 together with Exit For ends the pass. The check after
                            ' the loop then leaves the Do loop without writing a row for this
                            ' pass.
                            cRtn = False : Result_Keisoku = -2 : Exit For
                        Else
                            Result_Keisoku = 0
                        End If

                    ElseIf DeviceList.Dev_kind(Dev_Num) = 3 Then  '制御器
                        If Exe_Seigyo(IF_IO, EnvNum) = False Then
                            If Language Then
                                MsgBox("制御器の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1070, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                            cRtn = False : Result_Keisoku = -2 : Exit For
                        Else
                            Result_Keisoku = 0
                        End If

                    ElseIf DeviceList.Dev_kind(Dev_Num) = 4 Then  '輝度計
                        ' Dev_Mark 1 luminance meters use the general instrument routine; all
                        ' others use Exe_Kido and its repeat modes.
                        If DeviceList.Dev_Mark(Dev_Num) = 1 Then
                            If Exe_Keisoku(IF_IO, EnvNum) = False Then

                                If Language Then
                                    MsgBox("輝度計の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                Else
                                    MsgBox("The error occured in communication of a colorimiter.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                End If
                                cRtn = False : Result_Keisoku = -2 : Exit For
                            Else
                                Result_Keisoku = 0
                            End If
                        Else

                            If Exe_Kido(IF_IO, EnvNum) = False Then
                                If Language Then
                                    MsgBox("輝度計の通信でエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                Else
                                    MsgBox("The error occured in communication of a colorimiter.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                                End If
                                cRtn = False : Result_Keisoku = -2 : Exit For
                            Else
                                Result_Keisoku = 0
                            End If
                        End If
                    End If
                    '待機時間の実行
                    If Mes_MarkLink Then    'Mes_MarkLinkの機能追加
                        If DeviceList.Dev_kind(Dev_Num) = 1 Then  '制御器
                            If MoveFlg = True Then
                                Timer_Count = ExeProc(Exe_Mode).Exe_Wait(Exe_Cnt) * 0.1
                                If Timer_Count <> 0 Then
                                    Timer_Start = DateAndTime.Timer
                                    T = Today
                                    Do
                                        Application.DoEvents()
                                    Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
                                End If
                            End If
                        End If
                    Else
                        Timer_Count = ExeProc(Exe_Mode).Exe_Wait(Exe_Cnt) * 0.1
                        If Timer_Count <> 0 Then
                            Timer_Start = DateAndTime.Timer
                            T = Today
                            Do
                                Application.DoEvents()
                            Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
                        End If
                    End If
                    'マルチマーキングのみ処理
                    If Mes_Mode = 1 Then
                        ' In scanning mode, once marks exist but none is still set, reaching the
                        ' last entry jumps past all the writing code. The pass that cleared the
                        ' final mark therefore adds no row.
                        If ExeMark.Mark_Cnt <> 0 And Check_ExeMark() = False And Exe_Cnt >= ExeProc(Exe_Mode).Exe_Cnt Then GoTo Exe_Mesure_Main
                    End If
                Next

                ' From here on controllers move on each pass. A communication error on either side
                ' ends the loop before a row is written for this pass.
                ZeroFlg = False
                If Result_Controller = -2 Or Result_Keisoku = -2 Then Exit Do  'ｺﾝﾄﾛｰﾗ移動でエラーなら, もうやめよう！ （通信(ソフトまたはハード)で問題があったもの）
                ' Mes_Mode 2 is single shot: one row is written, then the loop stops; a write
                ' failure only changes the return value.
                If Mes_Mode = 2 Then
                    If Set_WrtData(CellNum, CountMsg) = False Then
                        If Language Then
                            MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1071, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        cRtn = False
                    End If
                    Exit Do
                End If

                ' With no slots in the mark table there is nothing to scan, so the list is run
                ' once and a single row is written.
                If ExeMark.Mark_Cnt = 0 Then
                    If Set_WrtData(CellNum, CountMsg) = False Then
                        If Language Then
                            MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1071, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        cRtn = False
                    End If
                    Exit Do
                End If

                ' Result_Controller is below 0 here only as -1, because -2 has already left the
                ' loop, so the last controller processed did not move. If no mark is left the run
                ' is complete and the duplicate row is skipped. Otherwise the row is still
                ' written, because an earlier controller may have moved.
                If Result_Controller < 0 Then
                    If Check_ExeMark() = False Then Exit Do

                    If Set_WrtData(CellNum, CountMsg) = False Then
                        If Language Then
                            MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1071, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If

                        cRtn = False
                        Exit Do
                    End If
                Else
                    ' After a pass in which the last controller moved, the result is set to -1. A
                    ' later pass in which that controller is skipped under Mes_MarkLink then goes
                    ' through the mark check above. The For statement reassigns Exe_Cnt at the
                    ' start of the next pass.
                    Result_Controller = -1
                    Exe_Cnt = 1
                    If Set_WrtData(CellNum, CountMsg) = False Then
                        If Language Then
                            MsgBox("ファイルの書込みでエラーが発生しました。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str1071, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        cRtn = False : Exit Do
                    End If
                End If
            Loop
Exe_Mesure_Main:
        End With
' Common exit for aborts, interface failures and an empty list.
Exe_Mesure_Exit:
        Exe_Mesure = cRtn

    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 実行時の制御器動作
    ' 返り値 : 結果(0以上:移動量, -1:全ポジション位置へ完了, -2:通信エラー)
    ' 機能説明: 実行時の制御器動作
    '           呼出元の関数では、戻り値が-1以外の時は処理を終了する。
    '----------------------------------------------------------------------------------

    Public Function Exe_Controller(ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short) As Integer
        ' Each call makes at most one move. The four nested loops resume from each axis's stored
        ' ExeCurrent in ExeTurn order, with ExeTurn 1 innermost. If the innermost axis still has
        ' steps it moves and the step size is returned; once it reaches ExePoint+1, Exe_After
        ' resets it and the next outer axis steps instead. The result is -1 only when every level
        ' is exhausted and reset, and -2 on any communication failure.
        Dim Piv As Short
        Dim Piv2 As Short
        Dim Piv3 As Short
        Dim Piv4 As Short
        Dim tempv As Integer
        Dim cRtn As Integer  '戻り値

        With EnvController
            '速度変更
            If Exe_Speed(DvNum, EnvNum) = False Then
                Exe_Controller = -2 : Exit Function
            End If
            '実行リストが存在する場合
            For Piv = .ExeCurrent(EnvNum, .ExeTurn(EnvNum, 4)) To (.ExePoint(EnvNum, .ExeTurn(EnvNum, 4)) + 1)  'X軸
                For Piv2 = .ExeCurrent(EnvNum, .ExeTurn(EnvNum, 3)) To (.ExePoint(EnvNum, .ExeTurn(EnvNum, 3)) + 1)
                    For Piv3 = .ExeCurrent(EnvNum, .ExeTurn(EnvNum, 2)) To (.ExePoint(EnvNum, .ExeTurn(EnvNum, 2)) + 1) 'Y軸
                        For Piv4 = .ExeCurrent(EnvNum, .ExeTurn(EnvNum, 1)) To (.ExePoint(EnvNum, .ExeTurn(EnvNum, 1)) + 1) 'Z軸
                            If Piv4 = (.ExePoint(EnvNum, .ExeTurn(EnvNum, 1)) + 1) Then Exit For
                            ' -1 from Exe_Move means the axis is not connected. The loop then
                            ' exits as if that axis were exhausted, so unconnected axes are passed
                            ' over and the next level is tried.
                            tempv = Exe_Move(.ExeTurn(EnvNum, 1), DvNum, EnvNum, ExPos)
                            If tempv = -1 Then Exit For
                            Exe_Controller = tempv : Exit Function
                        Next
                        ' Exe_After either returns the axis to the start of its line or reverses
                        ' its direction, and sets its ExeCurrent back to 1 for the next line; a
                        ' failure there is reported as -2.
                        If Exe_After(.ExeTurn(EnvNum, 1), DvNum, EnvNum, ExPos) = False Then Exe_Controller = -2 : Exit Function
                        If Piv3 = (.ExePoint(EnvNum, .ExeTurn(EnvNum, 2)) + 1) Then Exit For
                        tempv = Exe_Move(.ExeTurn(EnvNum, 2), DvNum, EnvNum, ExPos)
                        If tempv = -1 Then Exit For
                        Exe_Controller = tempv : Exit Function
                    Next
                    If Exe_After(.ExeTurn(EnvNum, 2), DvNum, EnvNum, ExPos) = False Then  '移動完了後
                        Exe_Controller = -2 : Exit Function
                    End If
                    If Piv2 = (.ExePoint(EnvNum, .ExeTurn(EnvNum, 3)) + 1) Then Exit For
                    tempv = Exe_Move(.ExeTurn(EnvNum, 3), DvNum, EnvNum, ExPos)
                    If tempv = -1 Then Exit For
                    Exe_Controller = tempv : Exit Function
                Next
                If Exe_After(.ExeTurn(EnvNum, 3), DvNum, EnvNum, ExPos) = False Then Exe_Controller = -2 : Exit Function
                If Piv = (.ExePoint(EnvNum, .ExeTurn(EnvNum, 4)) + 1) Then Exit For
                tempv = Exe_Move(.ExeTurn(EnvNum, 4), DvNum, EnvNum, ExPos)
                If tempv = -1 Then Exit For
                Exe_Controller = tempv : Exit Function
            Next
            If Exe_After(.ExeTurn(EnvNum, 4), DvNum, EnvNum, ExPos) = False Then Exe_Controller = -2 : Exit Function
        End With
        ' -1 tells Exe_Mesure this controller has covered all positions. Every axis was reset by
        ' Exe_After on the way out, so the next call starts a fresh scan.
        Exe_Controller = -1
    End Function
    Public Function Exe_Controller_AllAxis(ByRef DvNum As Short, ByRef EnvNum As Short) As Integer
        ' In the combined-axis form all connected axes step together, so the number of steps is
        ' the smallest ExePoint among connected axes. With ExePoint 3 on one axis and 5 on
        ' another, three combined moves are made, and the fourth call ends with Exe_After_AllAxis
        ' and -1. With no connected axis min_ExePoint stays -1, the loop has nothing to run, and
        ' the call goes straight to Exe_After_AllAxis.
        Dim Piv As Short
        Dim min_ExePoint As Short
        Dim tempv As Integer
        Dim cRtn As Integer  '戻り値

        With EnvController
            min_ExePoint = -1
            For Piv = 1 To .AxisNum(EnvNum)
                If .Connect(EnvNum, Piv) Then
                    If min_ExePoint = -1 Then
                        min_ExePoint = .ExePoint(EnvNum, Piv)
                    Else
                        If min_ExePoint > .ExePoint(EnvNum, Piv) Then
                            min_ExePoint = .ExePoint(EnvNum, Piv)
                        End If
                    End If
                End If
            Next

            '速度変更
            If Exe_Speed(DvNum, EnvNum) = False Then
                Exe_Controller_AllAxis = -2 : Exit Function
            End If
            '実行リストが存在する場合
            For Piv = .ExeCurrent(EnvNum, 1) To (min_ExePoint + 1)  'X軸
                If Piv = (min_ExePoint + 1) Then Exit For
                tempv = Exe_Move_AllAxis(EnvNum)
                Exe_Controller_AllAxis = tempv : Exit Function
            Next
            If Exe_After_AllAxis(EnvNum) = False Then Exe_Controller_AllAxis = -2 : Exit Function
        End With
        Exe_Controller_AllAxis = -1
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 制御指令実行
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: IOオブジェクトSGIOを介して制御器制御を実行する。
    '----------------------------------------------------------------------------------
    Public Function Exe_Seigyo(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
        Dim rBuf As String    '受信文字列
        Dim ComSPos As Short   'COMMAND部終了位置
        Dim cRtn As Boolean  '戻り値
        ' Sends the environment's control string. Depending on SGLCESFlg, Rcv_Mode and Red_Str it
        ' then reads a reply and compares it with the expected text. An empty Wrt_Str succeeds
        ' without any I/O.
        cRtn = True

        '指令区分IDが空欄の場合はリターン
        If EnvSeigyo.Wrt_Str(EnvNum) = "" Then Exe_Seigyo = cRtn : Exit Function

        '制御指令の送信
        '----------------------------------------------------------------------------------
        '機能   : 制御指令文字列の発行
        'ByVal EnvNum As Short       '環境番号
        'ByVal SendStr As String    '送信文字列
        '機能説明: 環境番号に設定されている制御指令送信文字列を制御IOオブジェクトに発行する
        '----------------------------------------------------------------------------------
        With IF_IO
            If .SGIOWrite(EnvSeigyo.Wrt_Str(EnvNum)) = False Then  '制御指令文字列の発行
                ' Exit Function here leaves Exe_Seigyo unassigned, so the function returns False,
                ' the Boolean default.
                cRtn = False : Exit Function
            End If
            '受信可能設定無しの場合
            If SGLCESFlg = True Then
                '制御器の受信可能指令無しの場合
                If EnvSeigyo.Rcv_Mode(EnvNum) = True Then
                    ' With SGLCESFlg set, a reply is read only when Rcv_Mode is True, and the
                    ' comparison with Red_Str is made only when an expected text is configured.
                    rBuf = ""
                    '受信文字列の取得
                    '----------------------------------------------------------------------------------
                    ' 機能   : 受信文字列の取得
                    '         Out_Str As String    '受信文字列
                    ' 機能説明: 制御IOオブジェクトの受信文字列を取得する。
                    '----------------------------------------------------------------------------------
                    If .SGIORead(rBuf) = False Then cRtn = False : Exit Function
                    '指令デリミ設定がある場合（区分を取り除く）
                    If .Delimiter <> "" Then
                        ' The reply is cut before the first occurrence of the delimiter: with a CR
                        ' LF delimiter, "OK" followed by CR LF becomes "OK". A reply without the
                        ' delimiter is kept whole.
                        ComSPos = InStr(1, rBuf, .Delimiter)
                        If ComSPos <> 0 Then
                            rBuf = Mid(rBuf, 1, ComSPos - 1)  '区分終了文字を取り除く
                        End If
                    End If
                    '受信文字列の設定がある場合(コマンドと応答文字列が同じか調べる）
                    If EnvSeigyo.Red_Str(EnvNum) <> "" Then
                        '入力文字列比較文字が設定されている場合
                        If (StrComp(EnvSeigyo.Red_Str(EnvNum), rBuf) <> 0) Then
                            ' Any difference between the trimmed reply and Red_Str fails the call;
                            ' a match leaves cRtn True.
                            cRtn = False : Exit Function
                        End If
                    End If
                End If
            Else '受信可能指令ありの場合
                '受信文字列の設定がある場合(コマンドと応答文字列が同じか調べる）
                If EnvSeigyo.Red_Str(EnvNum) <> "" Then
                    ' Without SGLCESFlg, a reply is read only when an expected text is configured,
                    ' and then it must match.
                    rBuf = ""
                    If .SGIORead(rBuf) = False Then cRtn = False : Exit Function
                    '指令デリミ設定がある場合（区分を取り除く）
                    If .Delimiter <> "" Then
                        ComSPos = InStr(1, rBuf, .Delimiter)
                        If ComSPos <> 0 Then
                            rBuf = Mid(rBuf, 1, ComSPos - 1)  '区分終了文字を取り除く
                        End If
                    End If
                    '入力文字列比較文字が設定されている場合
                    If (StrComp(EnvSeigyo.Red_Str(EnvNum), rBuf) <> 0) Then
                        cRtn = False : Exit Function
                    End If
                End If
            End If
        End With
        Exe_Seigyo = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 計測器計測
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: IOオブジェクトSGIOを介して計測器計測を行う。
    '----------------------------------------------------------------------------------
    Public Function Exe_Keisoku(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
        ' Queries a measuring instrument. After an optional write delay, an outer loop makes
        ' Dummy_Num+1 measurements, each with up to Retry_Num+1 write and read attempts. Red_Str
        ' is cleared at the start of each measurement, so only the last one's text stays in
        ' EnvKeisoku.Red_Str, which Set_WrtData later writes.
        Dim ComSPos As Short   'COMMAND部終了位置
        Dim Piv1 As Short   '計測器計測リトライ制御用
        Dim Piv2 As Short   '計測器計測リトライ制御用
        Dim cRtn As Boolean  '戻り値
        cRtn = True

        '指令区分IDが空欄の場合はリターン
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then GoTo Exe_Keisoku_Exit
        Dim Timer_Start As Single
        Dim Timer_Count As Single
        Dim T As Object
        Dim ChkReAD As Boolean
        Dim ReadOnlyFlg As Boolean
        Dim BodyFlg As Boolean
        Dim TmpBody As String
        Dim ReadStr As String

        ' Write_Wait is in tenths of a second (5 waits 0.5 s) and is applied once before the first
        ' command, not before each retry.
        If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
            Timer_Count = EnvKeisoku.Write_Wait(EnvNum) * 0.1  'コントローラ移動後の遅延を発生させる「秒」
            Timer_Start = DateAndTime.Timer
            T = Today
            Do
                Application.DoEvents()
            Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
        End If

        '繰り返し計測可能WriteAndReadコマンドのチェック
        If Len(EnvKeisoku.Wrt_Str(EnvNum)) = 9 And EnvKeisoku.Wrt_Str(EnvNum) = "#READONLY" Then
            ReadOnlyFlg = True
        Else
            ReadOnlyFlg = False
        End If
        BodyFlg = False
        TmpBody = ""
        '-----繰返し計測したい時は Dummy_Num で指定--------
        For Piv1 = 0 To EnvKeisoku.Dummy_Num(EnvNum)
            '中止 
            If Exe_Stop = True Then cRtn = True : GoTo Exe_Keisoku_Exit
            '読込文字列の初期化
            EnvKeisoku.Red_Str(EnvNum) = ""
            TmpBody = ""
            '-----リトライ回数は Retry_Num で指定----------
            For Piv2 = 0 To EnvKeisoku.Retry_Num(EnvNum)
                '中止 
                If Exe_Stop = True Then cRtn = True : GoTo Exe_Keisoku_Exit
                'フラグ初期化
                ChkReAD = True

                ' Unlike the Exe_Kido variants, TmpBody is not cleared per retry here, so lines
                ' collected before a failed read stay in the body when a retry continues.
                If (ReadOnlyFlg = False) Then
                    If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                        ChkReAD = False : GoTo Continue_WriteEnd
                    Else
                        ChkReAD = True
                    End If
                End If
                ' Read_Wait, also in tenths of a second, is waited after every write (or before
                ' every read attempt with #READONLY) and cannot be cut short by Exe_Stop.
                Timer_Count = EnvKeisoku.Read_Wait(EnvNum) * 0.1    '計測器読み込み前の遅延を発生させる「秒」
                Timer_Start = DateAndTime.Timer
                T = Today
                Do
                    Application.DoEvents()
                Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
' Re-entry point for multi-line replies: further lines are read here without sending the command
' again.
Retry_ReadCmd:
                ReadStr = ""
                '測定結果の読み込み 
                If IF_IO.SGIORead(ReadStr) = False Then
                    ChkReAD = False
                Else
                    ChkReAD = True
                End If
                '指令デリミ設定がある場合（区分を取り除く）
                If IF_IO.Delimiter <> "" Then
                    ComSPos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If ComSPos <> 0 Then
                        ReadStr = Mid(ReadStr, 1, ComSPos - 1)  '区分終了文字を取り除く
                    End If
                End If
                If ReadOnlyFlg = True Then
                    If EnvKeisoku.ReadEndStr(EnvNum) <> "" Then
                        If EnvKeisoku.ReadEndStr(EnvNum) = ReadStr Then
                            EnvKeisoku.Red_Str(EnvNum) = TmpBody & ReadStr
                            BodyFlg = False
                        Else
                            If ChkReAD = True Then   '繰り返し計測対象のレコード本体部判定 ChkREAD=Trueならば、本体部
                                TmpBody = TmpBody & ReadStr & ","
                            End If
                            BodyFlg = True
                        End If
                    Else
                        EnvKeisoku.Red_Str(EnvNum) = ReadStr
                        BodyFlg = False
                    End If
                Else
                    EnvKeisoku.Red_Str(EnvNum) = ReadStr
                    BodyFlg = False
                End If
' Reached after every attempt. A failed attempt waits Retry_Interval, passed to Check_Timer
' without the 0.1 factor used for the other delays, but only when both Retry_Interval and
' Retry_Num are above 0. This wait alone can be cut short by Exe_Stop.
Continue_WriteEnd:
                'リトライ間隔の待機
                If ChkReAD = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    Timer_Count = EnvKeisoku.Retry_Interval(EnvNum)   '計測器読み込み前の遅延を発生させる「秒」
                    Timer_Start = DateAndTime.Timer
                    T = Today
                    Do
                        Application.DoEvents()
                        If Exe_Stop = True Then Exit Do
                    Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
                End If
                ' A good read either continues a multi-line reply, going back to Retry_ReadCmd
                ' after an abort check, or ends the retry loop. A failed read falls through to the
                ' next retry, which sends the command again unless #READONLY is set.
                If ChkReAD = True Then
                    If BodyFlg = True Then
                        Application.DoEvents()
                        If Exe_Stop = True Then cRtn = True : GoTo Exe_Keisoku_Exit
                        GoTo Retry_ReadCmd
                    Else
                        Exit For
                    End If
                End If
            Next
            '-----リトライ回数は Retry_Num で指定----------
            If ChkReAD = True Then
                Piv2 = 0
            Else
                cRtn = False : GoTo Exe_Keisoku_Exit
            End If
        Next
        cRtn = ChkReAD
' Aborts and an empty Wrt_Str arrive here with cRtn True.
Exe_Keisoku_Exit:
        Exe_Keisoku = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 輝度計測
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: IOオブジェクトSGIOを介して計測器計測を行う。
    '           終了文字数を完了条件にする計測
    '           終了回数を完了条件にする計測
    '           終了時間を完了条件にする計測
    '----------------------------------------------------------------------------------
    Public Function Exe_Kido(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
        Dim cRtn As Boolean  '戻り値
        ' Dispatches on Repeat_Type: 0 ends a reading on a terminating line, 1 after a number of
        ' good lines, and 2 when a read fails after at least one good line. Any other Repeat_Type
        ' runs nothing, and Exe_Kido stays unassigned, so the function returns False.
        On Error GoTo Exe_Kido_Err
        cRtn = True
        '指令区分IDが空欄の場合はリターン
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then Exe_Kido = cRtn : Exit Function
        Select Case EnvKeisoku.Repeat_Type(EnvNum)
            Case 0 : Exe_Kido = Exe_KidoEndStr(IF_IO, EnvNum)
            Case 1 : Exe_Kido = Exe_KidoEndKaisu(IF_IO, EnvNum)
            ' For Repeat_Type 2 the end of the data is itself a failed read. Msg_Show on the
            ' interface object is therefore off for the duration and turned back on afterwards,
            ' and the error handler turns it back on as well.
            Case 2 : IF_IO.Msg_Show = False            'メッセージ消去
                Exe_Kido = Exe_KidoEndTime(IF_IO, EnvNum)
                IF_IO.Msg_Show = True
        End Select
        Exit Function

' Any run-time error, including one raised inside the called routines (they have no handler of
' their own), ends here as False.
Exe_Kido_Err:
        If EnvKeisoku.Repeat_Type(EnvNum) = 2 Then IF_IO.Msg_Show = True
        Exe_Kido = False
    End Function
    Public Function Exe_KidoEndStr(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
        ' Same write, wait, read and retry structure as Exe_Keisoku, but the command is always
        ' sent (no #READONLY) and TmpBody is cleared on each retry, so a reply is rebuilt from
        ' scratch after a failure. With ReadEndStr empty, the first line read is the result.
        Dim ComSPos As Short   'COMMAND部終了位置
        Dim Piv1 As Short   '計測器計測リトライ制御用
        Dim Piv2 As Short   '計測器計測リトライ制御用
        Dim cRtn As Boolean  '戻り値

        Dim Timer_Start As Single
        Dim Timer_Count As Single
        Dim T As Object

        Dim ChkReAD As Boolean
        Dim BodyFlg As Boolean
        Dim TmpBody As String
        Dim ReadStr As String

        cRtn = True
        '指令区分IDが空欄の場合はリターン
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then GoTo KKeisoku_Exit

        If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
            Timer_Count = EnvKeisoku.Write_Wait(EnvNum) * 0.1  'コントローラ移動後の遅延を発生させる「秒」
            Timer_Start = DateAndTime.Timer
            T = Today
            Do
                Application.DoEvents()
            Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
        End If
        BodyFlg = False
        TmpBody = ""
        '-----繰返し計測したい時は Dummy_Num で指定--------
        For Piv1 = 0 To EnvKeisoku.Dummy_Num(EnvNum)
            '中止 
            If Exe_Stop = True Then cRtn = True : GoTo KKeisoku_Exit
            '読込文字列の初期化
            EnvKeisoku.Red_Str(EnvNum) = ""
            TmpBody = ""
            '-----リトライ回数は Retry_Num で指定----------
            For Piv2 = 0 To EnvKeisoku.Retry_Num(EnvNum)
                '中止 
                If Exe_Stop = True Then cRtn = True : GoTo KKeisoku_Exit
                'フラグ初期化
                ChkReAD = True
                TmpBody = ""
                '輝度計に測定指令の発行
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    ChkReAD = False : GoTo Continue_WriteEnd
                Else
                    ChkReAD = True
                End If

                Timer_Count = EnvKeisoku.Read_Wait(EnvNum) * 0.1    '計測器読み込み前の遅延を発生させる「秒」
                Timer_Start = DateAndTime.Timer
                T = Today
                Do
                    Application.DoEvents()
                Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
Retry_ReadCmd:
                '測定結果の読み込み 
                ReadStr = ""
                If IF_IO.SGIORead(ReadStr) = False Then
                    ChkReAD = False
                Else
                    ChkReAD = True
                End If
                '指令デリミ設定がある場合（区分を取り除く）
                If IF_IO.Delimiter <> "" Then
                    ComSPos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If ComSPos <> 0 Then
                        ReadStr = Mid(ReadStr, 1, ComSPos - 1)  '区分終了文字を取り除く
                    End If
                End If
                If EnvKeisoku.ReadEndStr(EnvNum) <> "" Then
                    If EnvKeisoku.ReadEndStr(EnvNum) = ReadStr Then
                        EnvKeisoku.Red_Str(EnvNum) = TmpBody & ReadStr
                        BodyFlg = False
                    Else
                        If ChkReAD = True Then   '繰り返し計測対象のレコード本体部判定 ChkREAD=Trueならば、本体部
                            TmpBody = TmpBody & ReadStr & ","
                        End If
                        BodyFlg = True
                    End If
                Else
                    EnvKeisoku.Red_Str(EnvNum) = ReadStr
                    BodyFlg = False
                End If
Continue_WriteEnd:
                'リトライ間隔の待機
                If ChkReAD = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    Timer_Count = EnvKeisoku.Retry_Interval(EnvNum)   '計測器読み込み前の遅延を発生させる「秒」
                    Timer_Start = DateAndTime.Timer
                    T = Today
                    Do
                        Application.DoEvents()
                        If Exe_Stop = True Then Exit Do
                    Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
                End If
                If ChkReAD = True Then
                    If BodyFlg = True Then
                        ' The continuation loop calls DoEvents and checks Exe_Stop between lines;
                        ' an abort returns True.
                        Application.DoEvents()
                        If Exe_Stop = True Then cRtn = True : GoTo KKeisoku_Exit
                        GoTo Retry_ReadCmd
                    Else
                        Exit For
                    End If
                End If
            Next
            '-----リトライ回数は Retry_Num で指定----------
            If ChkReAD = True Then
                Piv2 = 0
            Else
                cRtn = False : GoTo KKeisoku_Exit
            End If
        Next
        cRtn = ChkReAD
KKeisoku_Exit:
        Exe_KidoEndStr = cRtn
    End Function
    Public Function Exe_KidoEndKaisu(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
        ' Collects a fixed number of successful reads per measurement. ResultLen counts good
        ' reads, and once it reaches Read_End_Kaisu the body plus the last line becomes Red_Str.
        ' With Read_End_Kaisu 3 and the lines a, b, c, Red_Str is "a,b,c". A Read_End_Kaisu of 0
        ' or 1 takes the first good line alone.
        Dim ComSPos As Short   'COMMAND部終了位置
        Dim Piv1 As Short   '計測器計測リトライ制御用
        Dim Piv2 As Short   '計測器計測リトライ制御用
        Dim cRtn As Boolean  '戻り値
        Dim Timer_Start As Single
        Dim Timer_Count As Single
        Dim T As Object
        Dim ChkReAD As Boolean
        Dim BodyFlg As Boolean
        Dim TmpBody As String
        Dim ResultLen As Short
        Dim ReadStr As String

        cRtn = True
        '指令区分IDが空欄の場合はリターン
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then GoTo KidoCyclic_Exit
        If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
            Timer_Count = EnvKeisoku.Write_Wait(EnvNum) * 0.1  'コントローラ移動後の遅延を発生させる「秒」
            Timer_Start = DateAndTime.Timer
            T = Today
            Do
                Application.DoEvents()
            Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
        End If
        BodyFlg = False
        TmpBody = ""
        '-----繰返し計測したい時は Dummy_Num で指定--------
        For Piv1 = 0 To EnvKeisoku.Dummy_Num(EnvNum)
            '中止 
            If Exe_Stop = True Then cRtn = True : GoTo KidoCyclic_Exit
            '読込文字列の初期化
            EnvKeisoku.Red_Str(EnvNum) = ""
            TmpBody = ""
            '-----リトライ回数は Retry_Num で指定----------
            For Piv2 = 0 To EnvKeisoku.Retry_Num(EnvNum)
                '中止 
                If Exe_Stop = True Then cRtn = True : GoTo KidoCyclic_Exit
                'フラグ初期化
                ChkReAD = True
                TmpBody = ""
                ' ResultLen and TmpBody restart with each retry, so a failed read discards the
                ' partial count and the command is sent again.
                ResultLen = 0
                '輝度計に測定指令の発行
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    ChkReAD = False : GoTo Continue_WriteEnd
                Else
                    ChkReAD = True
                End If

                Timer_Count = EnvKeisoku.Read_Wait(EnvNum) * 0.1    '計測器読み込み前の遅延を発生させる「秒」
                Timer_Start = DateAndTime.Timer
                T = Today
                Do
                    Application.DoEvents()
                Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
Retry_ReadCmd:
                ReadStr = ""
                '測定結果の読み込み 
                If IF_IO.SGIORead(ReadStr) = False Then
                    ChkReAD = False
                Else
                    ChkReAD = True
                End If
                '指令デリミ設定がある場合（区分を取り除く）
                If IF_IO.Delimiter <> "" Then
                    ComSPos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If ComSPos <> 0 Then
                        ReadStr = Mid(ReadStr, 1, ComSPos - 1)  '区分終了文字を取り除く
                    End If
                End If
                If ChkReAD = True Then
                    ResultLen = ResultLen + 1
                End If
                If EnvKeisoku.Read_End_Kaisu(EnvNum) <= ResultLen Then   'Read_End_Kaisu
                    EnvKeisoku.Red_Str(EnvNum) = TmpBody & ReadStr
                    BodyFlg = False
                Else
                    If ChkReAD = True Then   '繰り返し計測対象のレコード本体部判定 ChkREAD=Trueならば、本体部
                        TmpBody = TmpBody & ReadStr & ","
                    End If
                    BodyFlg = True
                End If
Continue_WriteEnd:
                'リトライ間隔の待機
                If ChkReAD = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    Timer_Count = EnvKeisoku.Retry_Interval(EnvNum)   '計測器読み込み前の遅延を発生させる「秒」
                    Timer_Start = DateAndTime.Timer
                    T = Today
                    Do
                        Application.DoEvents()
                        If Exe_Stop = True Then Exit Do
                    Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
                End If
                If ChkReAD = True Then
                    If BodyFlg = True Then
                        ' Unlike Exe_KidoEndStr, the jump back for further lines does not call
                        ' DoEvents or check Exe_Stop, so an abort is seen only after the count is
                        ' reached or a read fails.
                        GoTo Retry_ReadCmd
                    Else
                        Exit For
                    End If
                End If
            Next
            '-----リトライ回数は Retry_Num で指定----------
            If ChkReAD = True Then
                Piv2 = 0
            Else
                cRtn = False : GoTo KidoCyclic_Exit
            End If
        Next
        cRtn = ChkReAD
KidoCyclic_Exit:
        Exe_KidoEndKaisu = cRtn

    End Function
    Public Function Exe_KidoEndTime(ByRef IF_IO As Object, ByRef EnvNum As Short) As Boolean
        ' Reads lines until a read fails. Each good line is appended with a trailing comma, and
        ' the first failure after at least one good line ends the reading, drops the last comma
        ' and stores the body. For example, 1.5, 1.6 and then a failed read give Red_Str
        ' "1.5,1.6". A failure before any good line is a real failure and goes to the retry
        ' handling.
        Dim ComSPos As Short   'COMMAND部終了位置
        Dim Piv1 As Short   '計測器計測リトライ制御用
        Dim Piv2 As Short   '計測器計測リトライ制御用
        Dim cRtn As Boolean  '戻り値
        Dim Timer_Start As Single
        Dim Timer_Count As Single
        Dim T As Object
        Dim ChkReAD As Boolean
        Dim BodyFlg As Boolean
        Dim TmpBody As String
        Dim ResultLen As Short
        Dim ReadStr As String

        cRtn = True
        '指令区分IDが空欄の場合はリターン
        If EnvKeisoku.Wrt_Str(EnvNum) = "" Then GoTo KidoCyclic_Exit

        If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
            Timer_Count = EnvKeisoku.Write_Wait(EnvNum) * 0.1    '計測器読み込み前の遅延を発生させる「秒」
            Timer_Start = DateAndTime.Timer
            T = Today
            Do
                Application.DoEvents()
            Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
        End If

        BodyFlg = False
        TmpBody = ""
        '-----繰返し計測したい時は Dummy_Num で指定--------
        For Piv1 = 0 To EnvKeisoku.Dummy_Num(EnvNum)
            '中止 
            If Exe_Stop = True Then cRtn = True : GoTo KidoCyclic_Exit
            '読込文字列の初期化
            EnvKeisoku.Red_Str(EnvNum) = ""
            TmpBody = ""
            '-----リトライ回数は Retry_Num で指定----------
            For Piv2 = 0 To EnvKeisoku.Retry_Num(EnvNum)
                '中止 
                If Exe_Stop = True Then cRtn = True : GoTo KidoCyclic_Exit
                'フラグ初期化
                ChkReAD = True
                TmpBody = ""
                ResultLen = 0
                '輝度計に測定指令の発行
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    ChkReAD = False : GoTo Continue_WriteEnd
                Else
                    ChkReAD = True
                End If
                Timer_Count = EnvKeisoku.Read_Wait(EnvNum) * 0.1    '計測器読み込み前の遅延を発生させる「秒」
                Timer_Start = DateAndTime.Timer
                T = Today
                Do
                    Application.DoEvents()
                Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
Retry_ReadCmd:
                ReadStr = ""
                '測定結果の読み込み 
                If IF_IO.SGIORead(ReadStr) = False Then
                    ChkReAD = False
                Else
                    ChkReAD = True
                End If
                '指令デリミ設定がある場合（区分を取り除く）
                If IF_IO.Delimiter <> "" Then
                    ComSPos = InStr(1, ReadStr, IF_IO.Delimiter)
                    If ComSPos <> 0 Then
                        ReadStr = Mid(ReadStr, 1, ComSPos - 1)  '区分終了文字を取り除く
                    End If
                End If
                If ChkReAD = True Then
                    ResultLen = ResultLen + 1
                End If
                If ChkReAD = True Then
                    TmpBody = TmpBody & ReadStr & ","
                    BodyFlg = True
                ElseIf ResultLen > 0 Then
                    ChkReAD = True
                    BodyFlg = False
                    If Right(TmpBody, 1) = "," Then
                        TmpBody = Mid(TmpBody, 1, Len(TmpBody) - 1)
                    End If
                    EnvKeisoku.Red_Str(EnvNum) = TmpBody
                End If
Continue_WriteEnd:
                'リトライ間隔の待機
                If ChkReAD = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
                    Timer_Count = EnvKeisoku.Retry_Interval(EnvNum)   '計測器読み込み前の遅延を発生させる「秒」
                    Timer_Start = DateAndTime.Timer
                    T = Today
                    Do
                        Application.DoEvents()
                        If Exe_Stop = True Then Exit Do
                    Loop Until (Check_Timer(T, Timer_Start, Timer_Count))
                End If
                If ChkReAD = True Then
                    If BodyFlg = True Then
                        GoTo Retry_ReadCmd
                    Else
                        Exit For
                    End If
                End If
            Next
            '-----リトライ回数は Retry_Num で指定----------
            If ChkReAD = True Then
                Piv2 = 0
            Else
                cRtn = False : GoTo KidoCyclic_Exit
            End If
        Next
        cRtn = ChkReAD
KidoCyclic_Exit:
        Exe_KidoEndTime = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 制御器の移動
    ' 返り値 : 結果(0以上:移動量, -1:未接続, -2:通信エラー)
    ' 機能説明: 制御器の移動を行う
    '----------------------------------------------------------------------------------
    Public Function Exe_Move(ByRef cAxis As Short, ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short, Optional ByRef ZeroFlg As Boolean = False) As Integer
        ' Moves one axis by one pitch in its current direction and records the step. ExeCPos
        ' accumulates the signed distance from the line start, used by Exe_After; ExeCurrent
        ' counts positions; and the return value is the unsigned pitch. An unconnected axis
        ' returns -1 without action, and a failed motion or I/O output returns -2 without
        ' advancing ExeCurrent.
        Dim Pitch As Double
        Dim cRtn As Integer
        With EnvController
            '移動の方向（正負）を設定する
            If .Connect(EnvNum, cAxis) = False Then
                cRtn = -1 : GoTo cLast_Main
            End If
            ' ExeDir True moves by +Pitch and False by -Pitch. Exe_After flips ExeDir at the end
            ' of a line when SetPos is False, which gives a back-and-forth scan.
            If .ExeDir(EnvNum, cAxis) = False Then
                Pitch = -1 * .Pitch(EnvNum, cAxis)
            Else
                Pitch = .Pitch(EnvNum, cAxis)
            End If
            'EnvNumの移動開始にあたって制御器の動作タイプIOmode
            '----------------------------------------------------------------------------------
            ' 機能   : IO出力処理
            ' 返り値 : 結果(True:OK, False:NG)
            ' 機能説明:
            '----------------------------------------------------------------------------------
            If .IOsign(EnvNum) > 0 And .IOmode(EnvNum) = True Then

                ' In IOmode with IOsign above 0, output value 0 is sent before the move and value
                ' IOsign after it, in the block below.
                If MarkCtl(EnvNum, cAxis - 1).OutputIO(0) = False Then cRtn = -2 : GoTo cLast_Main
            End If

            'ZeroFlg = Falseの移動
            If ZeroFlg = False Then
                '動作完了後の移動
                '(A)指定方向の移動（ポジションの計測と同一方向）
                '(B)設定終了後の移動（(A)と同一）
                If .ControllerType(EnvNum) = 76 Then
                    ' Type 76 receives an absolute target, the current position plus the pitch: at
                    ' 40 with pitch -10 the target is 30. Other types get the relative pitch.
                    If MarkCtl(EnvNum, cAxis - 1).Move(MarkCtl(EnvNum, cAxis - 1).CurrentPosition + Pitch) = False Then
                        cRtn = -2 : GoTo cLast_Main
                    End If
                Else
                    If MarkCtl(EnvNum, cAxis - 1).Move(Pitch) = False Then
                        cRtn = -2 : GoTo cLast_Main
                    End If

                End If
                If EnvController.ControllerType(EnvNum) = 77 Then
                    System.Threading.Thread.Sleep(50)
                    MarkCtl(EnvNum, cAxis - 1).Wait_Ready_RM102()
                End If

                '(C)現在の移動状態
                .ExeCPos(EnvNum, cAxis) = .ExeCPos(EnvNum, cAxis) + Pitch

                '移動量を取得する
                cRtn = Math.Abs(.Pitch(EnvNum, cAxis))
            Else
                ' With ZeroFlg True nothing moves and 0 is returned, but the trigger, the I/O
                ' output and the ExeCurrent advance below still happen.
                cRtn = 0
            End If    'ZeroFlg EndIf

            'EnvNumの移動完了にあたって制御器の動作タイプIOmode
            '----------------------------------------------------------------------------------
            ' 機能   : IO出力処理
            ' 返り値 : 結果(True:OK, False:NG)
            ' 機能説明:
            '----------------------------------------------------------------------------------
            If .Trigger(EnvNum) = True Then
                If MarkCtl(EnvNum, cAxis - 1).Trigger() = False Then cRtn = -2 : GoTo cLast_Main
            End If
            If .IOsign(EnvNum) > 0 Then
                If .IOmode(EnvNum) = False Then
                    ' Without IOmode, ExeBit cycles 1, 2, ..., IOsign and wraps to 1: with IOsign
                    ' 3 the values run 1, 2, 3, 1. The 0 set by Set_Start_Data becomes 1 on the
                    ' first step, and any value out of range restarts at 1.
                    If .ExeBit(EnvNum) >= .IOsign(EnvNum) Then
                        .ExeBit(EnvNum) = 1
                    ElseIf .ExeBit(EnvNum) < 1 Then
                        .ExeBit(EnvNum) = 1
                    Else
                        .ExeBit(EnvNum) = .ExeBit(EnvNum) + 1
                    End If
                Else
                    .ExeBit(EnvNum) = .IOsign(EnvNum)
                End If
                '制御器でMarkNumに対して、ASIGN0、WAIT1　と決められた時の処理　追加「27」2004/6/9
                If MarkCtl(EnvNum, cAxis - 1).OutputIO(.ExeBit(EnvNum)) = False Then cRtn = -2 : GoTo cLast_Main
            End If

            ' Advanced only after every command succeeded; Exe_Controller compares it with
            ' ExePoint+1 to tell when the line is done.
            .ExeCurrent(EnvNum, cAxis) = .ExeCurrent(EnvNum, cAxis) + 1
cLast_Main:
        End With
        Exe_Move = cRtn
    End Function
    Public Function Exe_Move_AllAxis(ByRef EnvNum As Short) As Integer
        ' Combined-axis step for Hokan environments. It takes each offset from ExeDir and Pitch (0
        ' for unconnected axes) and sends them in one command, using the same slot and pairing
        ' rules as StartEnd_Controller_AllAxis. It then adds each offset to ExeCPos and advances
        ' ExeCurrent on every axis. The result is 0 on success rather than a pitch, and -2 on
        ' failure.
        Dim AxisNum As Short
        Dim Pitch As Double
        Dim cRtn As Integer
        Dim cPoint(8) As Double
        With EnvController
            '移動の方向（正負）を設定する
            For AxisNum = 1 To .AxisNum(EnvNum)
                If .Connect(EnvNum, AxisNum) Then
                    If .ExeDir(EnvNum, AxisNum) = False Then
                        Pitch = -1 * .Pitch(EnvNum, AxisNum)
                    Else
                        Pitch = .Pitch(EnvNum, AxisNum)
                    End If
                    cPoint(AxisNum) = Pitch
                Else
                    cPoint(AxisNum) = 0
                End If
            Next
            'EnvNumの移動開始にあたって制御器の動作タイプIOmode
            '----------------------------------------------------------------------------------
            ' 機能   : IO出力処理
            ' 返り値 : 結果(True:OK, False:NG)
            ' 機能説明:
            '----------------------------------------------------------------------------------
            If .IOsign(EnvNum) > 0 And .IOmode(EnvNum) = True Then

                ' The I/O output and the trigger for the whole controller go through axis 0's
                ' object.
                If MarkCtl(EnvNum, 0).OutputIO(0) = False Then cRtn = -2 : GoTo cLast_Main
            End If
            '動作完了後の移動
            '(A)指定方向の移動（ポジションの計測と同一方向）
            '(B)設定終了後の移動（(A)と同一）
            If .ControllerType(EnvNum) = 52 Or .ControllerType(EnvNum) = 53 Then  'RM-02, RM-03
                If .Connect(EnvNum, 1) And .Connect(EnvNum, 2) Then
                    If MarkCtl(EnvNum, 4).MoveAllAxis(cPoint(1), cPoint(2), 0, 0) = False Then
                        cRtn = -2 : GoTo cLast_Main
                    End If
                Else
                    For AxisNum = 1 To 2
                        If .Connect(EnvNum, AxisNum) Then
                            If MarkCtl(EnvNum, AxisNum - 1).Move(cPoint(AxisNum)) = False Then
                                cRtn = -2 : GoTo cLast_Main
                            End If
                        End If
                    Next
                End If
                If .Connect(EnvNum, 3) And .Connect(EnvNum, 4) Then
                    If MarkCtl(EnvNum, 5).MoveAllAxis(cPoint(3), cPoint(4), 0, 0) = False Then
                        cRtn = -2 : GoTo cLast_Main
                    End If
                Else
                    For AxisNum = 3 To 4
                        If .Connect(EnvNum, AxisNum) Then
                            If MarkCtl(EnvNum, AxisNum - 1).Move(cPoint(AxisNum)) = False Then
                                cRtn = -2 : GoTo cLast_Main
                            End If
                        End If
                    Next
                End If
            ElseIf .ControllerType(EnvNum) = 73 And Mode_PGCHIT = False Then
                If MarkCtl(EnvNum, 8).MoveAllAxis(cPoint(1), cPoint(2), cPoint(3), cPoint(4), cPoint(5), cPoint(6), cPoint(7), cPoint(8)) = False Then
                    cRtn = -2 : GoTo cLast_Main
                End If
            Else
                If MarkCtl(EnvNum, 4).MoveAllAxis(cPoint(1), cPoint(2), cPoint(3), cPoint(4)) = False Then
                    cRtn = -2 : GoTo cLast_Main
                End If
            End If

            If EnvController.ControllerType(EnvNum) = 77 Then
                System.Threading.Thread.Sleep(50)
                MarkCtl(EnvNum, 4).Wait_Ready_RM102()
            End If

            ' Positions are queried after the move, and ExeCPos grows by the same offsets so
            ' Exe_After_AllAxis can undo them: three steps of +5 leave 15.
            For AxisNum = 1 To .AxisNum(EnvNum)
                MarkCtl(EnvNum, AxisNum - 1).GetPosition()
                .ExeCPos(EnvNum, AxisNum) = .ExeCPos(EnvNum, AxisNum) + cPoint(AxisNum)
            Next
            cRtn = 0
            If .Trigger(EnvNum) = True Then
                If MarkCtl(EnvNum, 0).Trigger() = False Then cRtn = -2 : GoTo cLast_Main
            End If
            If .IOsign(EnvNum) > 0 Then
                If .IOmode(EnvNum) = False Then
                    If .ExeBit(EnvNum) >= .IOsign(EnvNum) Then
                        .ExeBit(EnvNum) = 1
                    ElseIf .ExeBit(EnvNum) < 1 Then
                        .ExeBit(EnvNum) = 1
                    Else
                        .ExeBit(EnvNum) = .ExeBit(EnvNum) + 1
                    End If
                Else
                    .ExeBit(EnvNum) = .IOsign(EnvNum)
                End If
                '制御器でMarkNumに対して、ASIGN0、WAIT1　と決められた時の処理　追加「27」2004/6/9
                If MarkCtl(EnvNum, 0).OutputIO(EnvController.ExeBit(EnvNum)) = False Then cRtn = -2 : GoTo cLast_Main
            End If
            For AxisNum = 1 To .AxisNum(EnvNum)
                .ExeCurrent(EnvNum, AxisNum) = .ExeCurrent(EnvNum, AxisNum) + 1
            Next
cLast_Main:
        End With
        Exe_Move_AllAxis = cRtn
    End Function
    Public Function Exe_After(ByRef cAxis As Short, ByRef DvNum As Short, ByRef EnvNum As Short, ByRef ExPos As Short) As Boolean
        ' Ends a line for one axis. With SetPos True the axis moves back by the accumulated
        ' ExeCPos, which then returns to 0; after three steps of +10 the move is -30. With SetPos
        ' False the axis stays where it is and ExeDir is reversed, so the next line runs the other
        ' way. Either way ExeCurrent returns to 1, and an unconnected axis is left untouched with
        ' True returned.
        Dim Pitch As Double
        Dim cRtn As Boolean
        cRtn = True  'default
        With EnvController
            If .Connect(EnvNum, cAxis) = False Then
                GoTo cLast_Main
            End If
            If .SetPos(EnvNum, cAxis) = True Then
                '動作完了後の移動
                '(A)指定方向の移動（ポジションの逆方向）
                '(B)設定終了後の移動（(A)と同一）
                If EnvController.ControllerType(EnvNum) = 76 Then
                    ' For type 76 the target is absolute: at 130 with ExeCPos 30 the target is
                    ' 100.
                    Pitch = MarkCtl(EnvNum, cAxis - 1).CurrentPosition + (-1) * .ExeCPos(EnvNum, cAxis)
                Else
                    Pitch = (-1) * .ExeCPos(EnvNum, cAxis)
                End If
                If MarkCtl(EnvNum, cAxis - 1).Move(Pitch) = False Then
                    cRtn = False : GoTo cLast_Main
                End If
                If EnvController.ControllerType(EnvNum) = 77 Then
                    System.Threading.Thread.Sleep(50)
                    MarkCtl(EnvNum, cAxis - 1).Wait_Ready_RM102()
                End If

                '(C)現在の移動状態
                .ExeCPos(EnvNum, cAxis) = 0
            Else
                EnvController.ExeDir(EnvNum, cAxis) = Not EnvController.ExeDir(EnvNum, cAxis)
            End If
            .ExeCurrent(EnvNum, cAxis) = 1

        End With
cLast_Main:
        Exe_After = cRtn
    End Function

    Public Function Exe_After_AllAxis(ByRef EnvNum As Short) As Boolean
        ' SetPos is taken from the first connected axis and applied to the whole controller. With
        ' SetPos True every connected axis moves back by its ExeCPos in one combined command, and
        ' ExeCPos is then cleared. With SetPos False nothing moves and, unlike Exe_After, ExeDir
        ' is not reversed. ExeCurrent returns to 1 on every axis, except after a failed move,
        ' which jumps past that reset.
        Dim AxisNum As Short
        Dim Pitch(8) As Double
        Dim cRtn As Boolean
        Dim SetPos As Boolean
        cRtn = True  'default
        With EnvController
            For AxisNum = 1 To .AxisNum(EnvNum)
                If .Connect(EnvNum, AxisNum) = True Then
                    SetPos = .SetPos(EnvNum, AxisNum)
                    Exit For
                End If
            Next
            If SetPos = True Then
                For AxisNum = 1 To .AxisNum(EnvNum)
                    If .Connect(EnvNum, AxisNum) Then
                        Pitch(AxisNum) = (-1) * .ExeCPos(EnvNum, AxisNum)
                    Else
                        Pitch(AxisNum) = 0
                    End If
                Next

                If (.ControllerType(EnvNum) = 52 Or .ControllerType(EnvNum) = 53) Then  'RM-02, RM-03
                    If .Connect(EnvNum, 1) And .Connect(EnvNum, 2) Then
                        If MarkCtl(EnvNum, 4).MoveAllAxis(Pitch(1), Pitch(2), 0, 0) = False Then
                            cRtn = False : GoTo cLast_Main
                        End If
                    Else
                        For AxisNum = 1 To 2
                            If .Connect(EnvNum, AxisNum) Then
                                If MarkCtl(EnvNum, AxisNum - 1).Move(Pitch(AxisNum)) = False Then
                                    cRtn = False : GoTo cLast_Main
                                End If
                            End If
                        Next
                    End If

                    If .Connect(EnvNum, 3) And .Connect(EnvNum, 4) Then
                        If MarkCtl(EnvNum, 5).MoveAllAxis(Pitch(3), Pitch(4), 0, 0) = False Then
                            cRtn = False : GoTo cLast_Main
                        End If
                    Else
                        For AxisNum = 3 To 4
                            If .Connect(EnvNum, AxisNum) Then
                                If MarkCtl(EnvNum, AxisNum - 1).Move(Pitch(AxisNum)) = False Then
                                    cRtn = False : GoTo cLast_Main
                                End If
                            End If
                        Next
                    End If
                ElseIf .ControllerType(EnvNum) = 73 And Mode_PGCHIT = False Then
                    If MarkCtl(EnvNum, 8).MoveAllAxis(Pitch(1), Pitch(2), Pitch(3), Pitch(4), Pitch(5), Pitch(6), Pitch(7), Pitch(8)) = False Then
                        cRtn = False : GoTo cLast_Main
                    End If
                Else
                    If MarkCtl(EnvNum, 4).MoveAllAxis(Pitch(1), Pitch(2), Pitch(3), Pitch(4)) = False Then
                        cRtn = False : GoTo cLast_Main
                    End If
                End If

                If EnvController.ControllerType(EnvNum) = 77 Then
                    System.Threading.Thread.Sleep(50)
                    MarkCtl(EnvNum, 4).Wait_Ready_RM102()
                End If

                For AxisNum = 1 To .AxisNum(EnvNum)
                    MarkCtl(EnvNum, AxisNum - 1).GetPosition()
                    .ExeCPos(EnvNum, AxisNum) = 0
                Next

            End If
            For AxisNum = 1 To .AxisNum(EnvNum)
                .ExeCurrent(EnvNum, AxisNum) = 1
            Next
        End With
cLast_Main:
        Exe_After_AllAxis = cRtn
    End Function
    '
    '----------------------------------------------------------------------------------
    ' 機能   : 速度変更
    ' 返り値 : 結果(True:成功, False:失敗)
    ' 機能説明: 指定された速度に変更する
    '----------------------------------------------------------------------------------
    Public Function Exe_Speed(ByRef DvNum As Short, ByRef EnvNum As Short) As Boolean
        ' Speed settings are chosen by the device's Dev_Mark, not by ControllerType. Because And
        ' binds tighter than Or, the AnsMode condition limits only mark 5, and marks 1, 2 and 3
        ' always take this first branch, which sets axes 1 and 2 in one call on axis 0 together
        ' with Range. Mark 4 passes the MinSpeed of both axes as its first two arguments.
        Dim AxNum As Short  '軸番号
        Dim DevMark As Short  '機器マーク
        Dim cRtn As Boolean  '戻り値
        cRtn = True

        DevMark = DeviceList.Dev_Mark(DvNum)
        If DevMark = 3 Or DevMark = 2 Or DevMark = 1 Or DevMark = 5 And Not EnvController.AnsMode(EnvNum) Then
            If MarkCtl(EnvNum, 0).SetSpeed(EnvController.MinSpeed(EnvNum, 1), EnvController.MaxSpeed(EnvNum, 1), EnvController.RateSpeed(EnvNum, 1), EnvController.MinSpeed(EnvNum, 2), EnvController.MaxSpeed(EnvNum, 2), EnvController.RateSpeed(EnvNum, 2), , , , , , , EnvController.Range(EnvNum, 1)) = False Then cRtn = False
        ElseIf DevMark = 4 Then
            If MarkCtl(EnvNum, 0).SetSpeed(EnvController.MinSpeed(EnvNum, 1), EnvController.MinSpeed(EnvNum, 2), EnvController.RateSpeed(EnvNum, 1), , , , , , , , , , EnvController.Range(EnvNum, 1)) = False Then cRtn = False
        ElseIf DevMark = 12 Or DevMark = 13 Or DevMark = 14 Or DevMark = 33 Or DevMark = 31 Or DevMark = 32 Or DevMark = 34 Or DevMark = 70 Then
            '12: レーザープリンター CAB社
            '13: レーザープリンター Microtech 社
            '14: レーザープリンター Farfier社
            '31: 周波数カウンタ
            '32: パルス発生器
            '34: パルス発生器（指定周波数通過後停止）
            '70:レーザプリンター
        ElseIf DevMark = 76 Then
            'ECC-SD2F
            For AxNum = 0 To EnvController.AxisNum(EnvNum) - 1
                ' The marks listed just above send no speed and succeed. Mark 76 sets each axis
                ' from ECC_AxisHz, 77 from MaxSpeed alone, and 78 through AxisCtlClass.SetFCSpeed
                ' with the fixed arguments 5000 and 200. All other marks set min, max and rate per
                ' axis. The first failing axis stops the loop and the result is False.
                If MarkCtl(EnvNum, AxNum).SetSpeed(EnvController.ECC_AxisHz(EnvNum, AxNum + 1), 0, 0) = False Then
                    cRtn = False : Exit For
                End If
            Next

        ElseIf DevMark = 77 Then   'ECC-RM102
            For AxNum = 0 To EnvController.AxisNum(EnvNum) - 1
                If MarkCtl(EnvNum, AxNum).SetSpeed(EnvController.MaxSpeed(EnvNum, AxNum + 1)) = False Then
                    cRtn = False : Exit For
                End If
            Next

        ElseIf DevMark = 78 Then  'FC
            For AxNum = 0 To EnvController.AxisNum(EnvNum) - 1
                If CType(MarkCtl(EnvNum, AxNum), AxisCtlClass).SetFCSpeed(EnvController.MaxSpeed(EnvNum, AxNum + 1), EnvController.RateSpeed(EnvNum, AxNum + 1), 5000, 200) = False Then
                    cRtn = False : Exit For
                End If
            Next
        Else
            For AxNum = 0 To EnvController.AxisNum(EnvNum) - 1
                If MarkCtl(EnvNum, AxNum).SetSpeed(EnvController.MinSpeed(EnvNum, AxNum + 1), EnvController.MaxSpeed(EnvNum, AxNum + 1), EnvController.RateSpeed(EnvNum, AxNum + 1)) = False Then
                    cRtn = False : Exit For
                End If
            Next
        End If
        Exe_Speed = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 実行結果データの初期化
    ' 返り値 : なし
    ' 機能説明: 実行結果データの初期化
    '----------------------------------------------------------------------------------
    Public Sub Set_Start_Data(ByRef EnvNum As Short)
        Dim Piv1 As Short  '初期化処理用カウンタ
        Dim Piv2 As Short  '初期化処理用カウンタ

        ' Resets scan state before a run: forward direction (ExeDir True), position counter 1 and
        ' ExeBit 0. EnvNum 0 resets all 32 environments and 8 axes, EnvNum 1..32 resets that one
        ' environment, and any other value changes nothing. ExeCPos and the marks are not touched
        ' here.
        If EnvNum = 0 Then
            For Piv1 = 1 To 32
                For Piv2 = 1 To 8
                    EnvController.ExeDir(Piv1, Piv2) = True  '方向
                    EnvController.ExeCurrent(Piv1, Piv2) = 1  '実行ポイント
                Next
                EnvController.ExeBit(Piv1) = 0
            Next
        ElseIf 0 < EnvNum And EnvNum < 33 Then
            For Piv2 = 1 To 8
                EnvController.ExeDir(EnvNum, Piv2) = True  '方向
                EnvController.ExeCurrent(EnvNum, Piv2) = 1  '実行ポイント
            Next
            EnvController.ExeBit(EnvNum) = 0
        End If
    End Sub
    '----------------------------------------------------------------------------------
    ' 機能   : 制御器初期位置の読み込み
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: 制御器の初期位置を読み込む
    '----------------------------------------------------------------------------------
    Public Function Exe_GetIniPos(ByRef Exe_Mode As Short) As Boolean
        Dim Dev_Num As Short  'デバイス番号
        Dim Env_Num As Short  '環境設定番号
        Dim Mark_Num As Short  'マーク設定番号
        Dim AxNum As Short  '軸番号
        Dim RMsg As String  '受信メッセージ
        Dim cRtn As Boolean  '戻り値
        Dim IF_IO As Object  'IFの定義

        ' For each device in the mark table, prepares its interface object; for controllers it
        ' also waits until every axis is ready, stores the reported position in ExeIniPos and
        ' clears ExeCPos. Exe_SetIniPos later returns the axes to these positions. Any failure
        ' stops at once with False, leaving the remaining devices unread.
        cRtn = True
        With EnvController
            '指定された数だけ初期位置を取得する
            If ExeMark.Mark_Cnt = 0 Then GoTo Exe_GetIniPos_Main
            For Mark_Num = 1 To ExeMark.Mark_Cnt
                Dev_Num = ExeMark.Mark_Tbl(Mark_Num)  '実行ディバイスの設定
                Env_Num = DeviceList.Dev_Env(Dev_Num)  '環境設定番号の設定
                '使用オブジェクトの変更
                If DeviceList.Dev_IF(Dev_Num) = 1 Then
                    IF_IO = RSobj(DeviceList.Dev_No(Dev_Num))
                    If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_GetIniPos_Main
                ElseIf DeviceList.Dev_IF(Dev_Num) = 2 Then
                    IF_IO = GPobj(DeviceList.Dev_No(Dev_Num))
                    If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_GetIniPos_Main
                ElseIf DeviceList.Dev_IF(Dev_Num) = 3 Then
                    IF_IO = USBobj(DeviceList.Dev_No(Dev_Num))
                    If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_GetIniPos_Main
                ElseIf DeviceList.Dev_IF(Dev_Num) = 4 Then
                    IF_IO = LANobj(DeviceList.Dev_No(Dev_Num))
                    If Set_IO_Ini(IF_IO) = False Then cRtn = False : GoTo Exe_GetIniPos_Main
                Else
                    cRtn = False : GoTo Exe_GetIniPos_Main
                End If
                '制御器用
                If DeviceList.Dev_kind(Dev_Num) = 1 Then
                    '制御器の初期位置も取得する
                    For AxNum = 1 To .AxisNum(Env_Num)
                        ' Type 77 uses its own readiness wait and all other types use Wait_Ready;
                        ' a False from either aborts the whole call.
                        If EnvController.ControllerType(Env_Num) = 77 Then
                            If MarkCtl(Env_Num, AxNum - 1).Wait_Ready_RM102 = False Then
                                cRtn = False : GoTo Exe_GetIniPos_Main
                            End If
                        Else
                            If MarkCtl(Env_Num, AxNum - 1).Wait_Ready = False Then
                                cRtn = False : GoTo Exe_GetIniPos_Main
                            End If
                        End If

                        RMsg = MarkCtl(Env_Num, AxNum - 1).GetPosition()

                        .ExeIniPos(Env_Num, AxNum) = RMsg
                        .ExeCPos(Env_Num, AxNum) = 0  'カレントポイント
                    Next
                End If
            Next
        End With
Exe_GetIniPos_Main:
        Exe_GetIniPos = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 初期位置から現在の位置を差し引き、その量だけ動かす
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: 制御器の移動を行う
    '----------------------------------------------------------------------------------
    Public Function Exe_SetIniPos(ByRef Exe_Mode As Short) As Boolean
        Dim Dev_Num As Short  'デバイス番号
        Dim Env_Num As Short  '環境設定番号
        Dim Mark_Num As Short  'マーク設定番号
        Dim AxNum As Short  '軸番号
        Dim Pitch As Double
        Dim cRMsg As Double  '受信メッセージ
        Dim cRtn As Boolean  '戻り値
        ' Moves each controller axis back to ExeIniPos by the difference from where it is now: at
        ' 130 with a recorded 100 the pitch is -30, and type 76 gets the absolute target 130 - 30
        ' = 100. ExeCPos is cleared afterwards. Unlike Exe_GetIniPos, no interface object is
        ' prepared and no readiness wait is made before reading.
        cRtn = True

        With EnvController
            '指定された数だけ初期位置に戻す
            If ExeMark.Mark_Cnt = 0 Then GoTo Set_IniPos_Main
            For Mark_Num = 1 To ExeMark.Mark_Cnt
                Dev_Num = ExeMark.Mark_Tbl(Mark_Num)  '実行ディバイスの設定
                Env_Num = DeviceList.Dev_Env(Dev_Num)  '環境設定番号の設定
                '制御器用
                If DeviceList.Dev_kind(Dev_Num) = 1 Then
                    For AxNum = 1 To .AxisNum(Env_Num)
                        cRMsg = MarkCtl(Env_Num, AxNum - 1).GetPosition()  '現在のリアルな座標を取得する
                        Pitch = ((cRMsg - .ExeIniPos(Env_Num, AxNum)) * -1)
                        If EnvController.ControllerType(Env_Num) = 76 Then
                            Pitch = MarkCtl(Env_Num, AxNum - 1).CurrentPosition + Pitch
                        End If
                        If MarkCtl(Env_Num, AxNum - 1).Move(Pitch) = False Then
                            cRtn = False : GoTo Set_IniPos_Main
                        End If
                        If EnvController.ControllerType(Env_Num) = 77 Then
                            System.Threading.Thread.Sleep(50)
                            MarkCtl(Env_Num, AxNum - 1).Wait_Ready_RM102()
                        End If

                        .ExeCPos(Env_Num, AxNum) = 0  'カレントポイント

                    Next
                End If

            Next
        End With
Set_IniPos_Main:
        Exe_SetIniPos = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 結果出力先のオープン
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: テキストファイルまたはExcelを開き、タイトル行を出力する
    '----------------------------------------------------------------------------------
    Public Function Open_File() As Boolean
        Dim CellCnt As Short  'セル数
        Dim FileName As String  '出力ファイル名
        Dim TitleStr As String = ""  'タイトル文字列

        ' Opens the result output chosen by OutputFormat (1 text, 2 Excel, 0 none), prepares the
        ' titles and records the start time. It also sets CellNum, which Exe_Mesure needs to write
        ' rows; with format 0 CellNum becomes 0 and nothing is opened.
        Open_File = True
        CellCnt = 0
        On Error GoTo Open_File_Err
        If OutputFormat = 1 Then
            ' An empty file name is replaced, after the user confirms, by SGdata.txt in the
            ' program folder, which is also shown on the main form; Cancel returns False.
            If OutputFile = "" Then
                FileName = My.Application.Info.DirectoryPath & "\SGdata.txt"
                If Language Then
                    If MsgBox("結果出力先のファイル名がありません。" & vbCrLf & "ファイル[" & FileName & "]に出力しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then GoTo Open_File_Err
                    OutputFile = FileName
                    My.Forms.MainForm.TextFile.Text = OutputFile
                Else
                    If MsgBox(My.Resources.str1072 & vbCrLf & My.Resources.str1073 & " [" & FileName & "] ?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then GoTo Open_File_Err
                    OutputFile = FileName
                    My.Forms.MainForm.TextFile.Text = OutputFile
                End If
            End If
            FlNo = FreeFile()
            ' OpenMode.Output creates the file or overwrites an existing one, and the title line
            ' is printed first.
            FileOpen(FlNo, OutputFile, OpenMode.Output)
            CellCnt = Set_TitleData(TitleStr)
            PrintLine(FlNo, TitleStr)
            MeasStartTime = Now
        ElseIf OutputFormat = 2 Then
            If OutputFile = "" Then
                ' For Excel the prompt only confirms writing to a new book; OutputFile stays empty
                ' and ExcelFileName gets a display name instead.
                FileName = "Book*"
                If Language Then
                    If MsgBox("結果出力先のファイル名がありません。" & vbCrLf & "ファイル[" & FileName & "]に出力しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then GoTo Open_File_Err
                Else
                    If MsgBox(My.Resources.str1072 & vbCrLf & My.Resources.str1073 & " [" & FileName & "] ?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Cancel Then GoTo Open_File_Err
                End If
            End If
            ' Result data starts at row 2.
            ExRow = 2
            stdExcel.Exl_ObjectCheck()
            xlApp.Visible = True
            ExcelFileName = OutputFile
            If OutputFile = "" Then
                If Language Then
                    ExcelFileName = "新規ﾌﾞｯｸ"
                Else
                    ExcelFileName = "New book"
                End If
            End If
            ExcelSizeBefore()
            DispSheetCnt = 1
            CellCnt = Set_TitleData(TitleStr)
            ' More than 256 result columns is refused. Set_TitleData stops counting as soon as the
            ' count passes 256, so any value above 256 here means too many.
            If CellCnt > 256 Then
                If Language Then
                    MsgBox("データ数がExcelの列範囲の最大値(256個)を超えています。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1074, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                GoTo Open_File_Err
            End If
            FixedColTCnt = CellCnt
            ResultTCnt = 0
            ReDim DispSheetNoT(DispSheetCnt)
            If ReadyExcelFile() = False Then GoTo Open_File_Err
            MeasStartTime = Now
        End If
        CellNum = CellCnt
        Exit Function

Open_File_Err:
        ' A run-time error or Cancel on a prompt returns False; CellNum then keeps its previous
        ' value.
        Open_File = False
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 結果出力先のクローズ
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: 測定日時を出力し、テキストファイルまたはExcelを閉じる
    '----------------------------------------------------------------------------------
    Public Function Close_File() As Boolean
        Dim wbk As Object  'ワークブック
        Dim WrtStr As String  '書込み文字列

        Close_File = True
        On Error GoTo Close_File_Err
        ' For text output, writes a blank line followed by the date, start time and stop time
        ' lines, then closes the file. For Excel output, writes the titles and, when Excel_Close
        ' is set, closes every open workbook and quits Excel.
        If OutputFormat = 1 Then
            MeasStopTime = Now
            WrtStr = Space(1)
            PrintLine(FlNo, WrtStr)
            If Language Then
                WrtStr = "測定日:" & CStr(Today)
                PrintLine(FlNo, WrtStr)
                WrtStr = "測定開始時間:" & CStr(MeasStartTime)
                PrintLine(FlNo, WrtStr)
                WrtStr = "測定終了時間:" & CStr(MeasStopTime)
                PrintLine(FlNo, WrtStr)
            Else
                WrtStr = My.Resources.str1075 & ":" & CStr(Today)
                PrintLine(FlNo, WrtStr)
                WrtStr = My.Resources.str1076 & ":" & CStr(MeasStartTime)
                PrintLine(FlNo, WrtStr)
                WrtStr = My.Resources.str1077 & ":" & CStr(MeasStopTime)
                PrintLine(FlNo, WrtStr)
            End If
            FileClose(FlNo)
        ElseIf OutputFormat = 2 Then
            Comment = ""
            MeasStopTime = Now
            MeasDiffTime = MeasStopTime - MeasStartTime
            DispTitleInExcel()
            ExcelSizeAfter()
            ' With Excel_CloseMsg set, Close and Quit are called without arguments, so Excel
            ' itself asks about unsaved changes. Otherwise every workbook is saved and alerts are
            ' turned off before quitting. This applies to all workbooks open in that Excel
            ' instance, not only the result book.
            If Excel_Close Then
                For Each wbk In xlApp.workbooks
                    If Excel_CloseMsg Then
                        wbk.Close()
                    Else
                        wbk.Close(savechanges:=True)
                    End If
                Next
                If Excel_CloseMsg Then
                    xlApp.Quit()
                Else
                    xlApp.DisplayAlerts = False
                    xlApp.Quit()
                End If
            End If
            Exl_ObjNothing()
        End If
        Exit Function

Close_File_Err:
        Close_File = False
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : タイトルデータの作成
    ' 返り値 : セル数
    ' 機能説明: 出力形式に合わせて結果出力のタイトルを作成する
    '----------------------------------------------------------------------------------
    Public Function Set_TitleData(ByRef tData As String) As Short
        Dim CellCnt As Short  'セル数
        Dim DevNum As Short  'デバイス番号
        Dim DivNum As Short  'データ分割数
        Dim EnvNum As Short  '環境設定番号
        Dim DevCnt As Short  '実行リストカウンタ
        Dim AxCnt As Short  '軸カウンタ
        Dim DivCnt As Short  '分割カウンタ

        ' Builds the column titles and returns the number of result cells, which sizes every row
        ' written later; only the measurement list ExeProc(2) is used. Time_Write adds one cell,
        ' each connected controller axis one in ExeTurn order, each instrument or luminance meter
        ' Data_Div cells (at least 1), and each kind 3 device one. With time on, two connected
        ' axes and Data_Div 3, the count is 1 + 2 + 3 = 6.
        On Error GoTo Set_TitleData_Err
        ' OutputFormat 0 returns the default 0.
        If OutputFormat = 0 Then Exit Function
        Set_TitleData = 0
        CellCnt = 0
        If Time_Write Then
            CellCnt = CellCnt + 1
            If Language Then
                If OutputFormat = 1 Then
                    tData = "経過時間(s)" & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ReDim Preserve FixedColT(CellCnt)
                    FixedColT(CellCnt) = "経過時間(s)"
                End If
            ElseIf OutputFormat = 1 Then
                tData = My.Resources.str1106 & Text_SEPARATOR & Space(1)
            ElseIf OutputFormat = 2 Then
                ReDim Preserve FixedColT(CellCnt)
                FixedColT(CellCnt) = My.Resources.str1106
            End If
        End If
        For DevCnt = 1 To ExeProc(2).Exe_Cnt
            DevNum = ExeProc(2).Exe_Tbl(DevCnt)
            EnvNum = DeviceList.Dev_Env(DevNum)
            If DeviceList.Dev_kind(DevNum) = 1 Then  '制御器
                For AxCnt = 1 To EnvController.AxisNum(EnvNum)
                    If EnvController.Connect(EnvNum, EnvController.ExeTurn(EnvNum, AxCnt)) Then
                        CellCnt = CellCnt + 1
                        ' Passing 256 returns the count immediately so Open_File can reject it;
                        ' the titles are then incomplete.
                        If CellCnt > 256 Then Set_TitleData = CellCnt : Exit Function
                        If OutputFormat = 1 Then
                            tData = tData & DeviceList.Dev_Name(DevNum) & ":" & EnvController.AxisName(EnvNum, EnvController.ExeTurn(EnvNum, AxCnt)) & Text_SEPARATOR & Space(1)
                        ElseIf OutputFormat = 2 Then
                            ReDim Preserve FixedColT(CellCnt)
                            FixedColT(CellCnt) = DeviceList.Dev_Name(DevNum) & ":" & EnvController.AxisName(EnvNum, EnvController.ExeTurn(EnvNum, AxCnt))
                        End If
                    End If
                Next
            ElseIf DeviceList.Dev_kind(DevNum) = 2 Then  '計測器
                ' In text mode a divided instrument still gets a single title; only Excel gets one
                ' title per part, named Device:Data1, Device:Data2 and so on.
                DivNum = EnvKeisoku.Data_Div(EnvNum)
                If DivNum <= 1 Then
                    CellCnt = CellCnt + 1
                    DivNum = 1
                    If CellCnt > 256 Then Set_TitleData = CellCnt : Exit Function
                Else
                    CellCnt = CellCnt + DivNum
                End If
                If OutputFormat = 1 Then
                    tData = tData & DeviceList.Dev_Name(DevNum) & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ReDim Preserve FixedColT(CellCnt)
                    For DivCnt = 1 To DivNum
                        ' CellCnt has already advanced by DivNum, so CellCnt - DivNum + DivCnt
                        ' fills exactly the slots just added: with CellCnt 6 and DivNum 3 these
                        ' are 4, 5 and 6.
                        FixedColT(CellCnt - DivNum + DivCnt) = DeviceList.Dev_Name(DevNum) & ":Data" & CStr(DivCnt)
                    Next
                End If
            ElseIf DeviceList.Dev_kind(DevNum) = 3 Then  '制御器
                CellCnt = CellCnt + 1
                If CellCnt > 256 Then Set_TitleData = CellCnt : Exit Function
                If OutputFormat = 1 Then
                    tData = tData & DeviceList.Dev_Name(DevNum) & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ReDim Preserve FixedColT(CellCnt)
                    FixedColT(CellCnt) = DeviceList.Dev_Name(DevNum)
                End If
            ElseIf DeviceList.Dev_kind(DevNum) = 4 Then  '輝度計
                DivNum = EnvKeisoku.Data_Div(EnvNum)
                If DivNum <= 1 Then
                    CellCnt = CellCnt + 1
                    DivNum = 1
                    If CellCnt > 256 Then Set_TitleData = CellCnt : Exit Function
                Else
                    CellCnt = CellCnt + DivNum
                End If
                If OutputFormat = 1 Then
                    tData = tData & DeviceList.Dev_Name(DevNum) & Text_SEPARATOR & Space(1)
                ElseIf OutputFormat = 2 Then
                    ReDim Preserve FixedColT(CellCnt)
                    For DivCnt = 1 To DivNum
                        FixedColT(CellCnt - DivNum + DivCnt) = DeviceList.Dev_Name(DevNum) & ":Data" & CStr(DivCnt)
                    Next
                End If
            End If
        Next
        Set_TitleData = CellCnt
        Exit Function

Set_TitleData_Err:
        ' Errors give 0, which makes every later Set_WrtData call fail.
        Set_TitleData = 0
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 結果データの書込み
    ' 返り値 : 結果(True:OK, False:NG)
    ' 機能説明: 各機器の結果を出力形式に合わせて書き込む
    '----------------------------------------------------------------------------------
    Public Function Set_WrtData(ByRef CellCnt As Short, ByRef tData As String) As Boolean
        Dim CellIdx As Short  'セル位置
        Dim DevNum As Short  'デバイス番号
        Dim DivNum As Short  'データ分割数
        Dim EnvNum As Short  '環境設定番号
        Dim WrtData() As String = Nothing  '書込みデータ
        Dim DmyData() As String
        Dim DevCnt As Short  '実行リストカウンタ
        Dim AxCnt As Short  '軸カウンタ
        Dim DivCnt As Short  '分割カウンタ
        Dim ColNum As Short  '列番号

        ' Writes one row in the same cell order as Set_TitleData, using the CellCnt from
        ' Open_File. tData is a text prefix that is extended and then cleared after printing. The
        ' counter on the main form is updated before anything else, even when no output format is
        ' selected.
        Set_WrtData = True
        On Error GoTo Set_WrtData_Err
        DspMesCnt = DspMesCnt + 1
        My.Forms.MainForm.LabelMesCnt.Text = CStr(DspMesCnt)
        If OutputFormat = 0 Then Exit Function
        ' A cell count below 1 fails the call.
        If CellCnt < 1 Then GoTo Set_WrtData_Err
        If OutputFormat = 1 Then
        ElseIf OutputFormat = 2 Then
            ReDim WrtData(CellCnt - 1)
            CellIdx = 0
        Else
            Exit Function
        End If
        Set_WrtData = True
        ' Elapsed seconds come from DateAndTime.Timer, which counts from midnight, and are rounded
        ' to 0.1 s. A negative difference means midnight has passed, so 86400 is added: a start of
        ' 86390 and a reading of 15 give 25 s.
        If Time_Write Then
            If Timer_Flg Then
                Timer_Flg = False
                Time_Total = 0
                Time_Start = DateAndTime.Timer
            End If
            Time_Total = DateAndTime.Timer - Time_Start
            If Time_Total < 0 Then Time_Total = Time_Total + 86400
            If OutputFormat = 1 Then
                tData = tData & CStr(Math.Round(Time_Total, 1)) & Text_SEPARATOR
                ' Text fields are padded to fixed widths, and column n ends at Text_SpaceNum times
                ' n characters. With Text_SpaceNum 12 the time field fills 12, and the first
                ' device's field ends at 24.
                If Len(tData) < Text_SpaceNum Then
                    tData = tData & Space(Text_SpaceNum - Len(tData))
                End If
            ElseIf OutputFormat = 2 Then
                WrtData(CellIdx) = CStr(Math.Round(Time_Total, 1))
                CellIdx = CellIdx + 1
            End If
        End If
        For DevCnt = 1 To ExeProc(2).Exe_Cnt
            ' Guards the Excel array before each device. An index past CellCnt - 1 reached inside
            ' a device raises an error, which the handler turns into False.
            If CellIdx > CellCnt - 1 Then Set_WrtData = False : Exit Function
            DevNum = ExeProc(2).Exe_Tbl(DevCnt)
            EnvNum = DeviceList.Dev_Env(DevNum)
            ColNum = DevCnt
            ' ColNum counts devices, not cells, and is shifted by one when a time column is
            ' present.
            If Time_Write Then ColNum = DevCnt + 1
            If DeviceList.Dev_kind(DevNum) = 1 Then  '制御器
                For AxCnt = 1 To EnvController.AxisNum(EnvNum)
                    If EnvController.Connect(EnvNum, EnvController.ExeTurn(EnvNum, AxCnt)) Then
                        If OutputFormat = 1 Then
                            ' Each value is the CurrentPosition of the axis object at ExeTurn - 1,
                            ' so the order matches the titles.
                            tData = tData & CStr(MarkCtl(EnvNum, EnvController.ExeTurn(EnvNum, AxCnt) - 1).CurrentPosition) & Text_SEPARATOR
                            ' Each further axis of a controller adds one more width: with width
                            ' 12, axis 2 of the device at ColNum 2 ends at 12 × 2 + 12 × 1 = 36.
                            ' No padding is added when the line is already longer than the target.
                            If Len(tData) < Text_SpaceNum * ColNum + Text_SpaceNum * (AxCnt - 1) Then
                                tData = tData & Space(Text_SpaceNum * ColNum + Text_SpaceNum * (AxCnt - 1) - Len(tData))
                            End If
                        ElseIf OutputFormat = 2 Then
                            WrtData(CellIdx) = CStr(MarkCtl(EnvNum, EnvController.ExeTurn(EnvNum, AxCnt) - 1).CurrentPosition)
                            CellIdx = CellIdx + 1
                        End If
                    End If
                Next
            ElseIf DeviceList.Dev_kind(DevNum) = 2 Then  '計測器
                DivNum = EnvKeisoku.Data_Div(EnvNum)
                If DivNum <= 1 Then DivNum = 1
                If OutputFormat = 1 Then
                    ' Edit_Enable takes a 1-based substring of Red_Str starting at Edit_Start for
                    ' Edit_Length characters: Start 3 and Length 4 on "AB1234CD" give "1234".
                    If EnvKeisoku.Edit_Enable(EnvNum) = False Then
                        tData = tData & EnvKeisoku.Red_Str(EnvNum) & Text_SEPARATOR
                    Else
                        tData = tData & Mid(EnvKeisoku.Red_Str(EnvNum), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum)) & Text_SEPARATOR
                    End If
                    If Len(tData) < Text_SpaceNum * ColNum Then
                        tData = tData & Space(Text_SpaceNum * ColNum - Len(tData))
                    End If
                ElseIf OutputFormat = 2 Then
                    For DivCnt = 1 To DivNum
                        If EnvKeisoku.Edit_Enable(EnvNum) = False Then
                            ' Data_Div 0 writes Red_Str whole. Data_Div 1 or more splits it with
                            ' Get_DivData by Sep_Str, takes part DivCnt, and then applies the Edit
                            ' substring to that part when enabled.
                            If EnvKeisoku.Data_Div(EnvNum) = 0 Then
                                WrtData(CellIdx) = EnvKeisoku.Red_Str(EnvNum)
                            Else
                                WrtData(CellIdx) = Get_DivData(EnvKeisoku.Red_Str(EnvNum), DivCnt, EnvKeisoku.Sep_Str(EnvNum))
                            End If
                        ElseIf EnvKeisoku.Data_Div(EnvNum) = 0 Then
                            WrtData(CellIdx) = Mid(EnvKeisoku.Red_Str(EnvNum), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                        Else
                            WrtData(CellIdx) = Mid(Get_DivData(EnvKeisoku.Red_Str(EnvNum), DivCnt, EnvKeisoku.Sep_Str(EnvNum)), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                        End If
                        CellIdx = CellIdx + 1
                    Next
                End If
            ElseIf DeviceList.Dev_kind(DevNum) = 3 Then  '制御器
                If OutputFormat = 1 Then
                    ' Kind 3 devices record the control string that was sent, not any reply.
                    tData = tData & EnvSeigyo.Wrt_Str(EnvNum) & Text_SEPARATOR
                    If Len(tData) < Text_SpaceNum * ColNum Then
                        tData = tData & Space(Text_SpaceNum * ColNum - Len(tData))
                    End If
                ElseIf OutputFormat = 2 Then
                    WrtData(CellIdx) = EnvSeigyo.Wrt_Str(EnvNum)
                    CellIdx = CellIdx + 1
                End If
            ElseIf DeviceList.Dev_kind(DevNum) = 4 Then  '輝度計
                DivNum = EnvKeisoku.Data_Div(EnvNum)
                If DivNum <= 1 Then DivNum = 1
                If OutputFormat = 1 Then
                    If EnvKeisoku.Edit_Enable(EnvNum) = False Then
                        tData = tData & EnvKeisoku.Red_Str(EnvNum) & Text_SEPARATOR
                    Else
                        tData = tData & Mid(EnvKeisoku.Red_Str(EnvNum), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum)) & Text_SEPARATOR
                    End If
                    If Len(tData) < Text_SpaceNum * ColNum Then
                        tData = tData & Space(Text_SpaceNum * ColNum - Len(tData))
                    End If
                ElseIf OutputFormat = 2 Then
                    For DivCnt = 1 To DivNum
                        If EnvKeisoku.Edit_Enable(EnvNum) = False Then
                            If EnvKeisoku.Data_Div(EnvNum) = 0 Then
                                WrtData(CellIdx) = EnvKeisoku.Red_Str(EnvNum)
                            Else
                                WrtData(CellIdx) = Get_DivData(EnvKeisoku.Red_Str(EnvNum), DivCnt, EnvKeisoku.Sep_Str(EnvNum))
                            End If
                        ElseIf EnvKeisoku.Data_Div(EnvNum) = 0 Then
                            WrtData(CellIdx) = Mid(EnvKeisoku.Red_Str(EnvNum), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                        Else
                            WrtData(CellIdx) = Mid(Get_DivData(EnvKeisoku.Red_Str(EnvNum), DivCnt, EnvKeisoku.Sep_Str(EnvNum)), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                        End If
                        CellIdx = CellIdx + 1
                    Next
                End If
            End If
        Next
        ' Text rows are printed and tData is cleared for the next row. Excel rows go to row ExRow
        ' through DispResultInExcel, and only when that succeeds is the sheet scrolled and ExRow
        ' advanced.
        If OutputFormat = 1 Then
            PrintLine(FlNo, tData)
            tData = ""
        ElseIf OutputFormat = 2 Then
            ReDim DmyData(0)
            If DispResultInExcel(0, ExRow, WrtData, DmyData, False) = False Then Set_WrtData = False : Exit Function
            ExcelScroll(ExRow)
            ExRow = ExRow + 1
        End If
        Exit Function

Set_WrtData_Err:
        Set_WrtData = False
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 前の制御器の実行マーク確認
    ' 返り値 : 結果(True:実行中の制御器あり, False:なし)
    ' 機能説明: 実行リストで指定位置より前の制御器に実行マークがあるか調べる
    '----------------------------------------------------------------------------------
    Private Function CheckBeforeMarkList(ByRef Idx As Short) As Boolean
        Dim DevNum As Short  'デバイス番号
        Dim Cnt As Short  'カウンタ
        Dim cRtn As Boolean  '戻り値
        ' Looks only at entries before Idx in ExeProc(2), whatever list Exe_Mesure is running, and
        ' returns True if any of them is a controller that is still marked. Idx 1 has no
        ' predecessors and gives False.
        cRtn = False

        For Cnt = 1 To Idx - 1
            DevNum = ExeProc(2).Exe_Tbl(Cnt)
            If DeviceList.Dev_kind(DevNum) = 1 Then
                If Get_MarkStat(DevNum) Then cRtn = True : Exit For
            End If
        Next
        CheckBeforeMarkList = cRtn
    End Function
    '----------------------------------------------------------------------------------
    ' 機能   : 前の制御器の実行マーク設定
    ' 返り値 : なし
    ' 機能説明: 実行リストで指定位置より前の制御器に実行マークを設定する
    '----------------------------------------------------------------------------------
    Private Sub SetBeforeMarkList(ByRef Idx As Short)
        Dim DevNum As Short  'デバイス番号
        Dim Cnt As Short  'カウンタ

        ' Marks every controller before Idx in ExeProc(2) again, so after a later controller steps
        ' the earlier, inner ones run their positions once more.
        For Cnt = 1 To Idx - 1
            DevNum = ExeProc(2).Exe_Tbl(Cnt)
            If DeviceList.Dev_kind(DevNum) = 1 Then
                Set_MarkList(DevNum, True)
            End If
        Next
    End Sub
End Module
