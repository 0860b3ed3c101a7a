' Polls a motion stage controller over IOobj with commands built by SGobj(EnvNo): it waits for the
' current axis to stop, checks the controller model and mode, and reports position display as
' done. Wait_Stop_PGC and Get_GIP101Mode each share one pattern: build a command string, write it,
' read a reply, strip its delimiter, then parse it. Any empty command or failed write or read
' jumps to a label that returns False. Wait_Stop_PGC clears Wait_Flg on every path past
' Check_Wait, and Get_GIP101Mode clears Acc_Flg on every path past Check_2Acc.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class AxisCtlClass


    '----------------------------------------------------------------------------------------------------
    '   キー入力禁止停止命令発出
    '   [IN]        なし
    '   [OUT]       True    : OK
    '               False   : Error
    '   [備考]      入力解除はしない
    '----------------------------------------------------------------------------------------------------
    '
    Public Function Wait_Stop_PGC() As Boolean

        Dim commandLog As String
        Dim cmdStop As String
        Dim cmd As String
        Dim res As String
        Dim flg As Boolean
        Dim stoptimeout As Single      '停止判定タイムアウト時間
        Dim ini As Single
        Dim lngstartdate As Object
        Dim Answer As Short

        ' The result starts as True, so an early exit through Check_Wait or a zero timeout reports
        ' success. The early Check_Wait exit leaves Wait_Flg unchanged.
        Wait_Stop_PGC = True

        Do While True

            If Not Check_Wait() Then
                Exit Function
            End If

            stoptimeout = EnvController.StopTimeOut(EnvNo)
            ' A stop timeout of zero or less skips polling completely, clears Wait_Flg and returns
            ' True.
            If stoptimeout <= 0.0# Then
                Exit Do
            End If

            ' The start time of day and the start date are saved together, presumably so that
            ' Check_Timer can measure stoptimeout across midnight.
            ini = VB.Timer()
            lngstartdate = Today

            Do While True
                ' DoEvents lets the UI run so that Move_Stop_Flg can be set while this loop polls.
                System.Windows.Forms.Application.DoEvents()
                If Move_Stop_Flg Then
                    ' After the emergency stop, the code leaves both loops and returns True, not
                    ' False.
                    StopStageEmergency()
                    Exit Do
                End If

                '2009.02 DCOMエラー対策
                commandLog = SGobj(EnvNo).StatusQ()

                ' The first exchange reads the current position; the second exchange, below, reads
                ' the motion status.
                If commandLog = "" Then
                    GoTo Waitstopno
                End If

                '2009.02 DCOMエラー対策
                If IOobj.SGIOWrite(commandLog) = False Then
                    GoTo Waitstopno
                End If

                'DEBUG
                If Interface_Renamed = 3 Then
                    ' When Interface_Renamed is 3, each write and read is spaced by
                    ' WAIT_USB_STOPLISTEN. After each read, SG_USBStopListen is called with
                    ' IOobj.ID - 1, and a failure there is treated like a failed read.
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                'GetCommand発効
                cmdStop = ""
                '2009.02 DCOMエラー対策
                If IOobj.SGIORead(cmdStop) = False Then
                    GoTo Waitstopno
                End If

                'DEBUG
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    '2009.02 DCOMエラー対策
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Waitstopno
                    End If
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                If Not cmdStop = "" Then
                    cmd = cmdStop
                    Call DelDelimiter(cmd, cmdStop)
                    ' AxisNo 0 stores the reply through Set_CposAll; any other axis uses Set_Cpos.
                    If AxisNo = 0 Then
                        Call Set_CposAll(cmdStop, True, True)
                    Else
                        Call Set_Cpos(cmdStop, True, True)
                    End If
                End If

                '------------------ここからステージ---------------------
                '2009.02 DCOMエラー対策
                commandLog = SGobj(EnvNo).Status3()

                If commandLog = "" Then
                    GoTo Waitstopno
                End If

                '2009.02 DCOMエラー対策
                If IOobj.SGIOWrite(commandLog) = False Then
                    GoTo Waitstopno
                End If

                'DEBUG
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                'GetCommand発効
                cmdStop = ""
                '2009.02 DCOMエラー対策
                If IOobj.SGIORead(cmdStop) = False Then
                    GoTo Waitstopno
                End If

                'DEBUG
                If Interface_Renamed = 3 Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    '2009.02 DCOMエラー対策
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                        GoTo Waitstopno
                    End If
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If

                '2009/9/3 >>
                If Not cmdStop = "" Then
                    cmd = cmdStop
                    Call DelDelimiter(cmd, cmdStop)
                    ' The stage status is taken as a hex string and upper-cased; for example, "41"
                    ' becomes &H41.
                    res = VB.UCase(SGobj(EnvNo).Get_Stage_Status(cmdStop, AxisNo))
                    ' An empty status, or text that does not parse as hex, sets flg and returns
                    ' False through Waitstopno.
                    If res = "" Or VB.IsNumeric("&H" & res) = False Then
                        flg = True
                        GoTo Waitstopno                       'Timeout 又はステージからのレスポンスエラー
                    End If

                    Answer = CShort("&H" & res)
                    ' Bits &H40, &H20 and &H80 each mean the axis is still busy. For example, &H41
                    ' has &H40 set, so flg is True; &H05 has none of them, so flg is False.
                    If (Answer And &H40) = &H40 Then        '実行中
                        flg = True
                    ElseIf (Answer And &H20) = &H20 Then    'リミット信号入力中の動作指令か？
                        flg = True
                    ElseIf (Answer And &H80) = &H80 Then    '原点復帰実行中か？('98/8/7)
                        flg = True
                    Else
                        flg = False
                    End If

                    If flg = False Then
                        Wait_Stop_PGC = True
                        Exit Do
                    End If
                    Exit Do
                End If
                '2009/9/3 <<

                If Check_Timer(lngstartdate, ini, stoptimeout) Then
                    GoTo Waitstopno
                End If

            Loop

            Exit Do

