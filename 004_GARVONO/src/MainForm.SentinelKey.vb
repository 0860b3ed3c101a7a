' Checks for a license on a USB hardware key, places a combo-box editor over grid cells, and sets
' up the two grids of the Excel tab. Each license check follows one chain on the key: get the
' license for a fixed feature, sign a buffer, verify that signature with a public key, then
' release the license. Only a chain in which every step returns 0 gives True. Init_ExcelTab clears
' and rebuilds DGVSheet and DGVGrid, fills the device combo column from DeviceList and sets
' CurInstSheetNo to 0, which SetOutputDefault later uses to index InstSheet. The other handlers
' copy environment settings to and from a dialog, confirm closing, and fill blank result book and
' sheet names with InstBook and "Result".
Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region "*** Definition(Enum,Const,Type,Class) ***"
    '
    ' Definition(Enum,Const,Type,Class)
    '
#End Region

#Region "*************** Separate（処理） ****************"

    ' ***************************************
    ' 指示文字列の分解（機器）
    ' ***************************************
    Public Sub SeparateReadStrDev(ByRef ReadStr As String, ByRef ItemStr As String(), ByRef ValStr As String)
        ' Splits text of the form "[a,b,c]rest". The part between the first "[" and the next "]"
        ' is split on commas into ItemStr, and everything after that "]" goes into ValStr. For
        ' example, "[X,Y]10" gives ItemStr {"X","Y"} and ValStr "10", while "[]10" gives a single
        ' empty item.
        Dim Point_Start As Short
        Dim Point_End As Short
        Dim ItemStr1 As String

        ' Outputs are reset before parsing. When either bracket is missing, the caller gets a
        ' one-element ItemStr holding Nothing and an empty ValStr.
        ValStr = ""
        ReDim ItemStr(0)

        Point_Start = InStr(ReadStr, "[")
        If Point_Start = 0 Then Exit Sub

        ' The search for "]" starts at the "[", so a "]" that comes before the first "[" is
        ' ignored.
        Point_End = InStr(Point_Start, ReadStr, "]")
        If Point_End = 0 Then Exit Sub

        ItemStr1 = Mid(ReadStr, Point_Start + 1, Point_End - Point_Start - 1)
        ItemStr = Split(ItemStr1, ",")

        ValStr = Mid(ReadStr, Point_End + 1, Len(ReadStr) - Point_End)

    End Sub

