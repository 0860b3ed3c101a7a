' Copies the values a user edited in one of four axis-setting grids, plus several shared controls,
' into the dialog's per-axis properties, with one function per controller type. Each function
' walks the grid columns from index 2 onward, maps each to an axis number one lower, and reads
' fixed rows whose order differs by type, so adding a row to a grid means renumbering the reads
' here. Text cells become numbers through Val, and choice cells become Booleans by matching either
' a literal or a resource string. Each function returns True on success; a runtime error shows a
' message box naming the function and returns False, leaving already-processed axes written.
Imports System.Runtime.InteropServices

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ' ================================================================
    '   各リソース設定
    ' ================================================================

    ' ----------------------------------------------------------------
    '   「小型縦型  」CN1タイプの設定値の更新
    ' ----------------------------------------------------------------
    Private Function SetInputMINI() As Boolean


        ' Any error below, such as a CInt overflow or a failing property setter, jumps to
        ' ErrorHandler. Properties set before the failure keep their new values, so False can mean
        ' a partial update.
        On Error GoTo ErrorHandler


        With FGridMINI

            Dim i As Short

            ' With a ColumnCount of 5, columns 2, 3 and 4 are read as axes 1, 2 and 3; columns 0
            ' and 1 are never read.
            For i = 2 To FGridMINI.ColumnCount - 1

                Dim Column As Short

                '書き込み文字列またはデータを対応した軸番号のカラムに変換
                Column = i - 1

                '有効／無効の設定
                If (.Item(i, 1).Value = "使用する") Or (.Item(i, 1).Value = My.Resources.str564) Then
                    ' The cell matches either the literal or resource str564. An empty cell or any
                    ' other text falls to the Else branch and sets the axis flag, held in the
                    ' form's default indexed property, to False.
                    Me(Column) = True        ' 無効の項目を使用に
                Else
                    Me(Column) = False
                End If

                '軸名称
                Me.AxisName(Column) = .Item(i, 2).Value

                ' 送りねじリードピッチ
                If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Then
                    ' PulseRate is read from row 3 only when row 4's unit matches the micrometre
                    ' literal or str195. For any other unit the axis keeps its previous PulseRate.
                    ' Val reads only the leading number, so "12.5abc" gives 12.5 and non-numeric
                    ' text gives 0.
                    Me.PulseRate(Column) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(Column) = .Item(i, 4).Value

                ' Speed1
                Me.Speed1(Column) = .Item(i, 5).Value

                ' Speed2
                Me.Speed2(Column) = .Item(i, 6).Value

                ' Speed3
                Me.Speed3(Column) = .Item(i, 7).Value

                ' Speed4
                Me.Speed4(Column) = .Item(i, 8).Value

                '速度範囲
                Me.MinSpeed(Column) = CInt(Val(.Item(i, 9).Value))
                ' Here MinSpeed, MaxSpeed and RateSpeed all read row 9, so they get one value.
                ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4. A value outside
                ' the Integer range raises an error that goes to ErrorHandler.
                Me.MaxSpeed(Column) = CInt(Val(.Item(i, 9).Value))
                Me.RateSpeed(Column) = CInt(Val(.Item(i, 9).Value))

                ' ピッチ
                Me.Pitch(Column) = Val(.Item(i, 10).Value)

                ' ディスタンス
                Me.Dist(Column) = Val(.Item(i, 11).Value)

                ' ターン
                Me.Turn(Column) = Val(.Item(i, 12).Value)

                ' Set-Pos
                If (.Item(i, 13).Value = "する") Or (.Item(i, 13).Value = My.Resources.str568) Then
                    ' Row 13 is matched against a literal and resource str568, the same way as the
                    ' enable row.
                    Me.SetPos(Column) = True
                Else
                    Me.SetPos(Column) = False
                End If
            Next

        End With

        ' 停止タイムアウト値
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        ' コマンドタイムアウト値
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)

        ' Reached only when the grid loop and both timeout reads succeeded; an empty timeout box
        ' gives 0 through Val.
        Return True

