' Sends stop, free/hold and jog commands for one stage axis and confirms that each one was
' accepted. Each method asks the driver object SGobj(EnvNo) to build a command string and writes
' it through IOobj. When AnsMode is on, it then reads a reply that must contain "OK" in any letter
' case. On interface 3, writes and reads are padded with WAIT_USB_STOPLISTEN sleeps and an
' SG_USBStopListen call, and FC911 markers on interface 2 get fixed extra sleeps. After the
' command the methods wait through Wait_Ready, and Wait_Stop where used, then clear Acc_Flg; a
' failed step jumps to ErrorHandler and returns False.
Option Strict Off
Option Explicit On

Imports System.Threading

Partial Friend Class AxisCtlClass
	'データを入力するクラス
    Public Function StopStage() As Boolean
        'UPGRADE_WARNING: オブジェクト StopStage の既定のプロパティを解決できませんでした。 詳細について次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: オブジェクト EVRAVIO の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim returnstring As String
        ' The result starts as True, so an Exit Function before the command is sent reports
        ' success; only the ErrorHandler path returns False.
        StopStage = True
        Dim buf As String = ""
        ' Marker types 12, 13, 14, 31 to 34 and FC911 skip the Check_2Acc test; for other types, a
        ' False from Check_2Acc leaves at once, sending nothing and still returning True.
        If MarkType <> 12 And MarkType <> 13 And MarkType <> 14 And MarkType <> 33 And MarkType <> 31 And MarkType <> 32 And MarkType <> 34 And MarkType <> MARK_FC911 Then
            If Check_2Acc() = False Then Exit Function
        End If

        'ストップコマンドの送信
        If Check_OPT_Dev(MarkType) Then
            ' For OPT devices the driver takes a second axis argument: GrpNo for marker types 52
            ' and 53, otherwise AxisNo again, so a type-52 stage with AxisNo 1 and GrpNo 3 gets
            ' StopStage(1, 3).
            Dim WAxisNo As Short
            If MarkType = 52 Or MarkType = 53 Then
                WAxisNo = GrpNo
            Else
                WAxisNo = AxisNo
            End If
            'UPGRADE_WARNING: オブジェクト SGobj() の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            returnstring = SGobj(EnvNo).StopStage(AxisNo, WAxisNo)

        ElseIf MarkType = MARK_FC911 Then
            ' FC911 is reached through a cast because its StopStage takes only the axis number.
            returnstring = CType(SGobj(EnvNo), FC911).StopStage(AxisNo)
        Else
            'UPGRADE_WARNING: オブジェクト SGobj() の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            returnstring = SGobj(EnvNo).StopStage(AxisNo)
        End If

        ' An empty string from the driver means no command was built, and it is treated as a
        ' failure without writing anything to the port.
        If returnstring = "" Then
            GoTo ErrorHandler
        Else
            'ストップコマンドが受け入れられたかチェック
            If IOobj.SGIOWrite(returnstring) = False Then GoTo ErrorHandler
        End If

        ' On interface 3 a WAIT_USB_STOPLISTEN pause separates the write from the reply read, and
        ' two more such pauses bracket the SG_USBStopListen call on IOobj.ID - 1 below.
        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
        If AnsMode = True Then
            '            プログラム応答読み取り
            If IOobj.SGIORead(buf) = False Then GoTo ErrorHandler
            If Interface_Renamed = 3 Then
                Thread.Sleep(WAIT_USB_STOPLISTEN)

                'add 2005/06/18 USB強制書き込み
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrorHandler
                Thread.Sleep(WAIT_USB_STOPLISTEN)

            End If

            ' UCase makes the match case-blind, so replies containing "ok" or "Ok" pass; InStr
            ' returns 0 when "OK" is absent, and such a reply is treated as refused.
            If InStr(1, UCase(buf), "OK") = 0 Then GoTo ErrorHandler
        End If

        '*01* 2004/10/29 スリープするように変更
        If MarkType = MARK_FC911 Then
            ' FC911 on interface 2 pauses 50 ms after the stop command before Wait_Ready is
            ' polled.
            If Interface_Renamed = 2 Then
                'add 2005/06/30 USBでストップ後待つ
                System.Threading.Thread.Sleep(50)
            End If
        End If

        '         ステージレディになる迄待機する
        If Wait_Ready() = False Then GoTo ErrorHandler

        'add 2005/09/08
        If Check_OPT_Dev(MarkType) = False Then
            '        'ストップ完了になる迄待機する
            If Wait_Stop() = False Then GoTo ErrorHandler
        End If

        ' Both flags are cleared on success and again in ErrorHandler, so any run that gets past
        ' the Check_2Acc test leaves them False.
        Acc_Flg = False
        Move_Stop_Flg = False

        Exit Function

