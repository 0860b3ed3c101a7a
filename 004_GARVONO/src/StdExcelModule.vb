' Runs and checks communication tests for the instrument devices that an Excel instruction
' workbook refers to, and drives the whole test run. Exl_TestStart clears per-port run flags,
' dispatches each named instruction sheet by its format, then reports OK or the first port whose
' flag still reads 1. Exl_AutoTest and Exl_ConfirmTestResult walk the same sheets and range
' entries, turn each entry's DeviceNo into an interface type and number through DeviceList, and
' pass them to their Main counterparts. Results live in shared per-interface arrays: *_Test_Result
' holds 1 for passed and 2 for failed, and *RunTest holds 2 for confirmed and 1 for still needing
' a test. Each failure path ends in Exl_Error_SGTERM, which brings back the main window and shows
' the message.
Option Strict Off
Option Explicit On

Partial Module stdExcel


    '-------------------------------------------------------------------------------
    '   エクセル　現在処理位置の表示  'ADD 2009.02.19
    '       Flg ... True=指定位置 'False=復帰
    '-------------------------------------------------------------------------------
    Public Sub Exl_CurPosColor(ByRef Flg As Boolean)
        '
        On Error Resume Next

        ' Highlighting is optional: when CurPos_Flg is False, neither the paint nor the restore
        ' happens. Errors from the Excel object are swallowed by Resume Next, so a missing
        ' workbook or cell fails without any message.
        If CurPos_Flg = False Then Exit Sub

        ' True saves the cell at (Rw, Cl) and paints it, and False restores the cell saved by the
        ' last True call. Calls must therefore come in True-then-False pairs, because two True
        ' calls in a row would save the highlight itself and lose the original fill.
        If Flg = True Then
            'セルの色を保存 & 設定
            With xlInstObj.cells(Rw, Cl).Interior       'INT
                ' ColorIndex and Pattern are kept as well as Color, so the restore can bring back
                ' a fill state that the RGB Color value alone does not describe.
                SvColor = .Color
                SvColorIndex = .ColorIndex              'ADD 2009.05.18
                SvPattern = .Pattern                    'ADD 2009.05.18

                .Color = CurPos_Color
                ' Pattern 1 is Excel's solid fill, so CurPos_Color shows even where the cell had
                ' another pattern.
                .Pattern = 1S
            End With
            ' The position is remembered so that the restore reaches this cell even after Rw and
            ' Cl have moved on.
            SvRw = Rw
            SvCl = Cl
        Else
            'セルの色を復帰
            With xlInstObj.cells(SvRw, SvCl).Interior   'ADD 2009.05.18
                ' Color is written first and ColorIndex after it, so the saved index state is the
                ' one that stays. Pattern comes last and replaces the solid pattern set above.
                .Color = SvColor                           'INT
                .ColorIndex = SvColorIndex              'ADD 2009.05.18
                .Pattern = SvPattern                    'ADD 2009.05.18
            End With
        End If
        '
    End Sub


    '-------------------------------------------------------------------------------
    '   Wndをトップレベルにする
    '-------------------------------------------------------------------------------
    Public Sub Exl_DoTopMost(ByRef Mode As Boolean, ByRef Wnd As Form)
        Dim Ret As Integer

        'Wndを中央表示
        Dim StepX As Short = 15
        Dim StepY As Short = 15
        Dim PosX As Integer
        Dim PosY As Integer

        ' StepX and StepY cancel out under integer division. For a 1920-pixel screen and a
        ' 400-pixel form, (1920*15 - 400*15) \ 2 \ 15 = 22800 \ 2 \ 15 = 760, the same as (1920 -
        ' 400) \ 2, which centres the form. A form wider than the screen gives a negative
        ' position.
        PosX = (Screen.PrimaryScreen.Bounds.Width * StepX - Wnd.Width * StepX) \ 2 \ StepX '_ADD 2013/03/17_旧環境対応
        PosY = (Screen.PrimaryScreen.Bounds.Height * StepY - Wnd.Height * StepY) \ 2 \ StepY '_ADD 2013/03/17_旧環境対応

        ' Mode True passes -1 and False passes -2 as the insert-after handle, which Win32
        ' SetWindowPos treats as topmost and not topmost. The size goes through unchanged, since
        ' Width * 15 \ 15 equals Width.
        Ret = SetWindowPos( _
                    Wnd.Handle.ToInt32, _
                    CInt(IIf(Mode, -1S, -2S)), _
                    PosX, PosY, Wnd.Width * StepX \ StepX, Wnd.Height * StepY \ StepY, 80)

    End Sub
    '-------------------------------------------------------------------------------
    '   エクセル用　エラー処理(SGTERM)
    '-------------------------------------------------------------------------------
    Public Sub Exl_Error_SGTERM(ByRef Msg As String)
        '
        Call CancelDialog.Close()
        ' The run windows are closed and MainForm is shown before the message box, so the message
        ' appears with the main window in front.
        Call StepRunForm.Close()                                                    'ADD 2009.01.21
        Call MainForm.Show()                                                        'ADD 2008.03.01

        ' The status label changes only during a run test: the timer stops and the label becomes a
        ' red NG result.
        If RunTestFlg = True Then                                                   'MOD 2009.07.02
            MainForm.Timer1.Enabled = False
            MainForm.LabelSt.Visible = True
            MainForm.LabelSt.Text = "実行テスト ＮＧ"
            ' The Japanese text is written first and replaced when Language is False, so Language
            ' True means Japanese throughout this module.
            If Language = False Then                        'Add 2008.09.11
                MainForm.LabelSt.Text = "Test Result = NG"       'Add 2008.09.11
            End If                                          'Add 2008.09.11
            ' As an OLE colour, &HFF puts its full value in the red byte, giving pure red.
            MainForm.LabelSt.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        End If

        ' MsgBox is modal, so every caller's following steps, such as setting its False result,
        ' run only after the user closes the box.
        MsgBox(Msg, MsgBoxStyle.Exclamation, My.Application.Info.Title)

    End Sub

    '-------------------------------------------------------------------------------
    '   エクセル　自動実行のメイン　'MOD 2009.07.02
    '          作成日：2009.03.31
    '-------------------------------------------------------------------------------
    Public Function Exl_AutoTest() As Boolean
        ' Any runtime error in the scan, such as a DeviceNo outside the arrays, jumps to
        ' Err_SGTERM, which reports it and returns False.
        On Error GoTo Err_SGTERM

        Dim RangeCount As Short
        Dim SheetCount As Short
        Dim WkIfType As Short
        Dim WkNo As Short

        ' True is the default. It becomes False only on a failed device test or an error, and the
        ' first failure ends the whole scan.
        Exl_AutoTest = True

        ' All 128 sheet slots are scanned, and a slot whose Name is empty is treated as unused.
        For SheetCount = 0 To 127
            If InstSheet(SheetCount).Name <> "" Then
                Select Case InstSheet(SheetCount).Format_Renamed
                    Case 0
                        ' Format 0 tests the one device attached to the sheet itself. DeviceNo
                        ' indexes DeviceList to give the interface type and the port, address or
                        ' ID passed on.
                        WkIfType = DeviceList.Dev_IF(InstSheet(SheetCount).DeviceNo)
                        WkNo = DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)            ''ADD 2008.06.25
                        If Exl_AutoTestMain(WkIfType, WkNo) = True Then
                            ' On success, the device state and the per-interface result are both
                            ' set to 1 here too. A device that Exl_AutoTestMain skipped as already
                            ' passed therefore still gets both marks.
                            DeviceList.Dev_State(InstSheet(SheetCount).DeviceNo) = 1

                            Select Case DeviceList.Dev_IF(InstSheet(SheetCount).DeviceNo)
                                Case E_IFTYPE.RS232C
                                    RS_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 1
                                Case E_IFTYPE.GPIB
                                    GP_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 1
                                Case E_IFTYPE.USB
                                    USB_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 1  '_ADD 2010/06/28_USB追加
                                Case E_IFTYPE.LAN
                                    LAN_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 1  '_ADD 2010/06/28_USB追加
                            End Select
                        Else
                            ' On failure, state and result become 2 and the scan stops at once.
                            ' The error message has already been shown inside Exl_AutoTestMain, so
                            ' none is added here.
                            DeviceList.Dev_State(InstSheet(SheetCount).DeviceNo) = 2

                            Select Case DeviceList.Dev_IF(InstSheet(SheetCount).DeviceNo)
                                Case E_IFTYPE.RS232C
                                    RS_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 2
                                Case E_IFTYPE.GPIB
                                    GP_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 2
                                Case E_IFTYPE.USB
                                    USB_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 2  '_ADD 2010/06/28_USB追加
                                Case E_IFTYPE.LAN
                                    LAN_Test_Result(DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)) = 2  '_ADD 2010/06/28_USB追加
                            End Select
                            Exl_AutoTest = False
                            Exit Function
                        End If
                    ' Format 4 sheets have no device to test in this scan.
                    Case 4
                        ''処理無し
                    Case 1, 2, 3
                        ' Formats 1 to 3 hold up to 256 range entries, each with its own DeviceNo,
                        ' and only entries with a Range are tested. Unlike format 0, Dev_State is
                        ' not touched here.
                        For RangeCount = 0 To 255
                            If InstSheet(SheetCount).SelectTbl(RangeCount).Range <> "" Then
                                WkIfType = DeviceList.Dev_IF(InstSheet(SheetCount).SelectTbl(RangeCount).DeviceNo)  'ADD 2009.07.02
                                WkNo = DeviceList.Dev_No(InstSheet(SheetCount).SelectTbl(RangeCount).DeviceNo)      'ADD 2008.06.25
                                If Exl_AutoTestMain(WkIfType, WkNo) = False Then
                                    Exl_AutoTest = False
                                    Exit Function
                                End If
                            End If
                        Next RangeCount
                End Select
            End If
        Next SheetCount

        Exit Function