ErrorHandler:

        ' The message shows the form caption, the function name, and the error number and
        ' description, under the application title.
        MsgBox("[" & Me.Text & " SetInputMINI]" & vbCrLf & Err.Number & " " & Err.Description, _
                           MsgBoxStyle.Critical, My.Application.Info.Title)

        Return (False)

    End Function

    ' ----------------------------------------------------------------
    '   「精密ＣＳＧ（ＣＮ２）」タイプの設定値の更新
    ' ----------------------------------------------------------------
    Private Function SetInputCSG() As Boolean

        ' Errors follow the same path as in SetInputMINI: a message box, then False, with earlier
        ' writes kept.
        On Error GoTo ErrorHandler

        Dim i As Short

        With FGridCSG

            ' Same column-to-axis mapping as SetInputMINI. This grid adds a rotation-direction row
            ' at 5 and a range row at 13, so the later rows shift and rows 1 to 17 are read.
            For i = 2 To FGridCSG.ColumnCount - 1

                Dim Column As Short

                '書き込み文字列またはデータを対応した軸番号のカラムに変換
                Column = i - 1

                '有効／無効の設定
                If (.Item(i, 1).Value = "使用する") Or (.Item(i, 1).Value = My.Resources.str564) Then
                    Me(Column) = True        ' 無効の項目を使用に
                Else
                    Me(Column) = False
                End If

                '軸名称
                Me.AxisName(Column) = .Item(i, 2).Value

                ' 送りねじリードピッチ
                If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
                    ' Besides the micrometre unit, PulseRate is also taken when the unit matches
                    ' the literal "度" or str590.
                    Me.PulseRate(Column) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(Column) = .Item(i, 4).Value

                '回転方向
                If (.Item(i, 5).Value = "正転") Or (.Item(i, 5).Value = My.Resources.str566) Then
                    ' RevOrigin is True only when row 5 matches the literal or str566; anything
                    ' else, including an empty cell, gives False.
                    Me.RevOrigin(Column) = True
                Else
                    Me.RevOrigin(Column) = False
                End If

                ' Speed1
                Me.Speed1(Column) = .Item(i, 6).Value

                ' Speed2
                Me.Speed2(Column) = .Item(i, 7).Value

                ' Speed3
                Me.Speed3(Column) = .Item(i, 8).Value

                ' Speed4
                Me.Speed4(Column) = .Item(i, 9).Value

                '初速度
                Me.MinSpeed(Column) = CInt(Val(.Item(i, 10).Value))
                ' Unlike SetInputMINI, the minimum, maximum and rate speeds come from three
                ' separate rows: 10, 11 and 12.
                Me.MaxSpeed(Column) = CInt(Val(.Item(i, 11).Value))
                Me.RateSpeed(Column) = CInt(Val(.Item(i, 12).Value))

                ' レンジ 
                Me.Range(Column) = Val(.Item(i, 13).Value)

                ' ピッチ 
                Me.Pitch(Column) = Val(.Item(i, 14).Value)

                ' ディスタンス
                Me.Dist(Column) = Val(.Item(i, 15).Value)

                ' ターン 
                Me.Turn(Column) = Val(.Item(i, 16).Value)

                ' Set-Pos
                If (.Item(i, 17).Value = "する") Or (.Item(i, 17).Value = My.Resources.str568) Then
                    Me.SetPos(Column) = True
                Else
                    Me.SetPos(Column) = False
                End If
            Next

        End With

        ' 停止タイムアウト値
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        ' コマンドタイムアウト値
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)
        ' BCDカードの時のANSモード
        If d_GridType = 6 Then
            ' AnsMode is updated only when d_GridType is 6; otherwise it keeps its prior value.
            ' Index 0 gives True. Any other index gives False, including -1 when nothing is
            ' selected.
            If Me.CmbAnsMode.SelectedIndex = 0 Then
                Me.AnsMode = True
            Else
                Me.AnsMode = False
            End If
        End If
        ' 範囲
        For i = 3 To 4
            ' Axes 3 and 4 are overwritten with axis 1's range and four speeds, replacing whatever
            ' the grid supplied for them. This loop reuses i, so it must stay after the grid loop.
            ' It writes axes 3 and 4 even when the grid has fewer axis columns.
            Me.Range(i) = Me.Range(1)
            Me.Speed1(i) = Me.Speed1(1)
            Me.Speed2(i) = Me.Speed2(1)
            Me.Speed3(i) = Me.Speed3(1)
            Me.Speed4(i) = Me.Speed4(1)
        Next

        Return True