#End Region

    ' =====================================================================
    ' ライセンスチェック実施
    ' -------------------------
    '   ERR_SUCCESS = 0				'Success
    '   ERR_FEATURE_NOT_FOUND = 2		'Feature not found
    '   ERR_NO_SENTINEL_KEY_FOUND = 3	'Sentinel Key not found
    '   ERR_EXPIRED_KEY = 11			'Trial period expired.
    '   ERR_TAMPERED = 18			    '	Internal Tamper pattern 
    ' =====================================================================
    ' <param name="MsgFlg">True:エラーメッセージ表示  False:表示しない</param>
    Public Function Do_Processing(ByRef MsgFlg As Boolean) As Boolean

        ' Returns True only when SFNTGetLicense, SFNTSign and SFNTVerify all return 0. When MsgFlg
        ' is True, each failing step shows its own message with the error code, in English when
        ' Language is False and in Japanese otherwise.
        Dim errorCode As Int32
        Dim featureID As UInt32
        Dim licenseFlags As Integer
        Dim featureIDValue As Long
        Dim SIGNLENGTH As Integer
        Dim SignatureBuffer As Byte()
        Dim messageBuffer As Byte()
        Dim Str_ErrCode As String
        Dim Ret As Short


        ReDim messageBuffer(SIGNLENGTH)
        ' SignatureBuffer has 43 bytes (indices 0 to 42). SFNTSign writes into it, and the same
        ' buffer is handed unchanged to SFNTVerify.
        ReDim SignatureBuffer(42)

        ' SOFTWARE_KEY must be filled before it is passed to SFNTGetLicense below.
        oSentinelKeysLicense.Initialize_SOFTWARE_KEY()

        featureIDValue = &HE4473BE7
        ' The hex literal is a negative Int32. Hex() gives its eight two's-complement digits and
        ' UInt32.Parse reads them back, so featureID holds the same 32 bits as an unsigned value
        ' without the overflow a direct conversion would raise.
        featureID = UInt32.Parse(Hex(CInt(featureIDValue)), System.Globalization.NumberStyles.HexNumber)
        licenseFlags = 32
        errorCode = oSentinelKey.SFNTGetLicense(featureID _
                                            , oSentinelKeysLicense.SOFTWARE_KEY _
                                            , 44498 _
                                            , licenseFlags _
                               )

        ' A failure here means no license is held, so this path returns without calling
        ' SFNTReleaseLicense.
        If errorCode <> 0 Then

            ' With MsgFlg False the caller can run the check silently and act only on the return
            ' value.
            If MsgFlg = True Then
                If Language = False Then
                    Str_ErrCode = "Failed to get the License!! Error code=" & errorCode & ".  Insert the USB Key !"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                Else
                    Str_ErrCode = "ライセンスがありません。エラーコード=" & errorCode & ".  USBキーを差込んでください。"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                End If
            End If
            Return False
        End If

        ' SIGNLENGTH is the length argument for both SFNTSign and SFNTVerify, so both calls
        ' receive the same value.
        SIGNLENGTH = 16
        ' The key signs messageBuffer into SignatureBuffer. Verification below succeeds only if
        ' that signature matches the public key set by
        ' Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC.
        errorCode = oSentinelKey.SFNTSign(1 _
                                            , messageBuffer _
                                            , SIGNLENGTH _
                                            , SignatureBuffer _
                           )


        If errorCode <> 0 Then
            If MsgFlg = True Then
                If Language = False Then
                    Str_ErrCode = "There is no license information!! Error code=" & errorCode & ".  Insert the USB Key !"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                Else
                    Str_ErrCode = "ライセンス情報がありません。エラーコード=" & errorCode & ".  正しいUSBキーを差込んでください。"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                End If
            End If

            ' From this point the license is held, so every exit releases it. The release result
            ' overwrites errorCode and is not checked.
            errorCode = oSentinelKey.SFNTReleaseLicense()                                'License Releas

            Return False
        End If

        ' Initialize the Public Key before calling the SFNTVerify function
        oSentinelKeysLicense.Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC()

        SIGNLENGTH = 16
        ' SFNTVerify is called with the public key, the same message buffer and length, and the
        ' signature just produced.
        errorCode = oSentinelKey.SFNTVerify(oSentinelKeysLicense.PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC _
                                            , messageBuffer _
                                            , SIGNLENGTH _
                                            , SignatureBuffer _
                           )

        If errorCode <> 0 Then
            If MsgFlg = True Then
                If Language = False Then
                    Str_ErrCode = "Failed to get the License information!! Error code=" & errorCode & ".  Insert the USB Key !"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                Else
                    Str_ErrCode = "ライセンス情報が誤りです。エラーコード=" & errorCode & ".  正しいUSBキーを差込んでください。"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                End If
            End If


            ' Release the license
            errorCode = oSentinelKey.SFNTReleaseLicense()
            Return False
        Else

            ' Release the license
            errorCode = oSentinelKey.SFNTReleaseLicense()
            ' The release is made on both branches so that the license is not left held whichever
            ' way verification ends.
            Return True

        End If

    End Function

    Public Function Do_ProcessingSGLCES(ByRef MsgFlg As Boolean) As Boolean

        ' Runs the same get, sign, verify and release chain as Do_Processing, using the
        ' oSentinelKeysLicenseSGLCES keys and another numeric argument to SFNTGetLicense. It goes
        ' through the same oSentinelKey object, so it should run as a separate call before or
        ' after Do_Processing, not interleaved with it.
        Dim errorCode As Int32
        Dim featureID As UInt32
        Dim licenseFlags As Integer
        Dim featureIDValue As Long
        Dim SIGNLENGTH As Integer
        Dim SignatureBuffer As Byte()
        Dim messageBuffer As Byte()
        Dim Str_ErrCode As String
        Dim Ret As Short


        ReDim messageBuffer(SIGNLENGTH)
        ReDim SignatureBuffer(42)

        ' This fills the software key of the SGLCES license object, not the one Do_Processing
        ' uses.
        oSentinelKeysLicenseSGLCES.Initialize_SOFTWARE_KEY()

        featureIDValue = &HE4473BE7
        featureID = UInt32.Parse(Hex(CInt(featureIDValue)), System.Globalization.NumberStyles.HexNumber)
        licenseFlags = 32
        errorCode = oSentinelKey.SFNTGetLicense(featureID _
                                            , oSentinelKeysLicenseSGLCES.SOFTWARE_KEY _
                                            , 65102 _
                                            , licenseFlags _
                               )

        If errorCode <> 0 Then

            If MsgFlg = True Then
                If Language = False Then
                    Str_ErrCode = "Failed to get the License!! Error code=" & errorCode & ".  Insert the USB Key !"
                    ' Only the license-acquisition failure title gets " +PLUS" appended.
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title + " +PLUS")
                Else
                    Str_ErrCode = "ライセンスがありません。エラーコード=" & errorCode & ".  USBキーを差込んでください。"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title + " +PLUS")
                End If
            End If
            Return False
        End If

        SIGNLENGTH = 16
        errorCode = oSentinelKey.SFNTSign(1 _
                                            , messageBuffer _
                                            , SIGNLENGTH _
                                            , SignatureBuffer _
                           )


        If errorCode <> 0 Then
            If MsgFlg = True Then
                If Language = False Then
                    Str_ErrCode = "There is no license information!! Error code=" & errorCode & ".  Insert the USB Key !"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                Else
                    Str_ErrCode = "ライセンス情報がありません。エラーコード=" & errorCode & ".  正しいUSBキーを差込んでください。"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                End If
            End If

            ' Once the license has been acquired, every exit releases it, as in Do_Processing.
            errorCode = oSentinelKey.SFNTReleaseLicense()                                'License Releas

            Return False
        End If

        ' Initialize the Public Key before calling the SFNTVerify function
        oSentinelKeysLicenseSGLCES.Initialize_PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC()

        SIGNLENGTH = 16
        ' The public key comes from oSentinelKeysLicenseSGLCES, so the signature is checked
        ' against that object's key.
        errorCode = oSentinelKey.SFNTVerify(oSentinelKeysLicenseSGLCES.PUBLIC_KEY_SP_LICENSESIGNANDVERIFY_ECC _
                                            , messageBuffer _
                                            , SIGNLENGTH _
                                            , SignatureBuffer _
                           )

        If errorCode <> 0 Then
            If MsgFlg = True Then
                If Language = False Then
                    Str_ErrCode = "Failed to get the License information!! Error code=" & errorCode & ".  Insert the USB Key !"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                Else
                    Str_ErrCode = "ライセンス情報が誤りです。エラーコード=" & errorCode & ".  正しいUSBキーを差込んでください。"
                    Ret = MsgBox(Str_ErrCode, , My.Application.Info.Title)
                End If
            End If

            ' Release the license
            errorCode = oSentinelKey.SFNTReleaseLicense()
            Return False
        Else

            ' Release the license
            errorCode = oSentinelKey.SFNTReleaseLicense()
            Return True

        End If

    End Function

    '=== セルピッカ ===
    Private Sub DGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        ' Places CmbFGridT over the clicked cell and selects the item whose text equals the cell
        ' value. Header clicks (RowIndex < 0) and plans with no axes are ignored.
        Dim RtnX As Integer, j As Integer, i As Short, MergeW As Integer

        If e.RowIndex < 0 Then Exit Sub
        If Plan.AxesCount = 0 Then Exit Sub

        With DGV

            ' This runs only when the last column is displayed. The widths of the displayed
            ' columns, including a partly shown one, are summed, and any excess over the visible
            ' width becomes RtnX. For example, Width 500 with row headers 40 gives MergeW 460;
            ' columns totalling 500 give RtnX 40, and the combo shifts 40 pixels left.
            If .FirstDisplayedScrollingColumnIndex + .DisplayedColumnCount(True) = .ColumnCount Then

                MergeW = .Width - .RowHeadersWidth
                j = 0
                For i = .FirstDisplayedScrollingColumnIndex To .FirstDisplayedScrollingColumnIndex + .DisplayedColumnCount(True) - 1
                    j = j + .Columns(i).Width
                Next
                If j > MergeW Then RtnX = j - MergeW Else RtnX = 0
            End If

        End With

        With DGV
            ' The top is placed directly under the column header.
            CmbFGridT.Top = .Top + .Columns(0).HeaderCell.Size.Height
            CmbFGridT.Left = .Left + .RowHeadersWidth

            ' Left starts at the edge of the row headers and adds the width of each displayed
            ' column left of the current one. For example, with column 0 first displayed and the
            ' current column 2, the widths of columns 0 and 1 are added.
            For i = .FirstDisplayedScrollingColumnIndex + 1 To .CurrentCell.ColumnIndex
                CmbFGridT.Left = CmbFGridT.Left + .Columns(i - 1).Width
            Next
            CmbFGridT.Width = .CurrentCell.Size.Width
            ' The combo is made 4 pixels taller than the cell.
            CmbFGridT.Height = .CurrentCell.Size.Height + 4

            CmbFGridT.Left = CmbFGridT.Left - RtnX
        End With

        ' When no item matches, the loop ends with i equal to Items.Count. The cell is then reset
        ' to the first item, which requires the combo to hold at least one item.
        For i = 0 To CmbFGridT.Items.Count - 1
            If DGV.CurrentCell.Value = CmbFGridT.Items.Item(i).ToString Then Exit For
        Next
        If i >= CmbFGridT.Items.Count Then
            DGV.CurrentCell.Value = CmbFGridT.Items.Item(0).ToString
            CmbFGridT.SelectedIndex = 0
        Else
            CmbFGridT.SelectedIndex = i
        End If
        CmbFGridT.Visible = True

        CmbFGridT.Focus()

    End Sub

    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' The combo position was worked out for the old scroll offset, so it is hidden rather than
        ' left over the wrong cell.
        CmbFGridT.Visible = False
    End Sub

    Private Sub CommandEnd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandEnd2.Click

        ' Cancel keeps the form open and OK closes it. The Japanese prompt is a literal, while the
        ' other language uses resource str1003.
        If Language Then
            If MsgBox("終了しますか？", vbOKCancel Or vbCritical Or vbQuestion, My.Application.Info.Title) = vbCancel Then
                Exit Sub
            End If
        Else
            If MsgBox(My.Resources.str1003, vbOKCancel Or vbCritical Or vbQuestion, My.Application.Info.Title) = vbCancel Then
                Exit Sub
            End If
        End If
        Me.Close()

    End Sub
    Private Sub CommandEnd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandEnd3.Click

        ' Behaves exactly like CommandEnd2_Click.
        If Language Then
            If MsgBox("終了しますか？", vbOKCancel Or vbCritical Or vbQuestion, My.Application.Info.Title) = vbCancel Then
                Exit Sub
            End If
        Else
            If MsgBox(My.Resources.str1003, vbOKCancel Or vbCritical Or vbQuestion, My.Application.Info.Title) = vbCancel Then
                Exit Sub
            End If
        End If
        Me.Close()

    End Sub

    '=== Environmental Selecting ===
    Private Sub Mnu_Env_SGEMCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu_Env_SGEMCS.Click

        ' The dialog is loaded with the current settings and shown modally. They are copied back
        ' only when Answer is True, so cancelling discards any edits.
        EnvDialog.Ex_Close = Excel_Close
        EnvDialog.Ex_MsgClose = Excel_CloseMsg
        EnvDialog.Separator = Text_SEPARATOR
        EnvDialog.SpaceNum = Text_SpaceNum
        EnvDialog.Time_Wrt = Time_Write
        EnvDialog.Return_Origin = Return_Org
        EnvDialog.ExcelDisplayMode = ExcelDisplayMode
        EnvDialog.Auto_Test = Auto_Test
        EnvDialog.Beep_Sound = BeepSound
        EnvDialog.PlanEndStrFlg = PlanEndStrFlg
        EnvDialog.PlanEndCellStr = PlanEndCellStr
        EnvDialog.ShowDialog()

        If EnvDialog.Answer = True Then

            Excel_Close = EnvDialog.Ex_Close
            Excel_CloseMsg = EnvDialog.Ex_MsgClose
            Text_SEPARATOR = EnvDialog.Separator
            Text_SpaceNum = EnvDialog.SpaceNum
            Time_Write = EnvDialog.Time_Wrt
            Return_Org = EnvDialog.Return_Origin
            ExcelDisplayMode = EnvDialog.ExcelDisplayMode
            Auto_Test = EnvDialog.Auto_Test
            BeepSound = EnvDialog.Beep_Sound

            PlanEndStrFlg = EnvDialog.PlanEndStrFlg
            PlanEndCellStr = EnvDialog.PlanEndCellStr
        End If

        ' Dispose must come after the copy-back, because the values are read from the dialog's
        ' properties.
        EnvDialog.Dispose()

    End Sub

    Public Sub Init_ExcelTab()
        '
        'EXCELボタンのデータ表示
        '
        CurInstSheetNo = -1
        ' Both sheet numbers start at -1. ReadyDGVSheet sets CurInstSheetNo to 0 only if it
        ' finishes without error, so after a failure it stays -1.
        OldInstSheetNo = -1

        '
        'SGEXCEL 初期化
        '
        ' ＤＧＶの準備
        ReadyDGVSheet()
        ' The sheet grid is prepared first and the range grid second. The device column is filled
        ' last, after ReadyDGVGrid has set up the grid.
        ReadyDGVGrid()
        ' ＧＲＥ　Ｖｉｓｉｂｌｅ
        FramSheetAll_xxx.Visible = False
        FramRange_xxx.Visible = False
        FramCell_xxx.Visible = False

        ' DGVGridメニューの準備
        ReadyDGVGrid_CL4()

    End Sub

    Private Sub ReadyDGVSheet()
        ' Any runtime error jumps to a message naming this method and the error, then returns. The
        ' grid may be left partly set up and CurInstSheetNo unchanged.
        On Error GoTo UnknownError
        Dim i As Integer, j As Integer

        ' Existing cells are blanked using the current counts before RowCount and ColumnCount are
        ' reset below.
        For i = 0 To DGVSheet.RowCount - 1
            For j = 0 To DGVSheet.ColumnCount - 1
                DGVSheet.Item(j, i).Value = ""
            Next
        Next
        DGVSheet.RowHeadersVisible = False
        DGVSheet.ColumnHeadersVisible = True
        DGVSheet.AllowUserToAddRows = False
        DGVSheet.AllowUserToDeleteRows = False
        DGVSheet.AllowUserToOrderColumns = False
        DGVSheet.AllowUserToResizeRows = False
        DGVSheet.AllowUserToResizeColumns = False
        DGVSheet.MultiSelect = False

        DGVSheet.ColumnCount = 3
        ' The 128 rows match the InstSheet indices 0 to 127 that SetOutputDefault and
        ' SetResultInBlank walk.
        DGVSheet.RowCount = 128

        If Language = False Then
            ' Items are replaced in the designer's order, which the format codes 0 to 4 follow.
            DGVSheet_CL3.Items.Clear()
            ' The existing comment fixes the item order: the format codes 0 to 4 follow these five
            ' entries.
            DGVSheet_CL3.Items.AddRange(New Object() {FORMAT_US_ALL, FORMAT_US_COL, FORMAT_US_ROW, FORMAT_US_RANGE, FORMAT_US_FORM})
        End If
        DGVSheet_CL3.DisplayStyleForCurrentCellOnly = True

        For i = 0 To 2
            DGVSheet.Columns.Item(i).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Next
        DGVSheet.Columns.Item(0).ReadOnly = True

        DGVSheet.Columns.Item(0).Width = 25
        DGVSheet.Columns.Item(1).Width = 300
        DGVSheet.Columns.Item(2).Width = 90

        If Language = True Then
            DGVSheet.Columns.Item(0).HeaderText = "№"
            DGVSheet.Columns.Item(1).HeaderText = "シート名"
            DGVSheet.Columns.Item(2).HeaderText = "指示形式"
        Else
            DGVSheet.Columns.Item(0).HeaderText = "No."
            DGVSheet.Columns.Item(1).HeaderText = "Sheet Name"
            DGVSheet.Columns.Item(2).HeaderText = "Mode"
        End If

        For i = 0 To 127
            ' Column 0 is read-only and shows 1-based numbers, 1 to 128, for row indices 0 to 127.
            DGVSheet.Item(0, i).Value = CStr(i + 1)
        Next

        DGVSheet.Item(1, 0).Selected = True
        ' The first sheet-name cell is selected and the grid scrolled to the top so that it starts
        ' at sheet 1.
        DGVSheet.FirstDisplayedScrollingRowIndex = 0

        CurInstSheetNo = 0
        Exit Sub

