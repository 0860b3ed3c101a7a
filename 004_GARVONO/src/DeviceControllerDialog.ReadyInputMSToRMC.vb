' Sets up a drop-down combo box as the in-place editor for one cell of a settings grid. There is
' one method per grid and combo pair; the MS and FINE methods share FGridMS and CmbInputMS. Every
' method calls SetInputArea with its grid and combo first. It then uses the current cell's row
' index to choose which option list to append, pre-selects the item that matches the cell's text,
' and shows and focuses the combo. StdModule.Language chooses between Japanese literal captions
' and My.Resources strings. SelectedIndex is set by position, so the order of the Add calls and
' the index numbers must change together.
Imports System.Windows.Forms
Imports LangInt
Imports Newtone.ProtectKit.Win.Password
Imports NationalInstruments.NI4882
Imports EVRAVIO
Imports SGSelect
Imports sigma_usb_shot_1221
Imports sigma_usb_hit_1221

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form


    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'プログラム機能     :XYステージのセル入力設定 S
    'プログラム名       :ReadyInputMS
    'ハ゛ーション      :Ver01.00 　新規作成
    '                   :Ver01.01 　Menu Y2016.04.19
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub ReadyInputMS()
        ' Mark types 31 to 34 hand the whole FGridMS setup to ReadyInputFINE. That method uses the
        ' same row numbers (1, 3, 5, 16) but offers nm instead of μｍ in row 5, so a change to the
        ' MS row layout has to be made in both methods.
        If (d_MarkType = 31) Or (d_MarkType = 32) Or (d_MarkType = 33) Or (d_MarkType = 34) Then
            Call ReadyInputFINE()
        Else
            ' This runs before any item is added, so whatever it does to the combo happens before
            ' the list below is built. A row that no Case below matches gets only this call and no
            ' visible combo.
            Call SetInputArea(FGridMS, CmbInputMS)

            With FGridMS
                ' Only rows 1, 3, 5 and 16 get a choice list here. Any other row index falls
                ' through the Select Case without touching CmbInputMS.
                Select Case .CurrentCell.RowIndex
                    Case 1 'ストローク検出
                        ' When Language is True, Japanese literals are used; when False, resource
                        ' strings fill the same two positions. The cell text is compared against
                        ' whichever pair was added, so index 0 depends on an exact match with the
                        ' first item of that pair.
                        If StdModule.Language Then
                            CmbInputMS.Items.Add("使用する")
                            CmbInputMS.Items.Add("使用しない")
                            ' This is a two-way choice. An exact match with the first item selects
                            ' index 0, and any other cell value, including text written under the
                            ' other language setting, selects index 1.
                            If .CurrentCell.Value = "使用する" Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                        Else
                            CmbInputMS.Items.Add(My.Resources.str564)
                            CmbInputMS.Items.Add(My.Resources.str565)

                            If .CurrentCell.Value = My.Resources.str564 Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                        End If
                        ' The combo is shown and focused only after its items and selection are
                        ' set, so it opens already showing the cell's current value.
                        CmbInputMS.Visible = True
                        CmbInputMS.Focus()

                    ' Row 3 holds an Open/Close value. Row 5 reads that cell back from the same
                    ' column to decide which unit list to offer.
                    Case 3
                        ' Mark type 74 without PGC HIT mode, and mark type 75, have empty
                        ' branches. For these, row 3 gets only the SetInputArea call and no
                        ' visible combo. VB's And evaluates both operands here.
                        If d_MarkType = 74 And PGCCom.Mode_PGCHIT = False Then
                        ElseIf d_MarkType = 75 Then
                        Else
                            CmbInputMS.Items.Add("Open")
                            CmbInputMS.Items.Add("Close")
                            ' A cell reading exactly "Open" selects index 0, and anything else
                            ' selects Close at index 1.
                            If .CurrentCell.Value = "Open" Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                            CmbInputMS.Visible = True
                            CmbInputMS.Focus()
                        End If

                    ' Row 5's list depends on both the mark type and the row 3 value in the
                    ' current column, giving four list shapes in each language.
                    Case 5 'ｵ-ﾐﾝｸﾞﾓｰﾄﾞ
                        ' For mark type 73 without PGC HIT mode, the Open list has no パルス entry,
                        ' so the indexes shift. μｍ is index 0 here but index 1 in the three-item
                        ' list for other mark types.
                        If d_MarkType = 73 And PGCCom.Mode_PGCHIT = False Then
                            If StdModule.Language Then
                                ' The test reads row 3 of the current column, not the current
                                ' cell. "Open" gives the multi-item list; any other row 3 value
                                ' gives a single-item list with index 0 forced, whatever row 5
                                ' holds.
                                If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
                                    CmbInputMS.Items.Add("μｍ")
                                    CmbInputMS.Items.Add("度")
                                    ' If the cell matches neither item, this method sets no
                                    ' SelectedIndex.
                                    If .CurrentCell.Value = "μｍ" Then
                                        CmbInputMS.SelectedIndex = 0
                                    ElseIf .CurrentCell.Value = "度" Then
                                        CmbInputMS.SelectedIndex = 1
                                    End If
                                Else
                                    CmbInputMS.Items.Add("μｍ")
                                    CmbInputMS.SelectedIndex = 0
                                End If

                            Else
                                If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
                                    CmbInputMS.Items.Add(My.Resources.str195)
                                    CmbInputMS.Items.Add(My.Resources.str590)
                                    If .CurrentCell.Value = My.Resources.str195 Then
                                        CmbInputMS.SelectedIndex = 0
                                    ElseIf .CurrentCell.Value = My.Resources.str590 Then
                                        CmbInputMS.SelectedIndex = 1
                                    End If

                                Else
                                    CmbInputMS.Items.Add(My.Resources.str195)
                                    CmbInputMS.SelectedIndex = 0
                                End If
                            End If
                        Else
                            ' For all other mark types, including 73 in PGC HIT mode, the Open
                            ' list is パルス, μｍ, 度 at indexes 0, 1, 2. For example, a cell holding
                            ' "度" selects 2.
                            If StdModule.Language Then
                                If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
                                    CmbInputMS.Items.Add("パルス")
                                    CmbInputMS.Items.Add("μｍ")
                                    CmbInputMS.Items.Add("度")
                                    If .CurrentCell.Value = "パルス" Then
                                        CmbInputMS.SelectedIndex = 0
                                    ElseIf .CurrentCell.Value = "μｍ" Then
                                        CmbInputMS.SelectedIndex = 1
                                    ElseIf .CurrentCell.Value = "度" Then
                                        CmbInputMS.SelectedIndex = 2
                                    End If
                                Else
                                    CmbInputMS.Items.Add("μｍ")
                                    CmbInputMS.SelectedIndex = 0
                                End If

                            Else
                                ' The resource strings mirror the literal order: str194, str195,
                                ' str590. str195 is index 1 in this list but index 0 in the
                                ' mark-type-73 list above.
                                If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
                                    CmbInputMS.Items.Add(My.Resources.str194)
                                    CmbInputMS.Items.Add(My.Resources.str195)
                                    CmbInputMS.Items.Add(My.Resources.str590)
                                    ' As in the literal branch, a value matching none of the three
                                    ' leaves the selection unset.
                                    If .CurrentCell.Value = My.Resources.str194 Then
                                        CmbInputMS.SelectedIndex = 0
                                    ElseIf .CurrentCell.Value = My.Resources.str195 Then
                                        CmbInputMS.SelectedIndex = 1
                                    ElseIf .CurrentCell.Value = My.Resources.str590 Then
                                        CmbInputMS.SelectedIndex = 2
                                    End If

                                Else
                                    ' When row 3 is not "Open", only str195 is offered, and it is
                                    ' selected regardless of the current cell text.
                                    CmbInputMS.Items.Add(My.Resources.str195)
                                    CmbInputMS.SelectedIndex = 0
                                End If
                            End If
                        End If
                        ' Unlike row 3, row 5 shows its combo for every mark type.
                        CmbInputMS.Visible = True
                        CmbInputMS.Focus()

                    ' Acceleration/deceleration is another two-way choice: "する" or its resource
                    ' counterpart selects 0, and any other value selects 1.
                    Case 16 '加減速
                        If StdModule.Language Then
                            CmbInputMS.Items.Add("する")
                            CmbInputMS.Items.Add("しない")
                            If .CurrentCell.Value = "する" Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                        Else
                            CmbInputMS.Items.Add(My.Resources.str568)
                            CmbInputMS.Items.Add(My.Resources.str569)
                            If .CurrentCell.Value = My.Resources.str568 Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                        End If
                        CmbInputMS.Visible = True
                        CmbInputMS.Focus()
                End Select
            End With
        End If
    End Sub


    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'プログラム機能     :XYステージ微小調整のセル入力設定 S
    'プログラム名       :ReadyInputFINE
    'ハ゛ーション      :Ver01.00 　新規作成
    '                   :Ver01.01 　Menu Y2016.04.19
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub ReadyInputFINE()

        ' This is called from ReadyInputMS for mark types 31 to 34 and prepares the same
        ' FGridMS/CmbInputMS pair, so both methods must agree on row numbers.
        Call SetInputArea(FGridMS, CmbInputMS)

        With FGridMS
            Select Case .CurrentCell.RowIndex
                ' Same two-way rule as the MS method: an exact first-item match selects 0, and
                ' anything else selects 1.
                Case 1 'ストローク検出
                    If StdModule.Language Then
                        CmbInputMS.Items.Add("使用する")
                        CmbInputMS.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                    Else
                        CmbInputMS.Items.Add(My.Resources.str564)
                        CmbInputMS.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()

                ' Row 3 here has no mark-type condition, so the Open/Close combo is always shown
                ' for this row.
                Case 3
                    CmbInputMS.Items.Add("Open")
                    CmbInputMS.Items.Add("Close")
                    ' Any value other than exactly "Open" selects Close.
                    If .CurrentCell.Value = "Open" Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()

                ' The unit list uses "nm" where the MS method uses μｍ. Row 3 in the same column
                ' still decides between the three-item and the single-item list.
                Case 5 'ｵ-ﾐﾝｸﾞﾓｰﾄﾞ
                    If StdModule.Language Then
                        If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
                            CmbInputMS.Items.Add("パルス")
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.Items.Add("度")
                            ' A value matching none of パルス, nm or 度 leaves SelectedIndex unset.
                            If .CurrentCell.Value = "パルス" Then
                                CmbInputMS.SelectedIndex = 0
                            ElseIf .CurrentCell.Value = "nm" Then
                                CmbInputMS.SelectedIndex = 1
                            ElseIf .CurrentCell.Value = "度" Then
                                CmbInputMS.SelectedIndex = 2
                            End If
                        Else
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.SelectedIndex = 0
                        End If
                    Else
                        ' In the resource branch, "nm" is still a literal rather than a resource
                        ' string. A cell must therefore hold exactly "nm" to select index 1 under
                        ' either language setting.
                        If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
                            CmbInputMS.Items.Add(My.Resources.str194)
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.Items.Add(My.Resources.str590)
                            If .CurrentCell.Value = My.Resources.str194 Then
                                CmbInputMS.SelectedIndex = 0
                            ElseIf .CurrentCell.Value = "nm" Then
                                CmbInputMS.SelectedIndex = 1
                            ElseIf .CurrentCell.Value = My.Resources.str590 Then
                                CmbInputMS.SelectedIndex = 2
                            End If
                        Else
                            ' When row 3 is not "Open", nm is the only option and is selected
                            ' regardless of the cell's current text.
                            CmbInputMS.Items.Add("nm")
                            CmbInputMS.SelectedIndex = 0
                        End If
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()

                ' Row 16 repeats the two-way rule: a first-item match selects 0, and anything else
                ' selects 1.
                Case 16 '加減速
                    If StdModule.Language Then
                        CmbInputMS.Items.Add("する")
                        CmbInputMS.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                    Else
                        CmbInputMS.Items.Add(My.Resources.str568)
                        CmbInputMS.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then CmbInputMS.SelectedIndex = 0 Else CmbInputMS.SelectedIndex = 1
                    End If
                    CmbInputMS.Visible = True
                    CmbInputMS.Focus()
            End Select
        End With
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'プログラム機能     :３分割スリットセル入力設定 S
    'プログラム名       :ReadyInputOMEC
    'ハ゛ーション      :Ver01.00 　新規作成
    '                   :Ver01.01 　Menu Y2016.04.19
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub ReadyInputOMEC()
        ' The OMEC grid uses a different layout: choice rows are 1, 4 and 13, and row 4's list
        ' does not depend on any other row.
        Call SetInputArea(FGridOMEC, CmbInputOMEC)

        With FGridOMEC
            Select Case .CurrentCell.RowIndex
                Case 1
                    If StdModule.Language Then
                        CmbInputOMEC.Items.Add("使用する")
                        CmbInputOMEC.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then CmbInputOMEC.SelectedIndex = 0 Else CmbInputOMEC.SelectedIndex = 1
                    Else
                        CmbInputOMEC.Items.Add(My.Resources.str564)
                        CmbInputOMEC.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then CmbInputOMEC.SelectedIndex = 0 Else CmbInputOMEC.SelectedIndex = 1
                    End If
                    CmbInputOMEC.Visible = True
                    CmbInputOMEC.Focus()

                ' Row 3 is matched with an empty body, so it behaves like an unlisted row:
                ' SetInputArea has run, but no combo is shown.
                Case 3
                ' The unit list has only two entries, with no degree option. A cell matching
                ' neither leaves SelectedIndex unset.
                Case 4 'ｵ-ﾐﾝｸﾞﾓｰﾄﾞ
                    If StdModule.Language Then
                        CmbInputOMEC.Items.Add("パルス")
                        CmbInputOMEC.Items.Add("μｍ")
                        If .CurrentCell.Value = "パルス" Then
                            CmbInputOMEC.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = "μｍ" Then
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    Else
                        ' str194 and str195 occupy the same positions as パルス and μｍ, so indexes 0
                        ' and 1 mean the same in both languages.
                        CmbInputOMEC.Items.Add(My.Resources.str194)
                        CmbInputOMEC.Items.Add(My.Resources.str195)
                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInputOMEC.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = My.Resources.str195 Then
                            CmbInputOMEC.SelectedIndex = 1
                        End If
                    End If
                    CmbInputOMEC.Visible = True
                    CmbInputOMEC.Focus()

                ' Acceleration/deceleration sits at row 13 in this grid, not row 16. A first-item
                ' match selects 0, and anything else selects 1.
                Case 13 '加減速
                    If StdModule.Language Then
                        CmbInputOMEC.Items.Add("する")
                        CmbInputOMEC.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then CmbInputOMEC.SelectedIndex = 0 Else CmbInputOMEC.SelectedIndex = 1
                    Else
                        CmbInputOMEC.Items.Add(My.Resources.str568)
                        CmbInputOMEC.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then CmbInputOMEC.SelectedIndex = 0 Else CmbInputOMEC.SelectedIndex = 1
                    End If

                    CmbInputOMEC.Visible = True
                    CmbInputOMEC.Focus()
            End Select
        End With
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'プログラム機能     :パルスモータレシーバスリットセル入力設定 S
    'プログラム名       :ReadyInputPKA
    'ハ゛ーション      :Ver01.00 　新規作成
    '                   :Ver01.01 　Menu Y2016.04.19
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub ReadyInputPKA()
        ' The PKA grid's choice rows are 1, 4 and 8.
        Call SetInputArea(FGridPKA, CmbInputPKA)

        With FGridPKA
            Select Case .CurrentCell.RowIndex
                ' This is a two-way choice: an exact first-item match selects 0, and any other
                ' value selects 1.
                Case 1
                    If StdModule.Language Then
                        CmbInputPKA.Items.Add("使用する")
                        CmbInputPKA.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then CmbInputPKA.SelectedIndex = 0 Else CmbInputPKA.SelectedIndex = 1
                    Else
                        CmbInputPKA.Items.Add(My.Resources.str564)
                        CmbInputPKA.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then CmbInputPKA.SelectedIndex = 0 Else CmbInputPKA.SelectedIndex = 1
                    End If
                    CmbInputPKA.Visible = True
                    CmbInputPKA.Focus()

                ' The three-item unit list is always offered here; there is no Open/Close row to
                ' narrow it.
                Case 4 'ｵ-ﾐﾝｸﾞﾓｰﾄﾞ
                    If StdModule.Language Then
                        CmbInputPKA.Items.Add("パルス")
                        CmbInputPKA.Items.Add("μｍ")
                        CmbInputPKA.Items.Add("度")
                        ' Unlike the other unit lists, the final Else always sets a selection. Any
                        ' unmatched value selects index 2; for example, a cell holding "nm" or an
                        ' empty string selects 度.
                        If .CurrentCell.Value = "パルス" Then
                            CmbInputPKA.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = "μｍ" Then
                            CmbInputPKA.SelectedIndex = 1
                        Else
                            CmbInputPKA.SelectedIndex = 2
                        End If

                    Else
                        CmbInputPKA.Items.Add(My.Resources.str194)
                        CmbInputPKA.Items.Add(My.Resources.str195)
                        CmbInputPKA.Items.Add(My.Resources.str590)
                        ' The same fallback applies to resource strings: anything other than
                        ' str194 or str195 selects str590 at index 2.
                        If .CurrentCell.Value = My.Resources.str194 Then
                            CmbInputPKA.SelectedIndex = 0
                        ElseIf .CurrentCell.Value = My.Resources.str195 Then
                            CmbInputPKA.SelectedIndex = 1
                        Else
                            CmbInputPKA.SelectedIndex = 2
                        End If
                    End If

                    CmbInputPKA.Visible = True
                    CmbInputPKA.Focus()

                ' Acceleration/deceleration is at row 8 here. A first-item match selects 0, and
                ' anything else selects 1.
                Case 8 '加減速
                    If StdModule.Language Then
                        CmbInputPKA.Items.Add("する")
                        CmbInputPKA.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then CmbInputPKA.SelectedIndex = 0 Else CmbInputPKA.SelectedIndex = 1
                    Else
                        CmbInputPKA.Items.Add(My.Resources.str568)
                        CmbInputPKA.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then CmbInputPKA.SelectedIndex = 0 Else CmbInputPKA.SelectedIndex = 1
                    End If

                    CmbInputPKA.Visible = True
                    CmbInputPKA.Focus()
            End Select
        End With
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'プログラム機能     :楕円スリットセル入力設定 S
    'プログラム名       :ReadyInputECC
    'ハ゛ーション      :Ver01.00 　新規作成
    '                   :Ver01.01 　Menu Y2016.04.19
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub ReadyInputECC()
        ' The ECC grid's choice rows are 1, 3 and 13.
        Call SetInputArea(FGridECC, CmbInputECC)

        With FGridECC
            Select Case .CurrentCell.RowIndex
                ' Same two-way rule: an exact first-item match selects 0, and anything else
                ' selects 1.
                Case 1 'ストローク検出
                    If StdModule.Language Then
                        CmbInputECC.Items.Add("使用する")
                        CmbInputECC.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then CmbInputECC.SelectedIndex = 0 Else CmbInputECC.SelectedIndex = 1
                    Else
                        CmbInputECC.Items.Add(My.Resources.str564)
                        CmbInputECC.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then CmbInputECC.SelectedIndex = 0 Else CmbInputECC.SelectedIndex = 1
                    End If
                    CmbInputECC.Visible = True
                    CmbInputECC.Focus()

                ' This is a four-way choice whose item order defines the indexes 0 to 3. Select
                ' Case compares the cell text with each literal, and no match leaves SelectedIndex
                ' unset.
                Case 3 'ゴニオメータ
                    If StdModule.Language Then
                        ' The Japanese captions use half-width katakana, so the cell text must use
                        ' the same half-width characters to match.
                        CmbInputECC.Items.Add("なし")
                        CmbInputECC.Items.Add("ﾎﾟｼﾞｼｮﾅｰ")
                        CmbInputECC.Items.Add("ﾛｰﾃｰﾀｰ")
                        CmbInputECC.Items.Add("ｺﾞﾆｵﾒｰﾀ")
                        Select Case .CurrentCell.Value
                            Case "なし"
                                CmbInputECC.SelectedIndex = 0
                            Case "ﾎﾟｼﾞｼｮﾅｰ"
                                CmbInputECC.SelectedIndex = 1
                            Case "ﾛｰﾃｰﾀｰ"
                                CmbInputECC.SelectedIndex = 2
                            Case "ｺﾞﾆｵﾒｰﾀ"
                                CmbInputECC.SelectedIndex = 3
                        End Select
                    Else
                        ' The non-Japanese branch uses fixed English literals rather than resource
                        ' strings, in the same order as the Japanese items.
                        CmbInputECC.Items.Add("None")
                        CmbInputECC.Items.Add("Positioner")
                        CmbInputECC.Items.Add("Rotator")
                        CmbInputECC.Items.Add("Goniometer")
                        Select Case .CurrentCell.Value
                            Case "None"
                                CmbInputECC.SelectedIndex = 0
                            Case "Positioner"
                                CmbInputECC.SelectedIndex = 1
                            Case "Rotator"
                                CmbInputECC.SelectedIndex = 2
                            Case "Goniometer"
                                CmbInputECC.SelectedIndex = 3
                        End Select
                    End If
                    CmbInputECC.Visible = True
                    CmbInputECC.Focus()

                ' Acceleration/deceleration is at row 13 in this grid. A first-item match selects
                ' 0, and anything else selects 1.
                Case 13 '加減速
                    If StdModule.Language Then
                        CmbInputECC.Items.Add("する")
                        CmbInputECC.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then CmbInputECC.SelectedIndex = 0 Else CmbInputECC.SelectedIndex = 1
                    Else
                        CmbInputECC.Items.Add(My.Resources.str568)
                        CmbInputECC.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then CmbInputECC.SelectedIndex = 0 Else CmbInputECC.SelectedIndex = 1
                    End If

                    CmbInputECC.Visible = True
                    CmbInputECC.Focus()
            End Select
        End With
    End Sub


    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'プログラム機能     :パルスモータレシーバスリットセル入力設定 S
    'プログラム名       :ReadyInputRMC
    'ハ゛ーション      :Ver01.00 　新規作成
    '                   :Ver01.01 　Menu Y2016.04.19
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub ReadyInputRMC()
        ' The RMC grid has only two choice rows, 1 and 11, and every other row gets no combo.
        Call SetInputArea(FGridRMC, CmbInputRMC)

        With FGridRMC
            Select Case .CurrentCell.RowIndex
                ' Same two-way rule as the other grids: an exact first-item match selects 0, and
                ' any other value selects 1.
                Case 1
                    If StdModule.Language Then
                        CmbInputRMC.Items.Add("使用する")
                        CmbInputRMC.Items.Add("使用しない")
                        If .CurrentCell.Value = "使用する" Then CmbInputRMC.SelectedIndex = 0 Else CmbInputRMC.SelectedIndex = 1
                    Else
                        CmbInputRMC.Items.Add(My.Resources.str564)
                        CmbInputRMC.Items.Add(My.Resources.str565)
                        If .CurrentCell.Value = My.Resources.str564 Then CmbInputRMC.SelectedIndex = 0 Else CmbInputRMC.SelectedIndex = 1
                    End If
                    CmbInputRMC.Visible = True
                    CmbInputRMC.Focus()

                ' Acceleration/deceleration is at row 11 in this grid. "する" or str568 selects 0,
                ' and anything else selects 1.
                Case 11 '加減速
                    If StdModule.Language Then
                        CmbInputRMC.Items.Add("する")
                        CmbInputRMC.Items.Add("しない")
                        If .CurrentCell.Value = "する" Then CmbInputRMC.SelectedIndex = 0 Else CmbInputRMC.SelectedIndex = 1
                    Else
                        CmbInputRMC.Items.Add(My.Resources.str568)
                        CmbInputRMC.Items.Add(My.Resources.str569)
                        If .CurrentCell.Value = My.Resources.str568 Then CmbInputRMC.SelectedIndex = 0 Else CmbInputRMC.SelectedIndex = 1
                    End If
                    CmbInputRMC.Visible = True
                    CmbInputRMC.Focus()
            End Select
        End With
    End Sub

End Class