ErrorHandler:

        MsgBox("[" & Me.Text & " SetInputCSG]" & vbCrLf & Err.Number & " " & Err.Description, _
            MsgBoxStyle.Critical, My.Application.Info.Title)

        ' On failure, the timeouts, AnsMode and the axis 3 and 4 copies may not have run yet.
        Return (False)

    End Function
    ' ----------------------------------------------------------------
    '   「制御部１０２」タイプの設定値の更新
    ' ----------------------------------------------------------------
    Private Function SetInput102() As Boolean


        On Error GoTo ErrorHandler

        With FGrid102

            Dim i As Short

            ' Rows match SetInputCSG without the range row, so pitch, distance, turn and Set-Pos
            ' sit in rows 13 to 16. PulseRate here accepts only the micrometre unit.
            For i = 2 To FGrid102.ColumnCount - 1

                Dim Column As Short

                '書き込み文字列またはデータを対応した軸番号のカラムに変換
                Column = i - 1

                '有効／無効の設定
                If (.Item(i, 1).Value = "使用する") Or (.Item(i, 1).Value = My.Resources.str564) Then
                    Me(Column) = True        ' 無効の項目を使用に
                Else
                    Me(Column) = False
                End If

                '軸名称
                Me.AxisName(Column) = .Item(i, 2).Value

                ' 送りねじリードピッチ
                If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Then
                    ' For a degree unit, or any other non-micrometre unit, PulseRate keeps its
                    ' earlier value.
                    Me.PulseRate(Column) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(Column) = .Item(i, 4).Value

                '回転方向
                If (.Item(i, 5).Value = "正転") Or (.Item(i, 5).Value = My.Resources.str566) Then
                    Me.RevOrigin(Column) = True
                Else
                    Me.RevOrigin(Column) = False
                End If

                ' Speed1
                Me.Speed1(Column) = .Item(i, 6).Value

                ' Speed2
                Me.Speed2(Column) = .Item(i, 7).Value

                ' Speed3
                Me.Speed3(Column) = .Item(i, 8).Value

                ' Speed4
                Me.Speed4(Column) = .Item(i, 9).Value

                '速度範囲
                Me.MinSpeed(Column) = CInt(Val(.Item(i, 10).Value))
                Me.MaxSpeed(Column) = CInt(Val(.Item(i, 11).Value))
                Me.RateSpeed(Column) = CInt(Val(.Item(i, 12).Value))

                ' ピッチ
                Me.Pitch(Column) = Val(.Item(i, 13).Value)

                ' ディスタンス
                Me.Dist(Column) = Val(.Item(i, 14).Value)

                ' ターン
                Me.Turn(Column) = Val(.Item(i, 15).Value)

                ' Set-Pos
                If (.Item(i, 16).Value = "する") Or (.Item(i, 16).Value = My.Resources.str568) Then
                    Me.SetPos(Column) = True
                Else
                    Me.SetPos(Column) = False
                End If
            Next

        End With

        ' 停止タイムアウト値
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)
        ' コマンドタイムアウト値
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)
        ' ANSモード
        If Me.CmbAnsMode.SelectedIndex = 0 Then
            ' Unlike SetInputCSG, AnsMode is set no matter what the grid type is.
            Me.AnsMode = True
        Else
            Me.AnsMode = False
        End If
        Return True