ErrorHandler:
        Acc_Flg = False
        StopStage = False
        Move_Stop_Flg = False
    End Function
    '       :    動作内容    :マーカをフリーの状態にする
    '       :    I/O Details :ｲﾝﾌﾟｯﾄ    :   'x' 軸番号 1or2
    '       :                              'Mode'モード(True:Hold,False:Free)
    '       :                :ｱｳﾄﾌﾟｯﾄ   :   None
    '       :    制約条件    :   None
    Public Function FreeHold(ByRef Mode As Boolean) As Boolean
        'UPGRADE_WARNING: オブジェクト FreeHold の既定のプロパティを解決できませんでした。 詳細について次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: オブジェクト EVRAVIO の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim returnstring As String

        ' A False from Check_2Acc returns True without sending anything, as in StopStage, but here
        ' the check applies to every marker type. Mode is handed to the driver unchanged.
        FreeHold = True

        Dim buf As String = ""

        '軸が動作出来る状態をチェック
        If Check_2Acc() = False Then Exit Function
        '        'レディ状態になる迄待機する
        If Wait_Ready() = False Then GoTo ErrorHandler
        ' Wait_Ready runs before the command is built, so the mode is only changed once the stage
        ' reports ready; FC911 goes through a cast to its own FreeHold.
        If MarkType = MARK_FC911 Then
            returnstring = CType(SGobj(EnvNo), FC911).FreeHold(AxisNo, Mode)
        Else
            'モードコマンドの送信
            'UPGRADE_WARNING: オブジェクト SGobj() の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            returnstring = SGobj(EnvNo).FreeHold(AxisNo, Mode)
        End If

        If returnstring = "" Then
            GoTo ErrorHandler
        Else
            'ドライブコマンドが受け入れられたかチェック
            If IOobj.SGIOWrite(returnstring) = False Then GoTo ErrorHandler
        End If

        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
        If AnsMode = True Then
            'プログラム応答読み取り
            If IOobj.SGIORead(buf) = False Then GoTo ErrorHandler
            If Interface_Renamed = 3 Then
                Thread.Sleep(WAIT_USB_STOPLISTEN)

                'add 2005/06/18 USB強制書き込み
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrorHandler
                Thread.Sleep(WAIT_USB_STOPLISTEN)

            End If

            If InStr(1, UCase(buf), "OK") = 0 Then GoTo ErrorHandler
        End If
        '        '         ステージレディになる迄待機する
        If Wait_Ready() = False Then GoTo ErrorHandler
        ' A second Wait_Ready after the command means the method returns only when the stage is
        ' ready again; unlike StopStage there is no Wait_Stop, and Move_Stop_Flg is left as it
        ' was.
        Acc_Flg = False

        Exit Function

