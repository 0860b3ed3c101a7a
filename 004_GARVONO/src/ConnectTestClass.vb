' Runs one connection check against an I/O object. Connect_Test optionally writes a probe string,
' waits, reads the reply, strips the delimiter and judges the reply by Check_Mode, leaving it in
' Read_Str. Chk_Flg blocks overlapping calls, every exit path restores IO_Read_DoEvents, and
' failed checks close the port if it is open.
Option Strict Off
Option Explicit On

Friend Class ConnectTestClass
    '--- Connectionチェック中はTRUE
    Dim Chk_Flg As Boolean
    '
    '接続確認で使用する変数の定義
    'Check_Mode(1:数字   2:文字   3:指定されたコード)
    Private d_Check_Mode As Short
    'Read_Str =内部変数
    Private D_Read_Str As String

    Private Sub Class_Initialize_Renamed()
        '接続確認で使用する変数の初期化
        d_Check_Mode = 0
        D_Read_Str = ""
        '--- Connectionpチェック中はTRUE
        Chk_Flg = False
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Public Property Check_Mode() As Short
        Get
            Check_Mode = d_Check_Mode
        End Get
        Set(ByVal Value As Short)
            d_Check_Mode = Value
        End Set
    End Property
    '
    Public Property Read_Str() As String
        Get
            Read_Str = D_Read_Str
        End Get
        Set(ByVal Value As String)
            D_Read_Str = Value
        End Set
    End Property
    '
    Public Function Connect_Test(ByRef IntF As Integer, ByRef IOobj As Object, ByRef Wstr As String, ByRef RStr As String, Optional ByRef Read_Wait As Short = 0) As Boolean
        Dim DoEv_Mode As Boolean
        Dim tmp As String
        Dim tf, tw As Single
        Dim tn As Object
        Dim Len_Short As Short
        '
        'Chk_Flgが立っていたらそのまま抜ける
        If Chk_Flg = True Then
            Connect_Test = False '送信失敗
            Exit Function
        End If
        'Chk_Flgを立てる
        Chk_Flg = True
        '
wr_ptr:
        ' The If below uses And, which evaluates both operands, so SGIOOpen is always called; the
        ' check fails through rd_err only when both report False.
        On Error GoTo wr_err
        '
        '規定の通信速度で通信を行ってみる
        DoEv_Mode = IOobj.IO_Read_DoEvents
        '
        '入力中なら一旦停止
        If IOobj.IO_Open_State = False And IOobj.SGIOOpen = False Then GoTo rd_err
        System.Threading.Thread.Sleep(50) '待ち時間
        Application.DoEvents() 'アクティブにする
        '
        'Wrstr 送信確認文字列
        If (Wstr <> "") Then
            '送信診断
wrtxt:
            On Error GoTo Wr_Err3
            If IOobj.SGIOWrite(Wstr) = False Then
                GoTo Wr_Err3
            End If
        Else
            '送信確認要求なし
            GoTo sd_end
        End If
        'USB-GPIB-Vの場合は受信待機モードを停止する
        If IntF = 3 Then
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '待ち時間
        End If
        '正常終了した時
        '判定が無い場合はここで抜ける
        If Check_Mode = 0 Then
' An empty Wstr or Check_Mode 0 ends here: the DoEvents mode is restored and True is returned
' without reading any reply.
sd_end:
            On Error GoTo Wr_Err3
            '終わり時にDoEventモードをもとに戻す
            IOobj.IO_Read_DoEvents = DoEv_Mode
            'Chk_Flgを下げる
            Chk_Flg = False
            Connect_Test = True '常に成功にしちゃう
            Exit Function
        End If
        '読込待ち時間
rd_ptr:
        ' With Read_Wait 0 the reply is read at once; otherwise the loop pumps DoEvents until
        ' Check_Timer reports that Read_Wait has elapsed since the start held in tn and tf.
        If Read_Wait <> 0 Then
            tw = Read_Wait
            tf = DateAndTime.Timer
            tn = Today
            Do
                '念のため
                Application.DoEvents() 'アクティブにする
                If Check_Timer(tn, tf, tw) = True Then
                    Exit Do
                End If
            Loop
        End If
        '読み取り
        tmp = ""
        On Error GoTo Rd_Err2
        If IOobj.SGIORead(tmp) = False Then
            GoTo Rd_Err2
        End If
        'USB-GPIB-Vの場合は受信待機モードを停止する
        If IntF = 3 Then
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '待ち時間
            On Error GoTo Rd_Err2
            ' For interface 3, listening is stopped for ID - 1 between two waits after the read; a
            ' False return is handled as a read failure.
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                GoTo Rd_Err2
            End If
            System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '待ち時間
        End If
        'デリミタの排除
        If IOobj.Delimiter <> "" Then
            ' InStr finds the first delimiter, and everything from it on is cut, so with Delimiter
            ' "X" the reply "123X456" becomes "123"; a reply without the delimiter is kept whole.
            Len_Short = InStr(1, tmp, IOobj.Delimiter)
            'デリミタが存在した時は文字列を削除する
            If Len_Short <> 0 Then
                tmp = Mid(tmp, 1, Len_Short - 1)
            End If
        End If
        'Read_strを変数に入れる
        Me.Read_Str = tmp
        'Check_mode=1の時 数字に変換ok?
        'Check_mode=2の時 長さ>0?
        'Check_mode=3の時 指定と一致？
        If Check_Mode = 1 Then
            ' Connect_Test starts False, so only a passing check sets it; any Check_Mode other
            ' than 1, 2 or 3 leaves it False, although Read_Str already holds the reply.
            If IsNumeric(tmp) = True Then
                Connect_Test = True
            End If
        ElseIf Check_Mode = 2 Then
            If Len(tmp) > 0 Then
                Connect_Test = True
            End If
        ElseIf Check_Mode = 3 Then
            '指定が一致
            If StrComp(RStr, tmp) = 0 Then
                Connect_Test = True
            End If
        End If
        '
        'OPENしていたらCLOSEする
        If Connect_Test = False Then
            If IOobj.IO_Open_State = True Then
                'CLOSEする
                On Error GoTo Wr_Err3
                IOobj.SGIOClose()
            End If
        End If
        On Error GoTo Wr_Err3
        '終わり時にDoEventモードをもとに戻す
        IOobj.IO_Read_DoEvents = DoEv_Mode
        Chk_Flg = False
        Exit Function
        '
Wr_Err:
Wr_Err3:
Wr_Err2:
        ' Every failure label does the same cleanup: it clears the flag, closes an open port,
        ' restores the DoEvents mode and returns False.
        Chk_Flg = False
        'CLOSEする
        If IOobj.IO_Open_State = True Then
            IOobj.SGIOClose() 'CLOSEする
        End If
        On Error GoTo Wr_Err3
        '終わり時にDoEventモードをもとに戻す
        IOobj.IO_Read_DoEvents = DoEv_Mode
        Chk_Flg = False
        Connect_Test = False
        Exit Function
        '
Rd_Err2:
rd_err:
        Chk_Flg = False
        'CLOSEする
        If IOobj.IO_Open_State = True Then
            IOobj.SGIOClose() 'CLOSEする
        End If
        On Error GoTo Wr_Err3
        '終わり時にDoEventモードをもとに戻す
        IOobj.IO_Read_DoEvents = DoEv_Mode
        Chk_Flg = False
        Connect_Test = False
        Exit Function

    End Function
End Class