Err_SGTERM:             ''''''       *** Err_SGTERM ***
        ' The message names the function, followed by Err.Number and Err.Description.
        Call Exl_Error_SGTERM("[Exl_AutoTest]" & vbCrLf & Err.Number & " " & Err.Description)        'MOD 2009.07.02
        Exl_AutoTest = False

    End Function

    '-------------------------------------------------------------------------------
    '   エクセル　自動実行引数指定　'ADD 2009.07.02
    '          作成日：2009.03.31
    '-------------------------------------------------------------------------------
    Public Function Exl_AutoTestMain(ByRef WkIOIF As Short, ByRef WkIOID As Short) As Boolean
        ' A new ConnectTestClass is made on each call, and its Check_Mode is set from the port's
        ' RType before Connect_Test runs.
        Dim Body As ConnectTestClass = New ConnectTestClass()   'MOD 2009.07.31
        Dim Wk As Object
        '
        On Error GoTo Err_SGTERM
        '
        Exl_AutoTestMain = True
        '
        Wk = Nothing
        ' Wk is the late-bound port object for the interface. For an interface type not listed, Wk
        ' stays Nothing and neither Select below does anything.
        Select Case WkIOIF
            Case E_IFTYPE.RS232C
                Wk = RSobj(WkIOID)
            Case E_IFTYPE.GPIB
                Wk = GPobj(WkIOID)
            Case E_IFTYPE.USB
                Wk = USBobj(WkIOID)     '_ADD 2010/06/28_USB追加
            Case E_IFTYPE.LAN
                Wk = LANobj(WkIOID)     '_ADD 2010/06/28_USB追加
        End Select

        Select Case WkIOIF
            Case E_IFTYPE.RS232C
                ' A port whose result is already 1 is not tested again; 0 and 2 both lead to a
                ' test. Msg_Show is turned off on the port object before the test.
                If RS_Test_Result(WkIOID) <> 1 Then
                    Wk.Msg_Show = False
                    Body.Check_Mode = RS_Test_Str(WkIOID).RType

                    ' Connect_Test gets the write string and the expected read string stored for
                    ' this port. Success stores result 1 and RSRunTest 2. Failure stores result 2
                    ' and RSRunTest 1, which Exl_TestStart reports later.
                    If Body.Connect_Test(WkIOIF, Wk, RS_Test_Str(WkIOID).WStr, RS_Test_Str(WkIOID).RStr, 0) = True Then
                        RS_Test_Result(WkIOID) = 1
                        RSRunTest(WkIOID) = 2
                    Else
                        RS_Test_Result(WkIOID) = 2
                        RSRunTest(WkIOID) = 1
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストエラー" & vbCrLf & "RS232C Port" & ":COM" & CStr(WkIOID))
                        Else
                            Call Exl_Error_SGTERM("Communication test error." & vbCrLf & "RS232C Port" & ":COM" & CStr(WkIOID))  '_MOD 2011/11/04_通信テスト中にNGとなった場合にすべてOKになってしまう問題を修正
                        End If
                        Exl_AutoTestMain = False
                    End If
                End If
            ' Same steps as RS232C, using the GPIB tables and address.
            Case E_IFTYPE.GPIB
                If GP_Test_Result(WkIOID) <> 1 Then
                    Wk.Msg_Show = False
                    Body.Check_Mode = GP_Test_Str(WkIOID).RType
                    If Body.Connect_Test(WkIOIF, Wk, GP_Test_Str(WkIOID).WStr, GP_Test_Str(WkIOID).RStr, 0) = True Then
                        GP_Test_Result(WkIOID) = 1
                        GPRunTest(WkIOID) = 2
                    Else
                        GP_Test_Result(WkIOID) = 2
                        GPRunTest(WkIOID) = 1
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストエラー" & vbCrLf & "GPIB Address" & ":" & CStr(WkIOID))
                        Else
                            Call Exl_Error_SGTERM("Communication test error." & vbCrLf & "GPIB Address" & ":" & CStr(WkIOID))  '_MOD 2011/11/04_通信テスト中にNGとなった場合にすべてOKになってしまう問題を修正
                        End If
                        Exl_AutoTestMain = False
                    End If
                End If

            ' Same steps as RS232C, using the USB tables and ID.
            Case E_IFTYPE.USB       '_ADD 2010/06/28_USB追加
                If USB_Test_Result(WkIOID) <> 1 Then
                    Wk.Msg_Show = False
                    Body.Check_Mode = USB_Test_Str(WkIOID).RType
                    If Body.Connect_Test(WkIOIF, Wk, USB_Test_Str(WkIOID).WStr, USB_Test_Str(WkIOID).RStr, 0) = True Then
                        USB_Test_Result(WkIOID) = 1
                        USBRunTest(WkIOID) = 2
                    Else
                        USB_Test_Result(WkIOID) = 2
                        USBRunTest(WkIOID) = 1
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストエラー" & vbCrLf & "USB ID" & ":" & CStr(WkIOID))
                        Else
                            Call Exl_Error_SGTERM("Communication test error." & vbCrLf & "USB ID" & ":" & CStr(WkIOID))  '_MOD 2011/11/04_通信テスト中にNGとなった場合にすべてOKになってしまう問題を修正
                        End If
                        Exl_AutoTestMain = False
                    End If
                End If
            ' Same steps as RS232C, using the LAN tables. The error message here carries no ID.
            Case E_IFTYPE.LAN
                If LAN_Test_Result(WkIOID) <> 1 Then
                    Wk.Msg_Show = False
                    Body.Check_Mode = LAN_Test_Str(WkIOID).RType
                    If Body.Connect_Test(WkIOIF, Wk, LAN_Test_Str(WkIOID).WStr, LAN_Test_Str(WkIOID).RStr, 0) = True Then
                        LAN_Test_Result(WkIOID) = 1
                        LANRunTest(WkIOID) = 2
                    Else
                        LAN_Test_Result(WkIOID) = 2
                        LANRunTest(WkIOID) = 1
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストエラー (LAN)")
                        Else
                            Call Exl_Error_SGTERM("Communication test error. (LAN)")
                        End If
                        Exl_AutoTestMain = False
                    End If
                End If
        End Select

        ' After the test, only an RS232C port is touched again: its input buffer is cleared
        ' through the late-bound RSobj member. This happens whether the test passed, failed or was
        ' skipped.
        Select Case WkIOIF
            Case E_IFTYPE.RS232C
                Wk.RSobj.DiscardInBuffer()

            Case E_IFTYPE.GPIB
            Case E_IFTYPE.USB       '_ADD 2010/06/28_USB追加
            Case E_IFTYPE.LAN
        End Select
        Wk = Nothing
        Exit Function