ErrorHandler:

        MsgBox("[" & Me.Text & " SetInput102]" & vbCrLf & Err.Number & " " & Err.Description, _
                           MsgBoxStyle.Critical, My.Application.Info.Title)

        Return (False)

    End Function

    ' ----------------------------------------------------------------
    '   「２ｘｘタイプ」タイプの設定値の更新
    ' ----------------------------------------------------------------
    Private Function SetInput2XX() As Boolean


        On Error GoTo ErrorHandler

        With FGrid2XX

            Dim i As Short

            ' Rows follow SetInputMINI's order with no rotation row. However, min, max and rate
            ' speeds come from separate rows 9, 10 and 11, and PulseRate also accepts the degree
            ' unit.
            For i = 2 To FGrid2XX.ColumnCount - 1

                Dim Column As Short

                '書き込み文字列またはデータを対応した軸番号のカラムに変換
                Column = i - 1

                '有効／無効の設定
                If (.Item(i, 1).Value = "使用する") Or (.Item(i, 1).Value = My.Resources.str564) Then
                    Me(Column) = True        ' 無効の項目を使用に
                Else
                    Me(Column) = False
                End If

                '軸名称
                Me.AxisName(Column) = .Item(i, 2).Value

                ' 送りねじリードピッチ
                If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then

                    ' Val of an empty pitch cell stores 0 whenever the unit matches.
                    Me.PulseRate(Column) = Val(.Item(i, 3).Value)
                End If

                ' 単位
                Me.unit(Column) = .Item(i, 4).Value

                ' Speed1
                Me.Speed1(Column) = .Item(i, 5).Value

                ' Speed2
                Me.Speed2(Column) = .Item(i, 6).Value

                ' Speed3
                Me.Speed3(Column) = .Item(i, 7).Value

                ' Speed4
                Me.Speed4(Column) = .Item(i, 8).Value

                '速度範囲
                Me.MinSpeed(Column) = CInt(Val(.Item(i, 9).Value))
                Me.MaxSpeed(Column) = CInt(Val(.Item(i, 10).Value))
                Me.RateSpeed(Column) = CInt(Val(.Item(i, 11).Value))

                ' ピッチ
                Me.Pitch(Column) = Val(.Item(i, 12).Value)

                ' ディスタンス
                Me.Dist(Column) = Val(.Item(i, 13).Value)

                ' ターン
                Me.Turn(Column) = Val(.Item(i, 14).Value)

                ' Set-Pos
                If (.Item(i, 15).Value = "する") Or (.Item(i, 15).Value = My.Resources.str568) Then
                    ' Set-Pos is in row 15 for this grid.
                    Me.SetPos(Column) = True
                Else
                    Me.SetPos(Column) = False
                End If
            Next

        End With

        ' トリガー状態
        If Me.CmbTrigger.SelectedIndex = 0 Then
            ' Trigger and IOmode are True only for the first combo item. IOsign instead stores the
            ' raw selected index, so it holds -1 when nothing is selected.
            Me.Trigger = True
        Else
            Me.Trigger = False
        End If

        ' フレームサイン
        Me.IOsign = Me.CmbIOSign.SelectedIndex

        ' フレームモード
        If Me.CmbIOMode.SelectedIndex = 0 Then
            Me.IOmode = True
        Else
            Me.IOmode = False
        End If

        '停止タイムアウト値
        Me.StopTimeOut = Val(Me.TextStopTimeOut.Text)

        'コマンドタイムアウト値
        Me.CmdTimeOut = Val(Me.TextCmdTimeOut.Text)

        ' ANSモード
        If Me.CmbAnsMode.SelectedIndex = 0 Then
            ' The combo settings are read after the grid loop, so an error in any axis leaves them
            ' unchanged.
            Me.AnsMode = True
        Else
            Me.AnsMode = False
        End If

        Return True

ErrorHandler:

        ' The function name in brackets tells which of the four grids failed.
        MsgBox("[" & Me.Text & " SetInput2XX]" & vbCrLf & Err.Number & " " & Err.Description, _
                           MsgBoxStyle.Critical, My.Application.Info.Title)

        Return (False)
    End Function
End Class
