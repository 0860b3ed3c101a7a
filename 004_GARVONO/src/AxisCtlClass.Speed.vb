' Sends speed, acceleration, trigger and output-port commands to a marking controller. Every
' method follows the same path: Check_2Acc gates the call, Wait_Ready runs before and after, a
' command string is built by SGobj(EnvNo) and written through IOobj, and when AnsMode is on a
' reply containing "OK" is required. Interface 3 adds pauses of WAIT_USB_STOPLISTEN around writes
' and reads. Acc_Flg is cleared on both the success and error exits.
Friend Partial Class AxisCtlClass

    '加速度二段化

#Region "旧SGYAG.DLLとの互換性を保持"

    ''' <summary>
    ''' Parameters come as four stages (S, F, R), with Range last; which of them reach the device
    ''' depends on MarkType. If Check_2Acc returns False, the method exits returning True without
    ''' sending anything.
    ''' </summary>
    Public Function SetSpeed(ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, Optional ByVal R4 As Integer = 200, Optional ByVal Range As Short = 2) As Boolean
        SetSpeed = True
        Dim retstr As String = ""
        Dim TmpCmdW As String
        ' Bio-type devices take only one speed and one acceleration, so F1 and R1 go to
        ' SetBioSpeed and the rest are ignored.
        If Check_Bio_Dev(MarkType) Then
            Return SetBioSpeed(F1, R1)
        End If
        If Check_2Acc() = False Then Exit Function
        ' With HighSpeedFlg set, the wait for readiness before sending is skipped, but the wait
        ' after sending still happens.
        If Not HighSpeedFlg AndAlso Not Wait_Ready() Then GoTo ErrorJump

        If Check_OPT_Dev(MarkType) Then
            Dim TmpAxis As Short
            If MarkType = 52 Or MarkType = 53 Then
                TmpAxis = GrpNo
            Else
                TmpAxis = AxisNo
            End If
            TmpCmdW = SGobj(EnvNo).Speed(CShort(S1))
        ElseIf MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then '二次元レーザーマークTV
            If Mode_PGCHIT Then
                TmpCmdW = SGobj(EnvNo).Speed(AxisNo, S1, F1, R1, S2, F2, R2, S3, F3, R3, S4, F4, R4)
            Else
                TmpCmdW = SGobj(EnvNo).Speed(AxisNo, S1, F1, R1)
            End If
        Else
            TmpCmdW = SGobj(EnvNo).Speed(AxisNo, S1, F1, R1, S2, F2, R2, S3, F3, R3, S4, F4, R4, Range)
        End If
        ' An empty command string means SGobj could not build one, and it is treated as a failure
        ' before anything is written.
        If TmpCmdW = "" Then GoTo ErrorJump
        If IOobj.SGIOWrite(TmpCmdW) = False Then GoTo ErrorJump
        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        If AnsMode Then
            If IOobj.SGIORead(retstr) = False Then GoTo ErrorJump
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                ' On interface 3, listening is stopped on the channel IOobj.ID - 1 after each
                ' read, with a pause on each side.
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrorJump
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If
            ' The check ignores case and position, so "ok" or "RESULT OK" both pass, and "NG"
            ' fails because InStr returns 0.
            If InStr(1, UCase(retstr), "OK") = 0 Then GoTo ErrorJump
        End If
        'レディーチェック
        If Wait_Ready() = False Then GoTo ErrorJump
        '加速度二段化対応
        Acc_Flg = False
        Exit Function
ErrorJump:
        Acc_Flg = False
        SetSpeed = False
    End Function

    ''' <summary>
    ''' Unlike SetSpeed, this never reads a reply, even when AnsMode is set.
    ''' </summary>
    Public Function SetBioSpeed(ByVal D1 As Integer, Optional ByVal A1 As Integer = -1) As Boolean
        SetBioSpeed = True
        Dim TmpCmdW As String
        If Check_2Acc() = False Then Exit Function
        'レディーチェック
        If Not HighSpeedFlg AndAlso Not Wait_Ready() Then GoTo ErrorJump
        'スピード
        TmpCmdW = SGobj(EnvNo).Speed(AxisNo, D1)
        If TmpCmdW = "" Then GoTo ErrorJump
        If IOobj.SGIOWrite(TmpCmdW) = False Then GoTo ErrorJump
        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        'アクセル
        If A1 <> -1 Then
            TmpCmdW = SGobj(EnvNo).Accele(AxisNo, A1)
            If TmpCmdW = "" Then GoTo ErrorJump
            If IOobj.SGIOWrite(TmpCmdW) = False Then GoTo ErrorJump
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If
        End If
        'レディーチェック
        If Wait_Ready() = False Then GoTo ErrorJump
        '加速度二段化対応
        Acc_Flg = False
        Exit Function
