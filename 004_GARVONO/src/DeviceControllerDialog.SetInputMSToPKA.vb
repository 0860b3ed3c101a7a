' Copies the values entered in this dialog's per-axis grids and controls back into the form's axis
' arrays and controller fields, with one routine for each grid layout: FGridMS, FGrid2XX,
' FGridOMEC and FGridPKA. Each routine walks the grid columns from index 2, treating each column
' as one axis and each row as one setting. It then reads the shared timeout text boxes and, where
' its layout has them, the EXIN, trigger and answer-mode combo boxes. The routines differ in which
' row holds which setting and in how PulseRate is derived. Each returns True on success; any
' run-time error shows a message box naming the routine and returns False.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads FGridMS, whose rows are 1 use, 2 name, 3 limit level, 4 input value, 5 unit, 6 to 9
    ''' Speed1 to Speed4, 10 to 12 MinSpeed, MaxSpeed and RateSpeed, 13 Pitch, 14 Dist, 15 Turn and
    ''' 16 SetPos. It also reads the trigger, EXIN, timeout and answer-mode controls and, for some
    ''' MarkType values, TxtMSHosei.
    ''' </summary>
    Private Function SetInputMS() As Boolean
        On Error GoTo ErrorHandler
        Dim axno As Short
        Dim line As Short
        Dim CalcTmp1, CalcTmp2 As Object

        ' Preset to True so the normal path reports success; only the error handler turns it
        ' False.
        SetInputMS = True

        'x,y,u,v
        With FGridMS
            ' Column 2 maps to axis 1, so with ColumnCount 6 the columns 2 to 5 fill axes 1 to 4
            ' (x, y, u, v); columns 0 and 1 are never read as axes.
            For line = 2 To .ColumnCount - 1
                axno = line - 1
                '軸使用
                If .Item(line, 1).Value = "使用する" Or .Item(line, 1).Value = My.Resources.str564 Then
                    ' Either the literal text or the localized resource str564 counts as in use;
                    ' any other cell value leaves the axis unused.
                    Me.IsUsed(axno) = True
                Else
                    Me.IsUsed(axno) = False
                End If
                '軸名
                Me.AxisName(axno) = .Item(line, 2).Value
                'レベル
                If .Item(line, 3).Value = "Open" Then 'Open
                    ' Only the exact text "Open" sets LsLev True; every other value, including an
                    ' empty cell, is treated as Close.
                    Me.LsLev(axno) = True
                Else 'Close
                    Me.LsLev(axno) = False
                End If
                '入力パルス
                If .Item(line, 5).Value = "パルス" Or .Item(line, 5).Value = My.Resources.str194 Then
                Else
                    If .Item(line, 3).Value = "Open" Then
                        Me.PulseRate(axno) = val(.Item(line, 4).Value)
                    End If
                End If
                'パルス係数(4:入力パルス×100/1μm)
                If MarkType = 74 Or MarkType = 75 Then
                    ' For MarkType 74 or 75 this block runs after the one above and overwrites
                    ' PulseRate. A pulse unit scales the row 4 value by 100, so 25 becomes 2500,
                    ' while the micrometre and degree units use the fixed values 100 and 10000.
                    ' Any other unit keeps the value set earlier.
                    If .Item(line, 5).Value = "パルス" Or .Item(line, 5).Value = My.Resources.str194 Then
                        ' CDec makes the scaling by 100 Decimal arithmetic rather than Double, and
                        ' the Decimal result is what gets stored.
                        CalcTmp1 = CDec(val(.Item(line, 4).Value))
                        CalcTmp2 = CalcTmp1 * CDec(100)
                        Me.PulseRate(axno) = CalcTmp2
                    ElseIf .Item(line, 5).Value = "μｍ" Or .Item(line, 5).Value = My.Resources.str195 Then
                        Me.PulseRate(axno) = 100
                    ElseIf .Item(line, 5).Value = "度" Or .Item(line, 5).Value = My.Resources.str590 Then
                        Me.PulseRate(axno) = 10000
                    End If
                End If
                '追加
                If MarkType = 73 And PGCCom.Mode_PGCHIT = False Then
                    ' Same rule as the MarkType 74/75 block, applied when MarkType is 73 and
                    ' PGCCom.Mode_PGCHIT is False; And does not short-circuit, so Mode_PGCHIT is
                    ' read even when MarkType differs.
                    If .Item(line, 5).Value = "パルス" Or .Item(line, 5).Value = My.Resources.str194 Then
                        CalcTmp1 = CDec(val(.Item(line, 4).Value))
                        CalcTmp2 = CalcTmp1 * CDec(100)
                        Me.PulseRate(axno) = CalcTmp2
                    ElseIf .Item(line, 5).Value = "μｍ" Or .Item(line, 5).Value = My.Resources.str195 Then
                        Me.PulseRate(axno) = 100
                    ElseIf .Item(line, 5).Value = "度" Or .Item(line, 5).Value = My.Resources.str590 Then
                        Me.PulseRate(axno) = 10000
                    End If
                End If
                '単位
                Me.unit(axno) = .Item(line, 5).Value
                '速度
                Me.Speed1(axno) = .Item(line, 6).Value
                ' The speed rows are assigned from the cell value as is, while the rows from
                ' MinSpeed onward go through Val.
                Me.Speed2(axno) = .Item(line, 7).Value
                Me.Speed3(axno) = .Item(line, 8).Value
                Me.Speed4(axno) = .Item(line, 9).Value
                ' Val reads only the leading number, so "12.5abc" gives 12.5 and an empty or
                ' non-numeric cell gives 0 instead of raising an error.
                Me.MinSpeed(axno) = val(.Item(line, 10).Value)
                Me.MaxSpeed(axno) = val(.Item(line, 11).Value)
                Me.RateSpeed(axno) = val(.Item(line, 12).Value)
                'ピッチ
                Me.Pitch(axno) = val(.Item(line, 13).Value)
                '補間距離
                Me.Dist(axno) = val(.Item(line, 14).Value)
                'リピート数
                Me.Turn(axno) = val(.Item(line, 15).Value)
                'シンクロセット
                If .Item(line, 16).Value = "する" Or .Item(line, 16).Value = My.Resources.str568 Then
                    ' SetPos follows the same literal-or-resource test as axis use, here with
                    ' resource str568.
                    Me.SetPos(axno) = True
                Else
                    Me.SetPos(axno) = False
                End If
            Next
        End With

        'トリガー
        With CmbTrigger
            ' Index 0 sets Trigger True; any other index, including -1 when nothing is selected,
            ' sets it False.
            If .SelectedIndex = 0 Then
                Trigger = True
            Else
                Trigger = False
            End If
        End With

        'EXIN軸符号 0:なし 1:検出 2:反転
        IOsign = CmbIOSign.SelectedIndex

        'EXIN動作モード (True:POINTING,False:MOVE)
        If CmbIOMode.SelectedIndex = 0 Then
            IOmode = True
        Else
            IOmode = False
        End If

        'コマンドタイムアウト、ストップタイムアウト
        StopTimeOut = val(TextStopTimeOut.Text)
        ' Non-numeric timeout text becomes 0 through Val rather than failing.
        CmdTimeOut = val(TextCmdTimeOut.Text)

        'AnsMode 0:エラー以外のレスポンス応答モード使用
        '        1:エラー以外は応答なしモード
        With CmbAnsMode
            If .SelectedIndex = 0 Then
                ' As with the trigger, only index 0 selects the response mode; an empty selection
                ' gives False.
                AnsMode = True
            Else
                AnsMode = False
            End If
        End With

        'MS倍率補正(倍)
        If MarkType() = 10 Or MarkType() = 11 Or MarkType() = 60 Or MarkType() = 61 Then
            ' Only these MarkType values read TxtMSHosei; for any other MarkType, MSHosei keeps
            ' whatever value it already held.
            Me.MSHosei = val(TxtMSHosei.Text)
        End If
        ' Keeps the success path from falling into the handler and overwriting the True result.
        Exit Function