Err_SGTERM:             ''''''       *** Err_SGTERM ***
        ' Like the explicit failure paths, an error reports and returns False, but leaves the
        ' result arrays unchanged.
        Call Exl_Error_SGTERM("[Exl_AutoTestMain]" & vbCrLf & Err.Number & " " & Err.Description)
        Exl_AutoTestMain = False

    End Function

    '-------------------------------------------------------------------------------
    '   エクセル　出力項目の種類ごとに、チェックをかける
    '          作成日：2009.01.09
    '-------------------------------------------------------------------------------
    Public Function Exl_ConfirmTestResult() As Boolean
        ' Walks the same sheets and range entries as Exl_AutoTest but runs no test; it only checks
        ' stored results. The first device without a pass ends the scan with False.
        On Error GoTo Err_SGTERM

        Dim RangeCount As Short
        Dim SheetCount As Short
        Dim WkIfType As Short
        Dim WkNo As Short

        Exl_ConfirmTestResult = True

        For SheetCount = 0 To 127
            If InstSheet(SheetCount).Name <> "" Then
                Select Case InstSheet(SheetCount).Format_Renamed
                    Case 0
                        WkIfType = DeviceList.Dev_IF(InstSheet(SheetCount).DeviceNo)
                        WkNo = DeviceList.Dev_No(InstSheet(SheetCount).DeviceNo)            ''ADD 2008.06.25

                        ' Format 0 checks the sheet's own device, and format 4 sheets are skipped.
                        If Exl_ConfirmTestResultMain(WkIfType, WkNo) = False Then
                            Exl_ConfirmTestResult = False
                            Exit Function
                        End If
                    Case 4
                        ''処理無し
                    Case 1, 2, 3
                        ' Each non-empty range entry is checked through its own DeviceNo, so one
                        ' sheet may check several ports.
                        For RangeCount = 0 To 255
                            If InstSheet(SheetCount).SelectTbl(RangeCount).Range <> "" Then
                                WkIfType = DeviceList.Dev_IF(InstSheet(SheetCount).SelectTbl(RangeCount).DeviceNo)  'ADD 2009.07.02
                                WkNo = DeviceList.Dev_No(InstSheet(SheetCount).SelectTbl(RangeCount).DeviceNo)      'ADD 2008.06.25
                                If Exl_ConfirmTestResultMain(WkIfType, WkNo) = False Then
                                    Exl_ConfirmTestResult = False
                                    Exit Function
                                End If
                            End If
                        Next RangeCount
                End Select
            End If
        Next SheetCount

        Exit Function

