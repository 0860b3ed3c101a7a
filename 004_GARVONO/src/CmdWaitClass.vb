Option Strict Off
Option Explicit On

''' <summary>
''' Runs the wait-until (V:) command of a terminal sheet: sends SendStr, reads the reply and repeats
''' until the reply matches RecvStr from StartPosition for GetLength characters, or TimeOut seconds
''' pass, or the run is stopped (StartFlg False).
''' </summary>
Friend Class CmdWaitClass
    'インターフェース番号(1:RS232C 2:GPIB 3:USB 4:LAN)
    Private d_Interface As Short
    'タイムアウトした時はTRUE
    Private Flg1 As Boolean
    '待ち合わせ開始時刻(秒)
    Private Tmr As Single

    Public Property Interface_Renamed() As Short
        Get
            Interface_Renamed = d_Interface
        End Get
        Set(ByVal Value As Short)
            d_Interface = Value
        End Set
    End Property

    ''' <summary>
    ''' RecvStr is padded in front to StartPosition - 1 characters, so the same Mid applies to it and
    ''' to the reply. Returns True on a match.
    ''' </summary>
    Public Function Command_Wait(ByRef IOobj As Object, ByVal SendStr As String, ByVal RecvStr As String, ByVal StartPosition As Short, ByVal GetLength As Short, ByVal TimeOut As Short) As Boolean
        Dim tmp As String
        Dim RdFlg As Boolean
        Dim Len_Short As Short
        Dim tn As Object

        Command_Wait = False
        Flg1 = False
        Tmr = DateAndTime.Timer
        tn = Today
        Do
            '送信
            If IOobj.SGIOWrite(SendStr) = True Then
                'USB-GPIB-Vの場合は受信待機モードを停止する
                If Interface_Renamed = IF_USB Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If
                '受信
                tmp = ""
                IOobj.IO_Read_Stop = False
                RdFlg = IOobj.SGIORead(tmp)
                If Interface_Renamed = IF_USB Then
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    RdFlg = IOobj.SG_USBStopListen(IOobj.ID - 1)
                    System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                End If
                If RdFlg = True Then
                    'デリミタの排除
                    If IOobj.Delimiter <> "" Then
                        Len_Short = InStr(1, tmp, IOobj.Delimiter)
                        If Len_Short <> 0 Then
                            tmp = Mid(tmp, 1, Len_Short - 1)
                        End If
                    End If
                    '指定位置の文字列が一致したら終了
                    If Mid(tmp, StartPosition, GetLength) = Mid(RecvStr, StartPosition, GetLength) Then
                        Command_Wait = True
                        Exit Function
                    End If
                End If
            End If
            Application.DoEvents()
            '実行停止
            If StartFlg = False Then Exit Function
            'タイムアウト
            Flg1 = Check_Timer(tn, Tmr, TimeOut)
            If Flg1 = True Then Exit Function
        Loop
    End Function
End Class