ErrorHandler:
        ' Fields assigned before the failing step are not rolled back, so a partial update stays
        ' in place after the message.
        MsgBox("[" & Me.Text & " SetInputMS]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputMS = False
    End Function

    ''' <summary>
    ''' Same flow over FGrid2XX, which has no limit-level row: row 3 holds the value, 4 the unit, 5
    ''' to 8 the speeds, 9 to 11 min, max and rate, 12 Pitch, 13 Dist, 14 Turn and 15 SetPos. It
    ''' reads no trigger, answer mode or MSHosei.
    ''' </summary>
    Private Function SetInputPAT() As Boolean
        On Error GoTo ErrorHandler
        Dim axno As Short
        Dim line As Short

        SetInputPAT = True

        'x,y,u,v
        With FGrid2XX
            For line = 2 To .ColumnCount - 1
                axno = line - 1
                '軸使用
                If .Item(line, 1).Value = "使用する" Or .Item(line, 1).Value = My.Resources.str564 Then
                    Me.IsUsed(axno) = True
                Else
                    Me.IsUsed(axno) = False
                End If
                '軸名
                Me.AxisName(axno) = .Item(line, 2).Value
                'A-PITCH-G,B-PITCH-G
                If .Item(line, 4).Value = "μｍ" Or .Item(line, 4).Value = My.Resources.str195 Or .Item(line, 4).Value = "度" Or .Item(line, 4).Value = My.Resources.str590 Then
                    ' PulseRate is copied from row 3 only when the unit is micrometres or degrees,
                    ' by literal or by resource str195 or str590; any other unit leaves the axis's
                    ' previous PulseRate unchanged.
                    Me.PulseRate(axno) = val(.Item(line, 3).Value)
                End If
                '単位
                Me.unit(axno) = .Item(line, 4).Value
                '速度
                Me.Speed1(axno) = .Item(line, 5).Value
                Me.Speed2(axno) = .Item(line, 6).Value
                Me.Speed3(axno) = .Item(line, 7).Value
                Me.Speed4(axno) = .Item(line, 8).Value
                Me.MinSpeed(axno) = val(.Item(line, 9).Value)
                Me.MaxSpeed(axno) = val(.Item(line, 10).Value)
                Me.RateSpeed(axno) = val(.Item(line, 11).Value)
                'ピッチ
                Me.Pitch(axno) = val(.Item(line, 12).Value)
                '補間距離
                Me.Dist(axno) = val(.Item(line, 13).Value)
                'リピート数
                Me.Turn(axno) = val(.Item(line, 14).Value)
                'シンクロセット
                If .Item(line, 15).Value = "する" Or .Item(line, 15).Value = My.Resources.str568 Then
                    Me.SetPos(axno) = True
                Else
                    Me.SetPos(axno) = False
                End If
            Next
        End With

        'EXIN軸符号 0:なし 1:検出 2:反転
        IOsign = CmbIOSign.SelectedIndex

        'EXIN動作モード (True:POINTING,False:MOVE)
        If CmbIOMode.SelectedIndex = 0 Then
            IOmode = True
        Else
            IOmode = False
        End If

        'コマンドタイムアウト、ストップタイムアウト
        StopTimeOut = val(TextStopTimeOut.Text)
        ' Like the other routines, this reads both timeouts through Val, so empty text stores 0.
        CmdTimeOut = val(TextCmdTimeOut.Text)

        Exit Function
ErrorHandler:
        MsgBox("[" & Me.Text & " SetInputPAT]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputPAT = False
    End Function

    ''' <summary>
    ''' Reads FGridOMEC. PulseRate is taken straight from row 3 with no Val and no unit check, then
    ''' come the unit, the speed rows, and Pitch, Dist, Turn and SetPos in rows 10 to 13. It reads
    ''' no EXIN, trigger or answer-mode controls.
    ''' </summary>
    Private Function SetInputOMEC() As Boolean
        On Error GoTo ErrorHandler
        Dim axno As Short
        Dim line As Short

        SetInputOMEC = True

        'x,y,u,v
        With FGridOMEC
            For line = 2 To .ColumnCount - 1
                axno = line - 1
                '軸使用
                If .Item(line, 1).Value = "使用する" Or .Item(line, 1).Value = My.Resources.str564 Then
                    Me.IsUsed(axno) = True
                Else
                    Me.IsUsed(axno) = False
                End If
                '軸名
                Me.AxisName(axno) = .Item(line, 2).Value
                'EXIN-PITCH-G指令値
                Me.PulseRate(axno) = .Item(line, 3).Value
                '単位
                Me.unit(axno) = .Item(line, 4).Value
                '速度
                Me.Speed1(axno) = .Item(line, 5).Value
                Me.Speed2(axno) = .Item(line, 6).Value
                Me.Speed3(axno) = .Item(line, 7).Value
                Me.Speed4(axno) = .Item(line, 8).Value
                Me.MinSpeed(axno) = val(.Item(line, 9).Value)
                Me.MaxSpeed(axno) = val(.Item(line, 9).Value)
                Me.RateSpeed(axno) = val(.Item(line, 9).Value)
                'ピッチ
                Me.Pitch(axno) = val(.Item(line, 10).Value)
                '補間距離
                Me.Dist(axno) = val(.Item(line, 11).Value)
                'リピート数
                Me.Turn(axno) = val(.Item(line, 12).Value)
                'シンクロセット
                If .Item(line, 13).Value = "する" Or .Item(line, 13).Value = My.Resources.str568 Then
                    Me.SetPos(axno) = True
                Else
                    Me.SetPos(axno) = False
                End If
            Next
        End With

        'コマンドタイムアウト、ストップタイムアウト
        StopTimeOut = val(TextStopTimeOut.Text)
        ' Only the two timeouts are read outside the grid in this layout.
        CmdTimeOut = val(TextCmdTimeOut.Text)

        Exit Function
ErrorHandler:
        MsgBox("[" & Me.Text & " SetInputOMEC]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputOMEC = False
    End Function

    ''' <summary>
    ''' Reads FGridPKA, the shortest layout. It has no speed rows, so Pitch, Dist, Turn and SetPos
    ''' sit in rows 5 to 8, and Speed1 to Speed4, MinSpeed, MaxSpeed and RateSpeed keep their
    ''' previous values.
    ''' </summary>
    Private Function SetInputPKA() As Boolean
        On Error GoTo ErrorHandler
        Dim axno As Short
        Dim line As Short

        SetInputPKA = True

        'x,y,u,v
        With FGridPKA
            For line = 2 To .ColumnCount - 1
                axno = line - 1
                '軸使用
                If .Item(line, 1).Value = "使用する" Or .Item(line, 1).Value = My.Resources.str564 Then
                    Me.IsUsed(axno) = True
                Else
                    Me.IsUsed(axno) = False
                End If
                '軸名
                Me.AxisName(axno) = .Item(line, 2).Value
                'A-PITCH-G,B-PITCH-G
                If .Item(line, 4).Value = "μｍ" Or .Item(line, 4).Value = My.Resources.str195 Or .Item(line, 4).Value = "度" Or .Item(line, 4).Value = My.Resources.str590 Then
                    ' Same unit filter as SetInputPAT; units other than micrometres or degrees
                    ' leave PulseRate unchanged.
                    Me.PulseRate(axno) = val(.Item(line, 3).Value)
                End If
                '単位
                Me.unit(axno) = .Item(line, 4).Value
                'ピッチ
                Me.Pitch(axno) = val(.Item(line, 5).Value)
                '補間距離
                Me.Dist(axno) = val(.Item(line, 6).Value)
                'リピート数
                Me.Turn(axno) = val(.Item(line, 7).Value)
                'シンクロセット
                If .Item(line, 8).Value = "する" Or .Item(line, 8).Value = My.Resources.str568 Then
                    Me.SetPos(axno) = True
                Else
                    Me.SetPos(axno) = False
                End If
            Next
        End With

        'コマンドタイムアウト、ストップタイムアウト
        StopTimeOut = val(TextStopTimeOut.Text)
        CmdTimeOut = val(TextCmdTimeOut.Text)

        Exit Function
ErrorHandler:
        ' The message names SetInputPKA, so the error can be told apart from failures in the other
        ' three routines.
        MsgBox("[" & Me.Text & " SetInputPKA]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputPKA = False
    End Function
End Class