Err_SGTERM:             ''''''       *** Err_SGTERM ***
        Call Exl_Error_SGTERM("[Exl_ConfirmTestResult]" & vbCrLf & Err.Number & " " & Err.Description)
        Exl_ConfirmTestResult = False
    End Function

    '-------------------------------------------------------------------------------
    '   エクセル　出力項目チェック
    '          作成日：2009.01.09
    '-------------------------------------------------------------------------------
    Public Function Exl_ConfirmTestResultMain(ByRef WkIOIF As Short, ByRef WkIOID As Short) As Boolean
        ' There is no error handler here, so a runtime error such as an index past the result
        ' arrays goes to the caller's Err_SGTERM.
        Exl_ConfirmTestResultMain = True

        Select Case WkIOIF
            Case E_IFTYPE.RS232C
                ' Only result 1 counts as tested. A 0 (never tested) or a 2 (failed) both show the
                ' request to test and leave RSRunTest at 1 for Exl_TestStart.
                If RS_Test_Result(WkIOID) = 1 Then
                    RSRunTest(WkIOID) = 2
                Else
                    If Language = True Then
                        Call Exl_Error_SGTERM("通信テストしてください" & vbCrLf & "RS232C Port" & ":COM" & CStr(WkIOID))
                    Else
                        Call Exl_Error_SGTERM("Test communication." & vbCrLf & "RS232C Port" & ":COM" & CStr(WkIOID))  '_MOD 2011/11/04_通信テスト中にNGとなった場合にすべてOKになってしまう問題を修正
                    End If
                    Exl_ConfirmTestResultMain = False
                    RSRunTest(WkIOID) = 1
                End If
            ' The GPIB, USB and LAN branches follow the same rule with their own result and
            ' run-flag arrays.
            Case E_IFTYPE.GPIB
                If GP_Test_Result(WkIOID) = 1 Then
                    GPRunTest(WkIOID) = 2
                Else
                    If Language = True Then
                        Call Exl_Error_SGTERM("通信テストしてください" & vbCrLf & "GPIB Address" & ":" & CStr(WkIOID))
                    Else
                        Call Exl_Error_SGTERM("Test communication." & vbCrLf & "GPIB Address" & ":" & CStr(WkIOID))  '_MOD 2011/11/04_通信テスト中にNGとなった場合にすべてOKになってしまう問題を修正
                    End If
                    Exl_ConfirmTestResultMain = False
                    GPRunTest(WkIOID) = 1
                End If
            Case E_IFTYPE.USB       '_ADD 2010/06/28_USB追加
                If USB_Test_Result(WkIOID) = 1 Then
                    USBRunTest(WkIOID) = 2
                Else
                    If Language = True Then
                        Call Exl_Error_SGTERM("通信テストしてください" & vbCrLf & "USB ID" & ":" & CStr(WkIOID))
                    Else
                        Call Exl_Error_SGTERM("Test communication." & vbCrLf & "USB ID" & ":" & CStr(WkIOID))  '_MOD 2011/11/04_通信テスト中にNGとなった場合にすべてOKになってしまう問題を修正
                    End If
                    Exl_ConfirmTestResultMain = False
                    USBRunTest(WkIOID) = 1
                End If
            Case E_IFTYPE.LAN
                If LAN_Test_Result(WkIOID) = 1 Then
                    LANRunTest(WkIOID) = 2
                Else
                    If Language = True Then
                        Call Exl_Error_SGTERM("通信テストしてください (LAN)")
                    Else
                        Call Exl_Error_SGTERM("Test communication. (LAN)")
                    End If
                    Exl_ConfirmTestResultMain = False
                    LANRunTest(WkIOID) = 1
                End If
        End Select

    End Function

    '-------------------------------------------------------------------------------
    '   エクセル オート実行 ファイル読み込み
    '          作成日：2009.03.31
    '-------------------------------------------------------------------------------
    Public Sub Exl_StartSettingTbl()
        ' Errors raised while loading or running any file jump to Err_SGTERM, which ends the whole
        ' list.
        On Error GoTo Err_SGTERM

        Dim Wc As Short

        ' Entries 1 to 128 run in order and empty entries are skipped. A missing file or a False
        ' from Exl_Start stops the remaining entries.
        For Wc = 1 To 128
            If SettingTbl(Wc) <> "" Then
                ' Dir returns an empty string when no file matches the path.
                If Dir(SettingTbl(Wc)) = "" Then
                    If Language = True Then
                        Call Exl_Error_SGTERM("設定ファイルが見つかりません" & vbCrLf & SettingTbl(Wc))
                    Else
                        Call Exl_Error_SGTERM("The setting file is not found." & vbCrLf & SettingTbl(Wc))
                    End If
                    Exit Sub
                Else
                    SettingFileName = SettingTbl(Wc)

                    ' For each file, InitAllData runs before ReadSetFile, so every file is read
                    ' into freshly reset data. Output defaults apply only when InstBook is not
                    ' empty after the read, and the Excel tab and display refresh before
                    ' Exl_Start.
                    Call MainForm.InitAllData()
                    Call MainForm.ReadSetFile(SettingFileName)
                    If InstBook <> "" Then
                        Call MainForm.SetOutputDefault()
                    End If
                    Call MainForm.Init_ExcelTab()
                    Call MainForm.DispData()

                    If Exl_Start() = False Then
                        Exit Sub
                    End If
                End If
            End If
        Next Wc

        Exit Sub