' This shared failure exit clears Wait_Flg and returns False.
Waitstopno:

            Wait_Flg = False
            Wait_Stop_PGC = False
            Exit Function

        Loop

        ' The normal exit: the loop is left by a stop, by a parsed status, or by a zero timeout.
        Wait_Flg = False


    End Function

    '----------------------------------------------------------------------------------------------------
    '   コマンドモード取得(GIP101B確認)
    '   [IN]        なし
    '   [OUT]       True    : OK
    '               False   : Error
    '   [備考]      GIP101Bに対してコマンドモードに切り替えないとACC出力されない
    '               なのでGIP101であれば切り替える
    '----------------------------------------------------------------------------------------------------
    '
    '
    Public Function Get_GIP101Mode() As Boolean

        Dim commandLog As String        ' 送信コマンド
        Dim Response As String
        Dim ResponseV As Double
        Dim ResponseS As String


        ' An early exit through Check_2Acc returns True and leaves Acc_Flg unchanged.
        Get_GIP101Mode = True

        Do While True

            If Not Check_2Acc() Then
                Exit Function
            End If

            '2009.02 DCOMエラー対策
            commandLog = SGobj(EnvNo).InsideInformation("N")

            ' First query, "N": the reply is compared with the model name "GIP-101B".
            If commandLog = "" Then
                GoTo ModeGNo
            End If

            '2009.02 DCOMエラー対策
            If IOobj.SGIOWrite(commandLog) = False Then
                GoTo ModeGNo
            End If

            Response = ""
            '2009.02 DCOMエラー対策
            If IOobj.SGIORead(Response) = False Then
                GoTo ModeGNo
            End If

            If Not Response = "" Then
                ResponseS = Response
                Call DelDelimiter(ResponseS, Response)

                ' Any other non-empty model name returns True straight away. An empty reply falls
                ' through to the "R" mode query.
                If Not Response = "GIP-101B" Then
                    'GIP-101Bではない
                    Acc_Flg = False
                    Get_GIP101Mode = True
                    Exit Do
                End If
            End If

            '2009.02 DCOMエラー対策
            commandLog = SGobj(EnvNo).InsideInformation("R")

            If commandLog = "" Then
                GoTo ModeGNo
            End If

            '2009.02 DCOMエラー対策
            If IOobj.SGIOWrite(commandLog) = False Then
                GoTo ModeGNo
            End If

            Response = ""
            '2009.02 DCOMエラー対策
            If IOobj.SGIORead(Response) = False Then
                GoTo ModeGNo
            End If


            ' An empty "R" reply leaves the result as True.
            If Not Response = "" Then
                ResponseS = Response
                Call DelDelimiter(ResponseS, Response)
                ' Spaces are removed before the reply is parsed; for example, " 0 " becomes "0".
                ResponseS = Response.Replace(" ", "")
                Response = ResponseS
                ResponseV = VB.Val(Response)

                ' Under Option Strict Off, the string is converted to a number for this
                ' comparison. So "0" means command mode and returns True, while "1" means ACC mode
                ' and returns False.
                If Response = 0 Then
                    'コマンドモード
                    Get_GIP101Mode = True
                Else
                    'ACCモード
                    Get_GIP101Mode = False
                End If

            End If


            ' Acc_Flg is cleared on every exit after Check_2Acc, whatever the mode turns out to
            ' be.
            Acc_Flg = False
            Exit Function

ModeGNo:

            ' A failed command build, write or read returns False.
            Get_GIP101Mode = False
            Acc_Flg = False
            Exit Function


        Loop

    End Function

    '-----------------------------------------------------------------
    '   連続的位置検出(リアルタイムでの位置表示)
    '   True : 正常終了
    '   False: エラー終了
    '-----------------------------------------------------------------
    '
    '               '2003/10/28
    Public Function Dsp_Pos_FC(Optional ByVal Interval As Integer = 30) As Boolean

        Dim strCpos As String
        Dim strCposStop As String

        strCpos = ""
        strCposStop = ""

        ' The function returns True without sending any command or reading Interval.
        Dsp_Pos_FC = True

    End Function

End Class
