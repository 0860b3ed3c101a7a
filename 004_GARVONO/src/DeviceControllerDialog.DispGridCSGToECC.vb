' Copies the dialog's per-axis setting arrays into several device grids, one method per grid
' layout. In every grid, each column from 2 onward is one axis, using array index column − 1, and
' each row is one parameter. Boolean settings become display text, with StdModule.Language
' choosing between Japanese literals and My.Resources strings. Some cells are shaded gray by unit
' or mark type. Each method then calls RedAtNotUse and SetNotUseProperty on the filled grid and
' moves the current cell to column 2, row 2. DispFGridCSG and DispFGridOMEC first overwrite axes
' 2–4 in the shared Range and Speed1–4 arrays with axis 1's values.
Imports EVRAVIO.SgLib

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills FGridCSG by rows: 1 use, 2 name, 3 pulse rate, 4 unit, 5 origin direction, 6–9
    ''' Speed1–4, 10 min speed, 11 max speed, 12 rate, 13 Range, 14 pitch, 15 Dist, 16 Turn, 17
    ''' SetPos. After the helper calls it sets rows 6–9 and 13 to black if axis 1 or axis 2 is in
    ''' use.
    ''' </summary>
    Private Sub DispFGridCSG()

        '<ADD> 2016.01.15  Gr3と4はGr2と同じ情報を連動して維持する *** START ***
        For i_Gr As Short = 2 To 4
            ' This loop runs before the grid is filled and writes into the arrays themselves, so
            ' after this call axes 2–4 hold axis 1's Range and Speed1–4 for any later reader, not
            ' just for display. Each array must have at least index 4. The inequality test only
            ' skips writes of equal values.
            If Range(i_Gr) <> Range(1) Then Range(i_Gr) = Range(1)
            If Speed1(i_Gr) <> Speed1(1) Then Speed1(i_Gr) = Speed1(1)
            If Speed2(i_Gr) <> Speed2(1) Then Speed2(i_Gr) = Speed2(1)
            If Speed3(i_Gr) <> Speed3(1) Then Speed3(i_Gr) = Speed3(1)
            If Speed4(i_Gr) <> Speed4(1) Then Speed4(i_Gr) = Speed4(1)
        Next i_Gr
        '<ADD> 2016.01.15  Gr3と4はGr2と同じ情報を連動して維持する *** E N D ***

        'X,Z,A,B,C軸(CS-G)
        With FGridCSG
            Dim Gr As Short
            ' Column i shows array index i − 1. For example, with ColumnCount 6, columns 2–5 show
            ' axes 1–4, while columns 0 and 1 are never written here.
            For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                Gr = i - 1
                '軸の使用／未使用(LsUse)
                If StdModule.Language Then
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = My.Resources.str564 '"使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str565 '"使用しない"
                    End If
                End If
                '軸名(AxisName)
                .Item(i, 2).Value = AxisName(Gr)
                'パルスレート(PulseRate)
                .Item(i, 3).Value = PulseRate(Gr)
                '単位(unit)
                .Item(i, 4).Value = unit(Gr)
                '原点方向指定(RevOrigin)
                If StdModule.Language Then
                    If RevOrigin(Gr) Then
                        .Item(i, 5).Value = "正転"
                    Else
                        .Item(i, 5).Value = "反転"
                    End If
                Else
                    If RevOrigin(Gr) Then
                        .Item(i, 5).Value = My.Resources.str566 '"正転"
                    Else
                        .Item(i, 5).Value = My.Resources.str567 '"反転"
                    End If
                End If
                '速度1(Speed1)
                .Item(i, 6).Value = Speed1(Gr)
                '速度2(Speed2)
                .Item(i, 7).Value = Speed2(Gr)
                '速度3(Speed3)
                .Item(i, 8).Value = Speed3(Gr)
                '速度4(Speed4)
                .Item(i, 9).Value = Speed4(Gr)
                '最小速度(MinSpeed)
                .Item(i, 10).Value = MinSpeed(Gr)
                '最大速度(MaxSpeed)
                .Item(i, 11).Value = MaxSpeed(Gr)
                'レート(RateSpeed)
                .Item(i, 12).Value = RateSpeed(Gr)

                'Range(Gr)
                .Item(i, 13).Value = Range(Gr)

                'ピッチ(Pitch)
                .Item(i, 14).Value = Pitch(Gr)

                '<ADD> 2010.01.29 (CS-C再立ち上げ手順) START -----
                '現在位置(Dist)
                .Item(i, 15).Value = Dist(Gr)

                '1回転(Turn)
                .Item(i, 16).Value = Turn(Gr)
                '<ADD> 2010.01.29 (CS-C再立ち上げ手順) E N D -----

                '再立ち上げ時位置設定(SetPos)
                If StdModule.Language Then
                    If SetPos(Gr) Then
                        .Item(i, 17).Value = "する"
                    Else
                        .Item(i, 17).Value = "しない"
                    End If
                Else
                    If SetPos(Gr) Then
                        .Item(i, 17).Value = My.Resources.str568 '"する"
                    Else
                        .Item(i, 17).Value = My.Resources.str569 '"しない"
                    End If
                End If

                ' Either form of the pulse unit text counts. The pulse-rate cell turns gray for a
                ' pulse unit and is set back to white otherwise, so a redisplay after a unit
                ' change does not leave an old gray in place.
                If unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
                Else
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.White
                End If

            Next i

        End With
        ' 2017.01.08 add
        RedAtNotUse(FGridCSG)

        ' Both helpers are called only after every axis column has been written, so they work on
        ' the final cell values of this pass.
        SetNotUseProperty(FGridCSG)

        '軸の使用／未使用(LsUse)
        With FGridCSG

            ' This block runs after the helpers, so the black it sets on rows 6–9 and 13 is the
            ' last fore color applied to those cells. Only columns 2 and 3 (axes 1 and 2) are
            ' tested, but if either one shows the use text, every axis column is blackened. The
            ' test matches the form written above for the current Language.
            If StdModule.Language Then
                If .Item(2, 1).Value = "使用する" Or .Item(3, 1).Value = "使用する" Then
                    For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                        .Item(i, 13).Style.ForeColor = ColorTranslator.FromOle(&H0) '黒
                        For j As Short = 6 To 9
                            .Item(i, j).Style.ForeColor = ColorTranslator.FromOle(&H0) '黒
                        Next j

                    Next i
                End If
            Else
                If .Item(2, 1).Value = My.Resources.str564 Or .Item(3, 1).Value = My.Resources.str564 Then '"使用する"
                    For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                        .Item(i, 13).Style.ForeColor = ColorTranslator.FromOle(&H0) '黒
                        For j As Short = 6 To 9
                            .Item(i, j).Style.ForeColor = ColorTranslator.FromOle(&H0) '黒
                        Next j

                    Next i
                End If
            End If
        End With


        ' Column 2, row 2 is the first axis's name cell.
        FGridCSG.CurrentCell = FGridCSG(2, 2)
    End Sub

    ''' <summary>
    ''' Uses the same layout as FGridCSG but without the Range row, so the rows below it move up by
    ''' one: 13 pitch, 14 Dist, 15 Turn, 16 SetPos. There is no axis mirroring and no fore-color
    ''' pass after the helpers.
    ''' </summary>
    Private Sub DispFGrid102()

        'X,Z,A,B,C軸(CS-G)
        With FGrid102
            Dim Gr As Short
            For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                Gr = i - 1
                '軸の使用／未使用(LsUse)
                If StdModule.Language Then
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = My.Resources.str564 '"使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str565 '"使用しない"
                    End If
                End If
                '軸名(AxisName)
                .Item(i, 2).Value = AxisName(Gr)
                'パルスレート(PulseRate)
                .Item(i, 3).Value = PulseRate(Gr)
                '単位(unit)
                .Item(i, 4).Value = unit(Gr)
                '原点方向指定(RevOrigin)
                If StdModule.Language Then
                    If RevOrigin(Gr) Then
                        .Item(i, 5).Value = "正転"
                    Else
                        .Item(i, 5).Value = "反転"
                    End If
                Else
                    If RevOrigin(Gr) Then
                        .Item(i, 5).Value = My.Resources.str566 '"正転"
                    Else
                        .Item(i, 5).Value = My.Resources.str567 '"反転"
                    End If
                End If
                '速度1(Speed1)
                .Item(i, 6).Value = Speed1(Gr)
                '速度2(Speed2)
                .Item(i, 7).Value = Speed2(Gr)
                '速度3(Speed3)
                .Item(i, 8).Value = Speed3(Gr)
                '速度4(Speed4)
                .Item(i, 9).Value = Speed4(Gr)
                '最小速度(MinSpeed)
                .Item(i, 10).Value = MinSpeed(Gr)
                '最大速度(MaxSpeed)
                .Item(i, 11).Value = MaxSpeed(Gr)
                'レート(RateSpeed)
                .Item(i, 12).Value = RateSpeed(Gr)
                'ピッチ(Pitch)
                .Item(i, 13).Value = Pitch(Gr)

                '現在位置(Dist)
                .Item(i, 14).Value = Dist(Gr)
                '1回転(Turn)
                .Item(i, 15).Value = Turn(Gr)
                '再立ち上げ時位置設定(SetPos)
                If StdModule.Language Then
                    If SetPos(Gr) Then
                        .Item(i, 16).Value = "する"
                    Else
                        .Item(i, 16).Value = "しない"
                    End If
                Else
                    If SetPos(Gr) Then
                        .Item(i, 16).Value = My.Resources.str568 '"する"
                    Else
                        .Item(i, 16).Value = My.Resources.str569 '"しない"
                    End If
                End If
                ' Unit shading of the pulse-rate cell works as in DispFGridCSG: gray for either
                ' pulse text, white otherwise.
                If unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
                Else
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.White
                End If

            Next i

        End With

        ' 2017.01.08 add
        RedAtNotUse(FGrid102)

        SetNotUseProperty(FGrid102)

        FGrid102.CurrentCell = FGrid102(2, 2)
    End Sub

    ''' <summary>
    ''' Has no origin-direction row, so the speed rows start at 5: 5–8 Speed1–4, 9 min speed, 10 max
    ''' speed, 11 rate, 12 pitch, 13 Dist, 14 Turn, 15 SetPos.
    ''' </summary>
    Private Sub DispFGrid2XX()

        'X,Z,A,B,C軸(CS-G)
        With FGrid2XX
            Dim Gr As Short
            For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                Gr = i - 1
                '軸の使用／未使用(LsUse)
                If StdModule.Language Then
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = My.Resources.str564 '"使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str565 '"使用しない"
                    End If
                End If
                '軸名(AxisName)
                .Item(i, 2).Value = AxisName(Gr)
                'パルスレート(PulseRate)
                .Item(i, 3).Value = PulseRate(Gr)
                '単位(unit)
                .Item(i, 4).Value = unit(Gr)
                '速度1(Speed1)
                .Item(i, 5).Value = Speed1(Gr)
                '速度2(Speed2)
                .Item(i, 6).Value = Speed2(Gr)
                '速度3(Speed3)
                .Item(i, 7).Value = Speed3(Gr)
                '速度4(Speed4)
                .Item(i, 8).Value = Speed4(Gr)
                '最小速度(MinSpeed)
                .Item(i, 9).Value = MinSpeed(Gr)
                '最大速度(MaxSpeed)
                .Item(i, 10).Value = MaxSpeed(Gr)
                'レート(RateSpeed)
                .Item(i, 11).Value = RateSpeed(Gr)
                'ピッチ(Pitch)
                .Item(i, 12).Value = Pitch(Gr)

                '現在位置(Dist)
                .Item(i, 13).Value = Dist(Gr)
                '1回転(Turn)
                .Item(i, 14).Value = Turn(Gr)
                '再立ち上げ時位置設定(SetPos)
                If StdModule.Language Then
                    If SetPos(Gr) Then
                        .Item(i, 15).Value = "する"
                    Else
                        .Item(i, 15).Value = "しない"
                    End If
                Else
                    If SetPos(Gr) Then
                        .Item(i, 15).Value = My.Resources.str568 '"する"
                    Else
                        .Item(i, 15).Value = My.Resources.str569 '"しない"
                    End If
                End If

                ' PGCでは，アクチュエータの調整を行う BEGIN
                If StdModule.Check_Bio_Dev((MarkType)) Then
                    ' When Check_Bio_Dev returns True for MarkType, row 3 (pulse rate) and row 9
                    ' (min speed) turn gray whatever the unit, and Continue For skips the unit
                    ' test. The doubled parentheses pass a copy of MarkType, so the call cannot
                    ' change MarkType even through a ByRef parameter.
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
                    .Item(i, 9).Style.BackColor = System.Drawing.Color.LightGray
                    Continue For
                ElseIf unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
                Else
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.White
                End If
            Next i

        End With

        ' 2017.01.08 add
        RedAtNotUse(FGrid2XX)

        SetNotUseProperty(FGrid2XX)

        FGrid2XX.CurrentCell = FGrid2XX(2, 2)
    End Sub

    ''' <summary>
    ''' Adds a head-level row 3 (Open/Close from LsLev, the same words in both languages), which
    ''' moves the pulse rate to row 4 and the unit to row 5. The remaining rows are 6–9 Speed1–4, 10
    ''' min speed, 11 max speed, 12 rate, 13 pitch, 14 Dist, 15 Turn and 16 SetPos. Row 4's shading
    ''' is settled by a chain of checks in which each later match overwrites earlier ones.
    ''' </summary>
    Private Sub DispFGridMS()

        With FGridMS
            Dim Gr As Short
            ' PulseY and pulseX are Object, so they hold the boxed Decimal value and its scaled
            ' result for the pulse-rate cell.
            Dim PulseY As Object
            Dim pulseX As Object
            For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                Gr = i - 1
                '軸の使用／未使用(LsUse)
                If StdModule.Language Then
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = My.Resources.str564 '"使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str565 '"使用しない"
                    End If
                End If
                '軸名(AxisName)
                .Item(i, 2).Value = AxisName(Gr)
                'マーキングヘッドレベル(LsLev)
                If LsLev(Gr) Then
                    .Item(i, 3).Value = "Open"
                Else
                    .Item(i, 3).Value = "Close"
                End If
                'パルスレート(PulseRate)
                'MS3-H3多層
                If MarkType = 74 Or MarkType = 75 Then
                    If unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                        ' For MarkType 74 or 75 with a pulse unit, the cell shows PulseRate / 100,
                        ' computed in Decimal and then converted to Double. For example, 250 is
                        ' shown as 2.5. Only the grid value is scaled; PulseRate(Gr) keeps the raw
                        ' number. If PulseRate(Gr) cannot be converted to Decimal, the CType
                        ' throws.
                        PulseY = CType(PulseRate(Gr), Decimal)
                        pulseX = (PulseY / 100D)
                        .Item(i, 4).Value = CType(pulseX, Double)
                    Else
                        .Item(i, 4).Value = PulseRate(Gr)
                    End If
                Else
                    .Item(i, 4).Value = PulseRate(Gr)
                End If
                '単位(unit)
                .Item(i, 5).Value = unit(Gr)
                '速度1(Speed1)
                .Item(i, 6).Value = Speed1(Gr)
                '速度2(Speed2)
                .Item(i, 7).Value = Speed2(Gr)
                '速度3(Speed3)
                .Item(i, 8).Value = Speed3(Gr)
                '速度4(Speed4)
                .Item(i, 9).Value = Speed4(Gr)
                '最小速度(MinSpeed)
                .Item(i, 10).Value = MinSpeed(Gr)
                '最大速度(MaxSpeed)
                .Item(i, 11).Value = MaxSpeed(Gr)
                'レート(RateSpeed)
                .Item(i, 12).Value = RateSpeed(Gr)
                'ピッチ(Pitch)
                .Item(i, 13).Value = Pitch(Gr)
                '現在位置(Dist)
                .Item(i, 14).Value = Dist(Gr)
                '1回転(Turn)
                .Item(i, 15).Value = Turn(Gr)

                '再立ち上げ時位置設定(SetPos)
                If StdModule.Language Then
                    If SetPos(Gr) Then
                        .Item(i, 16).Value = "する"
                    Else
                        .Item(i, 16).Value = "しない"
                    End If
                Else
                    If SetPos(Gr) Then
                        .Item(i, 16).Value = My.Resources.str568 '"する"
                    Else
                        .Item(i, 16).Value = My.Resources.str569 '"しない"
                    End If
                End If


                'マーキングヘッドレベル=Closeなら
                If LsLev(Gr) = False Then
                    ' A closed head level turns row 4 gray regardless of unit. An open head level
                    ' falls through to the usual pulse-unit test.
                    .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                Else
                    If unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                        .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                    Else
                        .Item(i, 4).Style.BackColor = System.Drawing.Color.White
                    End If
                End If

                ' The shading from here on tests d_MarkType rather than MarkType, which the value
                ' scaling above uses. For the seven listed types, rows 6–12 (Speed1 through rate)
                ' are grayed, in addition to any row 4 shading set above.
                If d_MarkType = 12 Or d_MarkType = 13 Or d_MarkType = 14 Or d_MarkType = 33 _
                    Or d_MarkType = 31 Or d_MarkType = 32 Or d_MarkType = 34 Then      'MS3-PWA/MS3-PWC/MS3-PWD/MS3-YAG_UV-1/MS3-YAG_UV-2/MS3-YAG_IR-1/MS3-YAG_IR-2
                    For i_ms As Short = 6 To 12
                        .Item(i, i_ms).Style.BackColor = System.Drawing.Color.LightGray
                    Next
                End If

                'MS3-H3多層
                If d_MarkType = 74 And PGCCom.Mode_PGCHIT = False Then
                    ' For d_MarkType 74 while Mode_PGCHIT is False, the row 4 rule is inverted: a
                    ' pulse unit leaves it white and any other unit grays it. This replaces the
                    ' LsLev-based result set above, and row 3 is also grayed.
                    If unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                        .Item(i, 4).Style.BackColor = System.Drawing.Color.White
                    Else
                        .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                    End If
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
                End If

                'MS3-H3用
                If d_MarkType = 73 And PGCCom.Mode_PGCHIT = False Then
                    ' For d_MarkType 73 while Mode_PGCHIT is False, row 4 is gray for every axis,
                    ' again overwriting the earlier result.
                    .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                End If

                ' d_MarkType 75 gets the same inverted row 4 rule and gray row 3 as type 74, but
                ' without the Mode_PGCHIT condition.
                If d_MarkType = 75 Then
                    If unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                        .Item(i, 4).Style.BackColor = System.Drawing.Color.White
                    Else
                        .Item(i, 4).Style.BackColor = System.Drawing.Color.LightGray
                    End If
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
                End If
            Next i

        End With


        ' 2017.01.08 add
        RedAtNotUse(FGridMS)

        SetNotUseProperty(FGridMS)

        FGridMS.CurrentCell = FGridMS(2, 2)

    End Sub

    ''' <summary>
    ''' Mirrors axis 1 into axes 2–4 as DispFGridCSG does, then fills a shorter layout with no
    ''' origin, max speed, rate or Range rows: 5–8 Speed1–4, 9 min speed, 10 pitch, 11 Dist, 12
    ''' Turn, 13 SetPos. The pulse-rate cell is always gray.
    ''' </summary>
    Private Sub DispFGridOMEC()

        '<ADD> 2016.01.15  Gr3と4はGr2と同じ情報を連動して維持する *** START ***
        For i_Gr As Short = 2 To 4
            ' As in DispFGridCSG, these writes change the shared arrays themselves, so axes 2–4
            ' keep axis 1's Range and speeds after the dialog closes.
            If Range(i_Gr) <> Range(1) Then Range(i_Gr) = Range(1)
            If Speed1(i_Gr) <> Speed1(1) Then Speed1(i_Gr) = Speed1(1)
            If Speed2(i_Gr) <> Speed2(1) Then Speed2(i_Gr) = Speed2(1)
            If Speed3(i_Gr) <> Speed3(1) Then Speed3(i_Gr) = Speed3(1)
            If Speed4(i_Gr) <> Speed4(1) Then Speed4(i_Gr) = Speed4(1)
        Next i_Gr
        '<ADD> 2016.01.15  Gr3と4はGr2と同じ情報を連動して維持する *** E N D ***

        With FGridOMEC
            Dim Gr As Short
            For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                Gr = i - 1
                '軸の使用／未使用(LsUse)
                If StdModule.Language Then
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = My.Resources.str564 '"使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str565 '"使用しない"
                    End If
                End If
                '軸名(AxisName)
                .Item(i, 2).Value = AxisName(Gr)
                'パルスレート(PulseRate)
                .Item(i, 3).Value = PulseRate(Gr)
                '単位(unit)
                .Item(i, 4).Value = unit(Gr)
                '速度1(Speed1)
                .Item(i, 5).Value = Speed1(Gr)
                '速度2(Speed2)
                .Item(i, 6).Value = Speed2(Gr)
                '速度3(Speed3)
                .Item(i, 7).Value = Speed3(Gr)
                '速度4(Speed4)
                .Item(i, 8).Value = Speed4(Gr)
                '最小速度(MinSpeed)
                .Item(i, 9).Value = MinSpeed(Gr)
                'ピッチ(Pitch)
                .Item(i, 10).Value = Pitch(Gr)
                '現在位置(Dist)
                .Item(i, 11).Value = Dist(Gr)
                '1回転(Turn)
                .Item(i, 12).Value = Turn(Gr)

                '再立ち上げ時位置設定(SetPos)
                If StdModule.Language Then
                    If SetPos(Gr) Then
                        .Item(i, 13).Value = "する"
                    Else
                        .Item(i, 13).Value = "しない"
                    End If
                Else
                    If SetPos(Gr) Then
                        .Item(i, 13).Value = My.Resources.str568 '"する"
                    Else
                        .Item(i, 13).Value = My.Resources.str569 '"しない"
                    End If
                End If
                ' Row 3 is grayed for every axis here, with no unit test.
                .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
            Next i
        End With


        ' 2017.01.08 add
        RedAtNotUse(FGridOMEC)

        SetNotUseProperty(FGridOMEC)

        '軸の使用／未使用(LsUse)
        With FGridOMEC
            ' blnAxUse becomes True when any axis column shows the use text, whether in its
            ' literal or resource form, so the test works under either Language setting. Exit For
            ' stops at the first match. Unlike DispFGridCSG, all columns are checked, not just the
            ' first two.
            Dim blnAxUse As Boolean = False

            For i As Short = 2 To .ColumnCount - 1           'Grid列数分繰り返し
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"使用する"
                    blnAxUse = True
                    Exit For
                End If
            Next i

            ' Both Language branches apply the same coloring; only blnAxUse decides. Because this
            ' block runs after the helpers, the black it sets on rows 3–9 of every axis column is
            ' the last fore color applied to those cells.
            If StdModule.Language Then
                If blnAxUse = True Then
                    For i As Short = 2 To .ColumnCount - 1           'Grid列数分繰り返し
                        For j As Short = 3 To 9
                            .Item(i, j).Style.ForeColor = ColorTranslator.FromOle(&H0)      '黒
                        Next j
                    Next i
                End If
            Else
                If blnAxUse = True Then
                    For i As Short = 2 To .ColumnCount - 1           'Grid列数分繰り返し
                        For j As Short = 3 To 9
                            .Item(i, j).Style.ForeColor = ColorTranslator.FromOle(&H0)      '黒
                        Next j
                    Next i
                End If
            End If
        End With

        FGridOMEC.CurrentCell = FGridOMEC(2, 2)

    End Sub

    ''' <summary>
    ''' Has the shortest layout, with no speed rows: 5 pitch, 6 Dist, 7 Turn, 8 SetPos. Pulse-rate
    ''' shading follows the same unit rule as the other grids.
    ''' </summary>
    Private Sub DispFGridPKA()
        'X,Z,A,B,C軸(CS-G)
        With FGridPKA
            Dim Gr As Short
            For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                Gr = i - 1
                '軸の使用／未使用(LsUse)
                If StdModule.Language Then
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = My.Resources.str564 '"使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str565 '"使用しない"
                    End If
                End If
                '軸名(AxisName)
                .Item(i, 2).Value = AxisName(Gr)
                'パルスレート(PulseRate)
                .Item(i, 3).Value = PulseRate(Gr)
                '単位(unit)
                .Item(i, 4).Value = unit(Gr)
                'ピッチ(Pitch)
                .Item(i, 5).Value = Pitch(Gr)
                '現在位置(Dist)
                .Item(i, 6).Value = Dist(Gr)
                '1回転(Turn)
                .Item(i, 7).Value = Turn(Gr)
                '再立ち上げ時位置設定(SetPos)
                If StdModule.Language Then
                    If SetPos(Gr) Then
                        .Item(i, 8).Value = "する"
                    Else
                        .Item(i, 8).Value = "しない"
                    End If
                Else
                    If SetPos(Gr) Then
                        .Item(i, 8).Value = My.Resources.str568 '"する"
                    Else
                        .Item(i, 8).Value = My.Resources.str569 '"しない"
                    End If
                End If

                If unit(Gr) = "パルス" Or unit(Gr) = My.Resources.str194 Then '"パルス")
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.LightGray
                Else
                    .Item(i, 3).Style.BackColor = System.Drawing.Color.White
                End If
            Next i
        End With

        ' 2017.01.08 add
        RedAtNotUse(FGridPKA)

        SetNotUseProperty(FGridPKA)

        FGridPKA.CurrentCell = FGridPKA(2, 2)
    End Sub

    ''' <summary>
    ''' Row 3 shows the actuator type as text instead of the pulse rate, followed by 4–7 Speed1–4, 8
    ''' frequency, 9 voltage, 10 pitch, 11 Dist, 12 Turn and 13 SetPos. No cell in this grid is
    ''' shaded by unit.
    ''' </summary>
    Private Sub DispFGridECC()
        'X,Z,A,B,C軸(CS-G)
        With FGridECC
            Dim Gr As Short
            For i As Short = 2 To .ColumnCount - 1                      'Grid列数分繰り返し
                Gr = i - 1
                '軸の使用／未使用(LsUse)
                If StdModule.Language Then
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = "使用する"
                    Else
                        .Item(i, 1).Value = "使用しない"
                    End If
                Else
                    If LsUse(Gr) Then
                        .Item(i, 1).Value = My.Resources.str564 '"使用する"
                    Else
                        .Item(i, 1).Value = My.Resources.str565 '"使用しない"
                    End If
                End If
                '軸名(AxisName)
                .Item(i, 2).Value = AxisName(Gr)
                '軸のタイプ(ECC_ActorType)
                If StdModule.Language Then
                    ' Only codes 0–3 are mapped. Because there is no Case Else, any other code
                    ' leaves row 3 holding whatever it showed before. In Japanese mode the
                    ' literals are half-width katakana; otherwise they are fixed English words
                    ' rather than resource strings.
                    Select Case ECC_ActorType(Gr)
                        Case 0
                            .Item(i, 3).Value = "なし"      ' ユーザー設定を禁止
                        Case 1
                            .Item(i, 3).Value = "ﾎﾟｼﾞｼｮﾅｰ"   ' ユーザー設定を禁止
                        Case 2
                            .Item(i, 3).Value = "ﾛｰﾃｰﾀｰ"    ' ユーザー設定を禁止
                        Case 3
                            .Item(i, 3).Value = "ｺﾞﾆｵﾒｰﾀ"   ' ユーザー設定を禁止
                    End Select
                Else
                    Select Case ECC_ActorType(Gr)
                        Case 0
                            .Item(i, 3).Value = "None"      ' ユーザー設定を禁止
                        Case 1
                            .Item(i, 3).Value = "Positioner"   ' ユーザー設定を禁止
                        Case 2
                            .Item(i, 3).Value = "Rotator"    ' ユーザー設定を禁止
                        Case 3
                            .Item(i, 3).Value = "Goniometer"   ' ユーザー設定を禁止
                    End Select
                End If
                '速度1/2/3/4(Speed1/2/3/4)
                .Item(i, 4).Value = Speed1(Gr)
                .Item(i, 5).Value = Speed2(Gr)
                .Item(i, 6).Value = Speed3(Gr)
                .Item(i, 7).Value = Speed4(Gr)
                '速度1（周波数）(ECC_AxisHz)
                .Item(i, 8).Value = ECC_AxisHz(Gr)
                '速度1（電圧）(ECC_AxisVolt)
                .Item(i, 9).Value = ECC_AxisVolt(Gr)
                'ピッチ(Pitch)
                .Item(i, 10).Value = Pitch(Gr)
                '現在位置(Dist)
                .Item(i, 11).Value = Dist(Gr)
                '1回転(Turn)
                .Item(i, 12).Value = Turn(Gr)
                '再立ち上げ時位置設定(SetPos)
                If StdModule.Language Then
                    If SetPos(Gr) Then
                        .Item(i, 13).Value = "する"
                    Else
                        .Item(i, 13).Value = "しない"
                    End If
                Else
                    If SetPos(Gr) Then
                        .Item(i, 13).Value = My.Resources.str568 '"する"
                    Else
                        .Item(i, 13).Value = My.Resources.str569 '"しない"
                    End If
                End If
            Next i
        End With

        ' 2017.01.08 add
        RedAtNotUse(FGridECC)

        ' As in the other grids, both helpers run only after every column has been written.
        SetNotUseProperty(FGridECC)

        ' The focus returns to the first axis's name cell, the same as in every other grid.
        FGridECC.CurrentCell = FGridECC(2, 2)
    End Sub
End Class