UnknownError:
        MsgBox("[ReadyDGVSheet]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub

    Private Sub ReadyDGVGrid()
        ' Same error handling as ReadyDGVSheet: a message names the method, then it returns.
        On Error GoTo UnknownError
        Dim i As Integer, j As Integer

        For i = 0 To DGVGrid.RowCount - 1
            For j = 0 To DGVGrid.ColumnCount - 1
                DGVGrid.Item(j, i).Value = ""
            Next
        Next
        DGVGrid.RowHeadersVisible = False
        DGVGrid.ColumnHeadersVisible = True
        DGVGrid.AllowUserToAddRows = False
        DGVGrid.AllowUserToDeleteRows = False
        DGVGrid.AllowUserToOrderColumns = False
        DGVGrid.AllowUserToResizeRows = False
        DGVGrid.AllowUserToResizeColumns = False
        DGVGrid.MultiSelect = False

        DGVGrid.ColumnCount = 7
        ' The 256 rows match the SelectTbl indices 0 to 255 used for each sheet.
        DGVGrid.RowCount = 256

        ' Column 6 is kept hidden, at minimum width and read-only; the user never sees or edits it.
        DGVGrid.Columns.Item(6).Visible = False

        For i = 0 To 6
            DGVGrid.Columns.Item(i).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Next
        DGVGrid.Columns.Item(0).ReadOnly = True
        DGVGrid.Columns.Item(6).ReadOnly = True

        DGVGrid.Columns.Item(0).Width = 25
        DGVGrid.Columns.Item(1).Width = 160
        DGVGrid.Columns.Item(2).Width = 25
        DGVGrid.Columns.Item(3).Width = 160
        DGVGrid.Columns.Item(4).Width = 60
        DGVGrid.Columns.Item(5).Width = 90
        ' MinimumWidth keeps the hidden column as narrow as the grid allows.
        DGVGrid.Columns.Item(6).Width = DGVGrid.Columns.Item(6).MinimumWidth

        If Language = True Then
            DGVGrid.Columns.Item(0).HeaderText = "№"
            DGVGrid.Columns.Item(1).HeaderText = "選択範囲"
            DGVGrid.Columns.Item(2).HeaderText = "色"
            DGVGrid.Columns.Item(3).HeaderText = "機器"
            DGVGrid.Columns.Item(4).HeaderText = "出力先"
            DGVGrid.Columns.Item(5).HeaderText = "送受信"
            DGVGrid.Columns.Item(6).HeaderText = "隠し"
        Else
            DGVGrid.Columns.Item(0).HeaderText = "No."
            DGVGrid.Columns.Item(1).HeaderText = "Selected Range"
            DGVGrid.Columns.Item(2).HeaderText = "Col"
            DGVGrid.Columns.Item(3).HeaderText = "Device"
            DGVGrid.Columns.Item(4).HeaderText = "Output"
            DGVGrid.Columns.Item(5).HeaderText = "Communication"
            DGVGrid.Columns.Item(6).HeaderText = "Hide"
        End If

        ' Numbers 1 to 256 are shown in the read-only column 0.
        For i = 0 To 255
            DGVGrid.Item(0, i).Value = CStr(i + 1)
        Next

        If Language = True Then
            ' DGVGrid_CL5 gets a localized caption in both languages, but only the English branch
            ' replaces DGVGrid_CL6's items.
            DGVGrid_CL5.Text = "参照"
        Else
            DGVGrid_CL5.Text = "Browse"

            ' Items are replaced in the designer's order. In Japanese mode the designer's text is
            ' kept.
            DGVGrid_CL6.Items.Clear()
            DGVGrid_CL6.Items.AddRange(New Object() {"Send", "Receive", "Send&Receive"})
        End If
        DGVGrid_CL4.DisplayStyleForCurrentCellOnly = True
        DGVGrid_CL6.DisplayStyleForCurrentCellOnly = True

        DGVGrid.Item(1, 0).Selected = True
        DGVGrid.FirstDisplayedScrollingRowIndex = 0

        Exit Sub

UnknownError:
        MsgBox("[ReadyDGVGrid]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub

    Private Sub ReadyDGVGrid_CL4()
        Dim i As Short

        ' Items are cleared first so that repeated calls do not duplicate devices. Entries 1 to 32
        ' are added until the first index where DeviceList(i) compares equal to False; later
        ' entries are skipped, and index 0 is never used.
        DGVGrid_CL4.Items.Clear()

        For i = 1 To 32
            If DeviceList(i) = False Then Exit For
            DGVGrid_CL4.Items.Add(DeviceList.Dev_Name(i))
        Next

    End Sub

    Private Sub Mnu_Env_SGTERM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mnu_Env_SGTERM.Click

        ' The dialog is shown modally, and no values are passed to or read back from it here.
        EnvSGTERM.ShowDialog()

    End Sub

    Public Sub SetOutputDefault()

        Dim i As Short, j As Short

        ' Every sheet and every one of its 256 selection rows gets InstBook and "Result" wherever
        ' the book or sheet is blank. Non-blank values are kept.
        For i = 0 To 127
            '
            'シート指示設定(ヘッダー)出力
            '
            ' 【シート】
            If InstSheet(i).ResultBook = "" Then InstSheet(i).ResultBook = InstBook
            If InstSheet(i).ResultSheet = "" Then InstSheet(i).ResultSheet = "Result"

            ' 【結果項目】
            For j = 0 To 255
                If InstSheet(i).SelectTbl(j).ResultBook = "" Then InstSheet(i).SelectTbl(j).ResultBook = InstBook
                If InstSheet(i).SelectTbl(j).ResultSheet = "" Then InstSheet(i).SelectTbl(j).ResultSheet = "Result"
            Next j
        Next i
        '
        OutputTbl(0).Book = InstBook
        OutputTbl(0).Sheet = "Result"
        '
        If OutputTbl(1).Book = "" Then OutputTbl(1).Book = InstBook
        If OutputTbl(1).Sheet = "" Then OutputTbl(1).Sheet = "Result"
        '
        If TxtOutBook.Text = "" Then TxtOutBook.Text = InstSheet(CurInstSheetNo).ResultBook
        If TxtOutSheet.Text = "" Then TxtOutSheet.Text = InstSheet(CurInstSheetNo).ResultSheet

    End Sub

    Private Sub SetResultInBlank()
        Dim i As Short, j As Short

        For i = 0 To 127
            '
            'シート指示設定(ヘッダー)出力
            '
            With InstSheet(i)
                ' Unlike SetOutputDefault, only sheets with a name are filled. Format 0 fills the
                ' sheet-level result, formats 1 to 3 fill only selection rows that have a Range,
                ' and any other format is left as it is.
                If .Name <> "" Then
                    Select Case .Format_Renamed
                        Case 0
                            If .ResultBook = "" Then .ResultBook = InstBook
                            If .ResultSheet = "" Then .ResultSheet = "Result"
                        Case 1, 2, 3 ' All, 全列, 全行
                            ' 【結果項目】
                            For j = 0 To 255
                                If .SelectTbl(j).Range <> "" Then
                                    If .SelectTbl(j).ResultBook = "" Then .SelectTbl(j).ResultBook = InstBook
                                    If .SelectTbl(j).ResultSheet = "" Then .SelectTbl(j).ResultSheet = "Result"
                                End If
                            Next j
                    End Select
                End If
            End With

        Next i

    End Sub

    Private Sub LabelStClear()
        ' Clears and hides the status label together, so an empty label is never left visible.
        LabelSt.Text = ""
        LabelSt.Visible = False
    End Sub

#Region "*************** Confirmation Toolbar(処理） ****************"

    ' ========================
    ' 機能設定全体のデータ表示
    ' ========================
    Public Sub DispData()

        '機器設定の表示
        DispDeviceTab()

        ' === SGEXCEL ===
        'シート設定の表示
        DispExcelTab()

    End Sub

#End Region

End Class