ErrorJump:
        Acc_Flg = False
        SetBioSpeed = False
    End Function

    '１次元ファイバーマーキング装置の場合のスピードコマンド
    Public Function SetFCSpeed(ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200) As Boolean
        SetFCSpeed = True
        Dim retstr As String = ""
        Dim TmpCmdW As String
        If Check_2Acc() = False Then Exit Function
        'レディーチェック
        If Not HighSpeedFlg AndAlso Not Wait_Ready() Then GoTo ErrorJump

        ' DirectCast raises an exception, rather than reaching ErrorJump, if SGobj(EnvNo) is not
        ' an FC911. The second speed and fixed limits are not taken from the caller.
        TmpCmdW = DirectCast(SGobj(EnvNo), FC911).Speed(AxisNo, F1, 5000000)
        If TmpCmdW = "" Then GoTo ErrorJump
        If IOobj.SGIOWrite(TmpCmdW) = False Then GoTo ErrorJump
        'アクセル(R1が０以下の場合は無しとする)
        If R1 > 0 Then
            TmpCmdW = DirectCast(SGobj(EnvNo), FC911).Acc(AxisNo, R1, 2000)
            If TmpCmdW = "" Then GoTo ErrorJump
            If IOobj.SGIOWrite(TmpCmdW) = False Then GoTo ErrorJump
        End If
        'レディーチェック
        If Wait_Ready() = False Then GoTo ErrorJump
        '加速度二段化対応
        Acc_Flg = False
        Exit Function
ErrorJump:
        Acc_Flg = False
        SetFCSpeed = False
    End Function

#End Region 'サポートされなくなったマークタイプ、但し互換性は保持

    ''' <summary>
    ''' Unlike the speed methods, this always waits for readiness first, whatever HighSpeedFlg says.
    ''' </summary>
    Public Function Trigger() As Boolean
        Dim TmpCmdW, TmpCmdR As String
        Trigger = True
        TmpCmdR = ""
        If Check_2Acc() = False Then Exit Function
        'レディーチェック
        If Wait_Ready() = False Then GoTo ErrorJump
        ' The trigger command is built with the fixed argument 4.
        TmpCmdW = SGobj(EnvNo).OutputTrigger(4S)
        If TmpCmdW = "" Then GoTo ErrorJump
        If IOobj.SGIOWrite(TmpCmdW) = False Then GoTo ErrorJump
        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        If AnsMode Then
            If IOobj.SGIORead(TmpCmdR) = False Then GoTo ErrorJump
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrorJump
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If
            If InStr(1, UCase(TmpCmdR), "OK") = 0 Then GoTo ErrorJump
        End If
        'レディーチェック
        If Wait_Ready() = False Then GoTo ErrorJump
        '加速度二段化対応
        Acc_Flg = False
        Exit Function
ErrorJump:
        Acc_Flg = False
        Trigger = False
    End Function

    ''' <summary>
    ''' The value in data is passed directly to SGobj to build the output command, and the same
    ''' write, reply and ready sequence as Trigger follows.
    ''' </summary>
    Public Function OutputIO(ByRef data As Short) As Boolean
        OutputIO = True
        Dim retstr As String = ""
        Dim TmpCmdW As String
        If Check_2Acc() = False Then Exit Function

        'レディーチェック
        If Wait_Ready() = False Then GoTo ErrorJump
        TmpCmdW = SGobj(EnvNo).OutputIO(data)
        If TmpCmdW = "" Then GoTo ErrorJump
        If IOobj.SGIOWrite(TmpCmdW) = False Then GoTo ErrorJump
        If Interface_Renamed = 3 Then
            Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
        End If

        If AnsMode Then
            If IOobj.SGIORead(retstr) = False Then GoTo ErrorJump
            If Interface_Renamed = 3 Then
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then GoTo ErrorJump
                Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
            End If
            If InStr(1, UCase(retstr), "OK") = 0 Then GoTo ErrorJump
        End If

        'レディーチェック
        If Wait_Ready() = False Then GoTo ErrorJump
        '加速度二段化対応
        Acc_Flg = False
        Exit Function
ErrorJump:
        Acc_Flg = False
        OutputIO = False
    End Function

End Class