Err_SGTERM:             ''''''       *** Err_SGTERM ***
        Call Exl_Error_SGTERM("[Exl_StartSettingTbl]" & vbCrLf & Err.Number & " " & Err.Description)
    End Sub

    '-------------------------------------------------------------------------------
    '   エクセル　テスト実施用全体　二波 Upgrade 2012.06.19
    '          作成日：2009.01.19
    '-------------------------------------------------------------------------------
    Public Sub Exl_TestStart()
        Dim IOCheck As Boolean
        Dim WkCount As Short
        Dim WkRet As Boolean

        ' WkRet records whether every format-4 sheet passed, and it gates the final check of the
        ' run flags.
        WkRet = True                                                                    'red Upgrade 2012.06.19
        ' Without an instruction book nothing runs: NG is shown and the error reported.
        If InstBook = "" Then
            Call Exl_DispTestNG()
            If Language = True Then
                Call Exl_Error_SGTERM("指示ブックを指定してください")
            Else
                Call Exl_Error_SGTERM("Specify an instruction workbook.")
            End If
            WkRet = False                                                               'red Upgrade 2012.06.19
            Exit Sub                                                                    'red Upgrade 2012.06.19
        Else

            ' The run flags are cleared before the sheets run: RS232C and USB slots 1 to 8, GPIB
            ' addresses 0 to 30 and LAN slot 1. Only flags set during this run are then seen at
            ' the end.
            For WkCount = 1 To 8
                RSRunTest(WkCount) = 0
            Next WkCount

            For WkCount = 0 To 30
                GPRunTest(WkCount) = 0
            Next WkCount

            For WkCount = 1 To 8     '_ADD 2010/06/28_USB追加
                USBRunTest(WkCount) = 0
            Next WkCount

            For WkCount = 1 To 1     '_ADD 2010/06/28_USB追加
                LANRunTest(WkCount) = 0
            Next WkCount


            IOCheck = False
            ' A format-4 sheet can set AllStartFlg False, and the loop then stops at that sheet.
            AllStartFlg = True

            ' IOCheck becomes True once any slot has a Name. Format 0 runs a whole-sheet test,
            ' format 4 a form test whose failure clears WkRet, and formats 1 to 3 a range test.
            For WkCount = 0 To 127
                If InstSheet(WkCount).Name <> "" Then
                    IOCheck = True
                    Select Case InstSheet(WkCount).Format_Renamed
                        Case 0                        ''TEST_ALL
                            Call Exl_TestTypeAll(WkCount)
                        Case 4
                            If Not Exl_TestTypeForm(WkCount) Then
                                WkRet = False
                            End If
                            If AllStartFlg = False Then Exit For            '_ADD 2019/11/12_自動自動実行中にNGが発生した時に処理を止める
                        Case 1, 2, 3
                            Call Exl_TestTypeRange(WkCount)
                    End Select
                End If
            Next WkCount


            ' If no slot had a Name, NG is shown and the user is asked for an instruction sheet.
            If IOCheck = False Then
                Call Exl_DispTestNG()
                If Language = True Then
                    Call Exl_Error_SGTERM("指示シートを指定してください")
                Else
                    Call Exl_Error_SGTERM("Specify an instruction sheet.")
                End If
                WkRet = False                                                               'red Upgrade 2012.06.19
                Exit Sub                                                                    'red Upgrade 2012.06.19
            End If

            ' When a format-4 sheet failed, neither OK nor NG is shown here. Otherwise the first
            ' flag still at 1 is reported, in the order RS232C, GPIB, USB, LAN, and only when none
            ' is found is OK shown.
            If WkRet = True Then                                                            'red Upgrade 2012.06.19
                For WkCount = 1 To 8
                    If RSRunTest(WkCount) = 1 Then
                        Call Exl_DispTestNG()
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストを実施してください (RS232C COM" & CStr(WkCount) & ")")
                        Else
                            Call Exl_Error_SGTERM("Test communication. (RS232C COM" & CStr(WkCount) & ")")
                        End If
                        Exit Sub
                    End If
                Next WkCount

                For WkCount = 0 To 30
                    If GPRunTest(WkCount) = 1 Then
                        Call Exl_DispTestNG()
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストを実施してください (GPIB Address" & CStr(WkCount) & ")")
                        Else
                            Call Exl_Error_SGTERM("Test communication. (GPIB Address" & CStr(WkCount) & ")")
                        End If
                        Exit Sub
                    End If
                Next WkCount

                For WkCount = 1 To 8     '_ADD 2010/06/28_USB追加
                    If USBRunTest(WkCount) = 1 Then
                        Call Exl_DispTestNG()
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストを実施してください (USB ID" & CStr(WkCount) & ")")
                        Else
                            Call Exl_Error_SGTERM("Test communication. (USB ID" & CStr(WkCount) & ")")
                        End If
                        Exit Sub
                    End If
                Next WkCount

                For WkCount = 1 To 1     '_ADD 2010/06/28_USB追加
                    If LANRunTest(WkCount) = 1 Then
                        Call Exl_DispTestNG()
                        If Language = True Then
                            Call Exl_Error_SGTERM("通信テストを実施してください (LAN)")
                        Else
                            Call Exl_Error_SGTERM("Test communication. (LAN)")
                        End If
                        Exit Sub
                    End If
                Next WkCount
                ' Reached only when no run flag in any of the four ranges reads 1.
                Call Exl_DispTestOK()
            End If
        End If
    End Sub
End Module