ErrorHandler:
        Acc_Flg = False
        FreeHold = False

    End Function
    '       :    機能        :   マーカを移動させる。
    '       :    I/O Details :   ｲﾝﾌﾟｯﾄ    :   'x' 軸番号 1or2
    '       :                              'Dir'方向 True:＋方向 False:-方向
    '       :               ｱｳﾄﾌﾟｯﾄ    :   None
    '       :    制約条件    :   None
    Public Function JogDrive(ByRef Dir_Renamed As Boolean) As Boolean
        'UPGRADE_WARNING: オブジェクト JogDrive の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: オブジェクト EVRAVIO の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim returnstring As String

        ' Returns True even when Check_2Acc fails, since that exit happens before anything is
        ' sent.
        JogDrive = True

        Dim buf As String = ""

        '軸が動作出来る状態をチェック
        If Check_2Acc() = False Then Exit Function
        'add 2005/06/30 USBでストップ後待つ
        If MarkType = MARK_FC911 Then
            ' FC911 on interface 2 sleeps 100 ms before Wait_Ready is polled.
            If Interface_Renamed = 2 Then
                System.Threading.Thread.Sleep(100)
            End If
        End If

        'レディ状態になる迄待機する
        If Wait_Ready() = False Then GoTo ErrorHandler

        If MarkType = MARK_FC911 Then
            ' The FC911 Jog call takes a third argument, fixed at True here; other drivers get
            ' only the axis and the direction, True for plus and False for minus.
            returnstring = CType(SGobj(EnvNo), FC911).Jog(AxisNo, Dir_Renamed, True)
        Else
            'ドライブコマンドの送信
            'UPGRADE_WARNING: オブジェクト SGobj() の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            returnstring = SGobj(EnvNo).Jog(AxisNo, Dir_Renamed)
        End If
        If returnstring = "" Then
            GoTo ErrorHandler
        Else
            'ドライブコマンドが受け入れられたかチェック
            If IOobj.SGIOWrite(returnstring) = False Then GoTo ErrorHandler
        End If

        If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
        If AnsMode = True Then
            'プログラム応答読み取り
            If IOobj.SGIORead(buf) = False Then GoTo ErrorHandler
            If Interface_Renamed = 3 Then
                Thread.Sleep(WAIT_USB_STOPLISTEN)

                'add 2005/06/18 USB強制書き込み
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrorHandler
                Thread.Sleep(WAIT_USB_STOPLISTEN)

            End If
            If InStr(1, UCase(buf), "OK") = 0 Then GoTo ErrorHandler
        End If

        'Bioのみ + - を送る
        If Check_Bio_Dev(MarkType) Then
        ElseIf Check_PGCHIT_Dev(MarkType) Then
            ' Bio devices need nothing more after the jog command. For PGCHIT devices a second
            ' command is written and acknowledged; for types other than FC911 it is the driver's
            ' Go string.
            If MarkType = MARK_FC911 Then
            Else
                'UPGRADE_WARNING: オブジェクト EVRAVIO の既定のプロパティを解決できませんでした。 詳細については次を参照してください: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                returnstring = SGobj(EnvNo).Go
            End If
            ' The second command follows the same rules as the first: an empty string fails, then
            ' the write, the optional USB pauses, and the "OK" check when AnsMode is on.
            If returnstring = "" Then
                GoTo ErrorHandler
            Else
                'ドライブコマンドが受け入れられたかチェック
                If IOobj.SGIOWrite(returnstring) = False Then GoTo ErrorHandler
            End If

            If Interface_Renamed = 3 Then Thread.Sleep(WAIT_USB_STOPLISTEN)
            If AnsMode = True Then
                '            プログラム応答読み取り
                If IOobj.SGIORead(buf) = False Then GoTo ErrorHandler
                If Interface_Renamed = 3 Then
                    Thread.Sleep(WAIT_USB_STOPLISTEN)

                    'add 2005/06/18 USB強制書き込み
                    If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrorHandler
                    Thread.Sleep(WAIT_USB_STOPLISTEN)

                End If

                If InStr(1, UCase(buf), "OK") = 0 Then GoTo ErrorHandler
            End If
        End If

        'add 2005/06/30 USBでブレーキング後待つ
        If MarkType = MARK_FC911 Then
            ' The same 100 ms pause for FC911 on interface 2 is repeated here, after the drive
            ' command and before readiness is polled.
            If Interface_Renamed = 2 Then
                System.Threading.Thread.Sleep(100)
            End If
        End If

        'ステージレディになる迄待機する
        If Wait_Ready() = False Then GoTo ErrorHandler

        'ストップ完了になる迄待機する
        If Wait_Stop() = False Then GoTo ErrorHandler

        ' JogDrive reports success only after both Wait_Ready and Wait_Stop succeed, then clears
        ' Acc_Flg as the other two methods do.
        Acc_Flg = False

        Exit Function

' Every failed step lands here; Acc_Flg is cleared and the method returns False.
ErrorHandler:
        Acc_Flg = False
        JogDrive = False

    End Function

End Class
