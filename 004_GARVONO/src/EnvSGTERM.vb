''' <summary>
''' Copies shared setting values into option buttons, combo boxes and text boxes when the form
''' loads, lets the user change them, and writes them all back when OK is pressed. Load calls
''' PerformClick on several radio buttons so that their Click handlers set the initial visible and
''' enabled state of dependent controls, exactly as a user click would. OK checks the speed-up area
''' with CheckTextFast before storing it, then updates the main form's CmdSpeedUp button. Cancel
''' closes the form without writing anything back. Three buttons open other settings dialogs
''' modally.
''' </summary>
Public Class EnvSGTERM

    '-------------------------------------------------------------------------------
    '   フォーム ロード時 初期化処理
    '-------------------------------------------------------------------------------
    Private Sub EnvSGTERM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' フラグを読み込み
        If Dir_Flg = True Then
            ' Dir_Flg True maps to the first (row, top to bottom) option, and OK writes True back
            ' only when this option is checked.
            _OptDir_0.Checked = True
        Else
            _OptDir_1.Checked = True
        End If

        ' 空白セル
        Select Case SpaceCell_Flg
            ' SpaceCell_Flg is expected to be 0, 1 or 2; any other value matches no Case, so no
            ' option is set here and the designer default stays.
            Case 0
                _OptSpace_0.Checked = True
            Case 1
                _OptSpace_1.Checked = True
            Case 2
                _OptSpace_2.Checked = True
        End Select

        ' 終了記号
        If EndStr_Flg Then
            _OptEndStr_1.Checked = True
            ' Only the first 10 characters of EndCell_Str are loaded, and OK stores
            ' TxtEndStr.Text, so a longer saved string is cut to 10 characters once OK is pressed.
            TxtEndStr.Text = Mid(EndCell_Str, 1, 10)
            ' Setting Checked does not raise Click, so PerformClick is needed to run
            ' _OptEndStr_1_Click and give CmbEndType and TxtEndStr the same state a user click
            ' would.
            _OptEndStr_1.PerformClick()
        Else
            _OptEndStr_0.Checked = True
            _OptEndStr_0.PerformClick()
        End If
        ' EndType True is index 0 ("All" in English) and False is index 1; OK reverses this
        ' mapping.
        If EndType Then
            CmbEndType.SelectedIndex = 0
        Else
            CmbEndType.SelectedIndex = 1
        End If
        ' 終了記号
        If EndStr_Flg = True Then
            CmbEndType.Visible = True
        Else
            CmbEndType.Visible = False
        End If
        ' 現在位置表示
        CurPosLabel.BackColor = System.Drawing.ColorTranslator.FromOle(CurPos_Color)
        If CurPos_Flg = True Then
            _OptCurPos_1.Checked = True
            ' _OptCurPos_1_Click enables the colour button and disables the speed-up group, and
            ' the _0 handler does the reverse, so the speed-up choice can only be edited while
            ' current-position display is off.
            _OptCurPos_1.PerformClick()
        Else
            _OptCurPos_0.Checked = True
            _OptCurPos_0.PerformClick()
        End If

        ' Excel終了設定
        If ExlClose Then
            _OptExcelClose_1.Checked = True
            _OptExcelClose_1.PerformClick()
        Else
            _OptExcelClose_0.Checked = True
            _OptExcelClose_0.PerformClick()
        End If

        '終了確認メッセ－ジ
        If ExlCloseMsg Then
            CmbExcelClose.SelectedIndex = 0
        Else
            CmbExcelClose.SelectedIndex = 1
        End If

        '終了確認
        If ExlClose = True Then
            LblExcelClose.Visible = True
            CmbExcelClose.Visible = True
        Else
            LblExcelClose.Visible = False
            CmbExcelClose.Visible = False
        End If

        ' 自動テスト
        If Auto_Test Then
            _OptAutoTest_1.Checked = True
        Else
            _OptAutoTest_0.Checked = True
        End If

        ' スクロール
        If Scroll_Flg = True Then
            _OptScroll_0.Checked = True
        Else
            _OptScroll_1.Checked = True
        End If

        ' ウィンドウの大きさ
        Select Case WindowSize
            Case 0
                _OptWindowSize_0.Checked = True
            Case 1
                _OptWindowSize_1.Checked = True
            Case 2
                _OptWindowSize_2.Checked = True
        End Select

        'Beep_Flg を読み込み
        If BeepSound Then
            _OptionBeep_0.Checked = False
            _OptionBeep_1.Checked = True
        Else
            _OptionBeep_0.Checked = True
            _OptionBeep_1.Checked = False
        End If

        'AreaStr を読み込み
        TextFast.Text = AreaStr

        '高速化
        If UseCellTblFlg Then
            RadioFast1.Checked = False
            RadioFast2.Checked = True

            LabelFast.Enabled = True
            TextFast.Enabled = True
        Else
            RadioFast1.Checked = True
            RadioFast2.Checked = False

            LabelFast.Enabled = False
            TextFast.Enabled = False
        End If

        ' With Language False, captions are replaced with English text, and with True the designer
        ' captions remain. Combo items are replaced by index, so index 0 must stay All/Yes and
        ' index 1 Sheet/No to match the mappings in Load and OK.
        If Not Language Then
            Me.Text = "Properties..."
            Frame10.Text = "Direction"
            _OptDir_0.Text = "Row(Top->Bottom)"
            _OptDir_1.Text = "Column(Left->Rigth)"

            Frame6.Text = "Empty Cell"
            _OptSpace_0.Text = "Next"
            _OptSpace_1.Text = "Ignore"
            _OptSpace_2.Text = "End"
            Frame7.Text = "End Symbol"
            _OptEndStr_0.Text = "Not Use"
            _OptEndStr_1.Text = "Use"
            CmbEndType.Items(0) = "All"
            CmbEndType.Items(1) = "Sheet"

            Frame12.Text = "Auto Communication Test"
            _OptAutoTest_0.Text = "No"
            _OptAutoTest_1.Text = "Yes"

            GroupBox1.Text = "Program end sound"
            _OptionBeep_0.Text = "Not sound"
            _OptionBeep_1.Text = "Sound"
            Frame9.Text = "Show Position"
            _OptCurPos_0.Text = "No"
            _OptCurPos_1.Text = "Yes"
            CmdCurPosChg.Text = "Change"
            Label18.Text = "(As for Excel color may differ)"
            Frame19.Text = "Form/Output/List Settings"
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            CmdFormatSet.Text = "Form Settings"
            CmdResultSet.Text = "Output Settings"
            CmdListSet.Text = "List Settings"
            Frame8.Text = "Exit Excel"
            Label21.Text = "After the Instruction sheet is ended."
            _OptExcelClose_0.Text = "Not Exit"
            _OptExcelClose_1.Text = "Exit"
            LblExcelClose.Text = "Show Message"
            CmbExcelClose.Items(0) = "Yes"
            CmbExcelClose.Items(1) = "No"

            Frame16.Text = "Excel State (In the running of Instruction sheet) "
            Frame17.Text = "Scroll"
            _OptScroll_0.Text = "Yes"
            _OptScroll_1.Text = "No"
            Frame18.Text = "Window State"
            _OptWindowSize_0.Text = "Normal"
            _OptWindowSize_1.Text = "Maximized"
            _OptWindowSize_2.Text = "Minimized"
            CancelButton_Renamed.Text = "Cancel"
            GroupBoxFast.Text = "Speed up"
            RadioFast1.Text = "No"
            RadioFast2.Text = "Yes"
            LabelFast.Text = "Area:"

        End If

    End Sub

    '-------------------------------------------------------------------------------
    '   OK クリック時 処理 ("OK"以外のComboBoxとTextBoxで入力会所を反映)
    '-------------------------------------------------------------------------------
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' 動作方向
        If _OptDir_0.Checked Then
            Dir_Flg = True
        Else
            Dir_Flg = False
        End If

        ' 空白セル
        If _OptSpace_0.Checked Then
            ' If no option is checked, SpaceCell_Flg keeps its previous value; WindowSize below
            ' behaves the same way.
            SpaceCell_Flg = 0
        ElseIf _OptSpace_1.Checked Then
            SpaceCell_Flg = 1
        ElseIf _OptSpace_2.Checked Then
            SpaceCell_Flg = 2
        End If

        ' 終了記号
        If _OptEndStr_1.Checked Then
            EndStr_Flg = True
        Else
            EndStr_Flg = False
        End If

        ' A SelectedIndex of -1 falls into Else and gives False, the same as index 1. On the next
        ' line the text box is saved into EndCell_Str even when the end symbol is set to Not Use.
        If CmbEndType.SelectedIndex = 0 Then
            EndType = True
        Else
            EndType = False
        End If

        ' 終了記号
        EndCell_Str = TxtEndStr.Text

        ' 自動テスト
        If _OptAutoTest_1.Checked Then
            Auto_Test = True
        Else
            Auto_Test = False
        End If

        ' Beep_Flg
        If _OptionBeep_1.Checked Then
            BeepSound = True
        Else
            BeepSound = False
        End If

        ' 現在位置表示色
        CurPos_Color = System.Drawing.ColorTranslator.ToOle(CurPosLabel.BackColor)

        ' 現在位置表示
        If _OptCurPos_1.Checked Then
            CurPos_Flg = True
        Else
            CurPos_Flg = False
        End If

        ' スクロール
        If _OptScroll_0.Checked Then
            Scroll_Flg = True
        Else
            Scroll_Flg = False
        End If

        ' Excel終了設定
        If _OptExcelClose_1.Checked Then
            stdDefine.ExlClose = True
        Else
            stdDefine.ExlClose = False
        End If
        ' The message choice is stored even when Not Exit is selected and the combo is hidden.
        If CmbExcelClose.SelectedIndex = 0 Then
            stdDefine.ExlCloseMsg = True
        Else
            stdDefine.ExlCloseMsg = False
        End If

        If _OptWindowSize_0.Checked Then
            WindowSize = 0
        ElseIf _OptWindowSize_1.Checked Then
            WindowSize = 1
        ElseIf _OptWindowSize_2.Checked Then
            WindowSize = 2
        End If

        ' The area is validated only when speed-up is on. On failure CheckTextFast has already
        ' shown a message, and Exit Sub keeps the form open. By then every setting above has been
        ' written to the shared values, and only AreaStr, UseCellTblFlg and the main form button
        ' stay unchanged.
        If RadioFast2.Checked = True Then
            If CheckTextFast(TextFast.Text) = False Then
                Exit Sub
            End If
        End If
        ' With speed-up off, the text is stored without any check, even if it is empty.
        AreaStr = TextFast.Text

        If (RadioFast1.Checked) Then
            UseCellTblFlg = False
        Else
            UseCellTblFlg = True
        End If

        ' Keeps the main form's speed-up button in step with the flag just stored.
        My.Forms.MainForm.CmdSpeedUp.Enabled = UseCellTblFlg

        ' Edits live only in the controls until this point, so once the form is closed and
        ' disposed only the shared values carry them.
        Me.Close()
        Me.Dispose()

    End Sub

    '-------------------------------------------------------------------------------
    '   現在位置表示色 変更ボタンクリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub CmdCurPosChg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCurPosChg.Click

        ' Seeds the colour dialog with the label's current colour. A chosen colour reaches
        ' CurPos_Color only if OK is later pressed on this form.
        CDlColor.Color = CurPosLabel.BackColor
        If CDlColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CurPosLabel.BackColor = CDlColor.Color
        Else
            '（未処理）キャンセルされた時
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '   書式設定クリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub CmdFormatSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFormatSet.Click

        ' The settings dialog is shown modally, so this form waits until it closes. This form's
        ' Cancel touches nothing that dialog changes.
        FormatDialog.ShowDialog()

    End Sub

    '-------------------------------------------------------------------------------
    '   結果出力先設定クリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub CmdResultSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdResultSet.Click

        ResultDialog.ShowDialog()

    End Sub

    '-------------------------------------------------------------------------------
    '   リスト設定クリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub CmdListSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdListSet.Click

        ListDialog.ShowDialog()

    End Sub

    '-------------------------------------------------------------------------------
    '   終了記号オプションボタン クリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub _OptEndStr_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptEndStr_0.Click

        ' Hides the scope combo and locks the text box; the text is kept and is still saved on OK.
        CmbEndType.Visible = False
        TxtEndStr.Enabled = False

    End Sub

    '-------------------------------------------------------------------------------
    '   終了記号オプションボタン クリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub _OptEndStr_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptEndStr_1.Click

        CmbEndType.Visible = True
        TxtEndStr.Enabled = True

    End Sub

    '-------------------------------------------------------------------------------
    '   現在位置表示　クリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub _OptCurPos_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptCurPos_0.Click

        ' These two handlers are the only code here that sets GroupBoxFast.Enabled, so the group's
        ' state always follows the current-position choice.
        CmdCurPosChg.Enabled = False
        GroupBoxFast.Enabled = True

    End Sub

    '-------------------------------------------------------------------------------
    '   現在位置表示　クリック時 処理
    '-------------------------------------------------------------------------------
    Private Sub _OptCurPos_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptCurPos_1.Click

        CmdCurPosChg.Enabled = True
        GroupBoxFast.Enabled = False

    End Sub

    '-------------------------------------------------------------------------------
    '   ExcelCloseCheck オプションボタンクリック時(OK以外のボタンはオプションボタン
    '   クリックと同時に処理
    '-------------------------------------------------------------------------------
    Private Sub _OptExcelClose_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptExcelClose_0.Click

        ' Hides the message choice; its combo value stays and is still saved on OK.
        LblExcelClose.Visible = False
        CmbExcelClose.Visible = False
    End Sub


    '-------------------------------------------------------------------------------
    '   ExcelCloseCheck オプションボタンクリック時(OK以外のボタンはオプションボタン
    '   クリックと同時に処理
    '-------------------------------------------------------------------------------
    Private Sub _OptExcelClose_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptExcelClose_1.Click

        LblExcelClose.Visible = True
        CmbExcelClose.Visible = True

    End Sub

    '-------------------------------------------------------------------------------
    '   キャンセル時 処理
    '-------------------------------------------------------------------------------
    Private Sub CancelButton_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton_Renamed.Click

        ' Closes without writing any control back, so the shared settings, including the
        ' current-position colour, stay as they were when the form opened.
        Me.Close()
        Me.Dispose()

    End Sub

    '-------------------------------------------------------------------------------
    '   高速化ラジオボタンクリック時
    '-------------------------------------------------------------------------------
    Private Sub RadioFast1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFast1.Click

        ' Enables the area input only when speed-up is Yes, mirroring what Load sets from
        ' UseCellTblFlg.
        LabelFast.Enabled = False
        TextFast.Enabled = False
    End Sub

    Private Sub RadioFast2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFast2.Click

        LabelFast.Enabled = True
        TextFast.Enabled = True
    End Sub

    '-------------------------------------------------------------------------------
    '    入力チェック
    '       引き数    :ByVal Range As String 指定範囲
    '       戻り値    :Boolean     True  :正常入力
    '                               False :異常入力
    '-------------------------------------------------------------------------------
    Private Function CheckTextFast(ByVal Range As String) As Boolean

        Dim MsgStr1 As String '1文字格納
        Dim ColText As String 'アルファベット抽出
        Dim RowText As String '数字抽出
        Dim StrDiv As String '範囲左文字列格納
        Dim StrDiv3 As String '範囲右文字列格納
        Dim RangeChk As Short '範囲チェック
        Dim Kensa_F As Short 'ループカウンタ

        ' 空の場合、異常処理へ
        If Range = "" Then
            ' Empty input goes straight to the error message.
            GoTo HenAriError
        End If

        RowText = ""
        ColText = ""
        ' InStr gives the 1-based position of the first ":", or 0 when there is none. In that case
        ' the If block is skipped and control falls through into HenAriError.
        RangeChk = InStr(Range, ":")
        ' ":"がない場合、異常処理へ
        If RangeChk <> 0 Then
            StrDiv = Mid(Range, 1, RangeChk - 1)
            ' For "A1:C10" (length 6), RangeChk is 3, so StrDiv = Mid(Range, 1, 2) = "A1" and
            ' StrDiv3 = Mid(Range, 4, 3) = "C10". Any further colon stays inside StrDiv3.
            StrDiv3 = Mid(Range, RangeChk + 1, Len(Range) - RangeChk)
            ' Each character is sorted on its own: those IsNumeric accepts go to RowText, all
            ' others to ColText, in order. So "A1" gives "A" and "1", and "1A" gives the same
            ' pair, because the order of letters and digits is not checked here.
            For Kensa_F = 1 To Len(StrDiv)
                MsgStr1 = Mid(StrDiv, Kensa_F, 1)
                If IsNumeric(MsgStr1) = True Then
                    RowText = RowText & MsgStr1
                Else
                    ColText = ColText & MsgStr1
                End If
            Next Kensa_F
            ' CheckColText and CheckRowText decide whether each part is acceptable. An empty side,
            ' as in ":C10", reaches them as "".
            If CheckColText(ColText) = False Then
                GoTo HenAriError
            End If
            If CheckRowText(RowText) = False Then
                GoTo HenAriError
            End If
            ' Clears the buffers so the right side's characters are not appended to the left
            ' side's parts.
            ColText = ""
            RowText = ""
            For Kensa_F = 1 To Len(StrDiv3)
                MsgStr1 = Mid(StrDiv3, Kensa_F, 1)
                If IsNumeric(MsgStr1) = True Then
                    RowText = RowText & MsgStr1
                Else
                    ColText = ColText & MsgStr1
                End If
            Next Kensa_F
            If CheckColText(ColText) = False Then
                GoTo HenAriError
            End If
            If CheckRowText(RowText) = False Then
                GoTo HenAriError
            End If
            ' True is returned only after all four checks pass, and in that case no message is
            ' shown.
            Return True
        End If
' Reached by GoTo from any failed check, and by fall-through when the input has no colon.
HenAriError:
        ' Language True selects the first message, matching Load, where False switches the form to
        ' English.
        If Language Then
            MsgBox("範囲指定エラー(A1～IV65536) (例 A1:C10)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
        Else
            MsgBox("Area error. (A1 - IV65536) (ex. A1:C10)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End If
        Return False
    End Function

End Class
