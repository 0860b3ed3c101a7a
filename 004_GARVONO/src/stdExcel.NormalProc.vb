' Runs the command text in the current cell (CellStr) against a measuring device. Exl_NormalProc
' picks the handler from the instruction sheet's format. Exl_NormalAll uses the device, IOType and
' result book and sheet stored on InstSheet(InstNo). Exl_NormalForm reads the device alias,
' send/receive type and result table from the cell text itself. Exl_NormalSelect uses the settings
' of the RangeTbl group that contains the cell at Rw, Cl. Exl_NormalForm and Exl_NormalSelect set
' the shared IOIF_Number and IOID_Number, then call Exl_NormalCommReady, which points the shared
' IF_IO at a port object and checks that port's communication test; IF_IO is set to Nothing again
' once Exl_Tusin or Exl_WaitUntil returns. Failures are reported through Exl_Error_SGTERM and
' returned as False, and Exl_CheckCellNo separately validates A1-style cell references.
Option Strict Off
Option Explicit On

Partial Module stdExcel

    ''' <summary>
    ''' Returns True when the dispatched handler succeeds. Format 0 goes to Exl_NormalAll, 4 to
    ''' Exl_NormalForm and 1 to 3 to Exl_NormalSelect. ret starts as False, so any other
    ''' Format_Renamed value runs no handler and is treated as a failure. Format 4 always passes
    ''' MsgFlg True, so Exl_NormalForm reports its format errors on this path.
    ''' </summary>
    Public Function Exl_NormalProc(ByRef InstNo As Short) As Boolean
        Dim ret As Boolean

        On Error GoTo ErrorHandle

        Exl_NormalProc = True

        Select Case InstSheet(InstNo).Format_Renamed
            Case 0
                ret = Exl_NormalAll(InstNo)

            Case 4
                ret = Exl_NormalForm(CellStr, True)

            Case 1, 2, 3
                ret = Exl_NormalSelect(InstNo)

        End Select

        ' A failed handler also clears the shared StartFlg, not only this function's return value.
        If ret = False Then
            StartFlg = False
            Exl_NormalProc = False
        End If

        Exit Function

' Runtime errors raised in this function end up here. The message carries the function name, the
' error number and the description.
ErrorHandle:
        Dim MsgString As String
        MsgString = "[Exl_NormalProc]" & vbCrLf _
                            & Err.Number & " " & Err.Description
        Call Exl_Error_SGTERM(MsgString)
        Exl_NormalProc = False
    End Function

    ''' <summary>
    ''' Sends the whole cell text to the device set for the entire sheet. InstSheet(InstNo) supplies
    ''' the device, the IOType and the result book and sheet. Unlike the other two handlers, it does
    ''' not call Exl_NormalCommReady and does not set or clear IF_IO, IOIF_Number or IOID_Number.
    ''' </summary>
    Public Function Exl_NormalAll(ByRef InstNo As Short) As Boolean
        On Error GoTo ErrorHandle

        Dim MsgString1 As String
        Dim MsgString2 As String
        Dim Msg_Time As Short

        Exl_NormalAll = True

        ' A cell that begins with the two-character WaitUntilFormat prefix is a wait instruction,
        ' not a device command. Exl_WaitUntil handles it with messages enabled, and it never
        ' reaches Exl_Tusin. Both outcomes leave here, and False is returned only when the wait
        ' fails.
        If Left(CellStr, 2) = WaitUntilFormat Then
            If Exl_WaitUntil(CellStr, True) = False Then
                Exl_NormalAll = False
                Exit Function
            End If
            Exit Function
        End If

        ' Only devices of kind 2 get extra read settings: the string and the wait that EnvKeisoku
        ' returns for the device's Dev_Env entry. Every other kind passes an empty string and 0 as
        ' the last two arguments of Exl_Tusin.
        If DeviceList.Dev_kind(InstSheet(InstNo).DeviceNo) = 2 Then
            MsgString2 = EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(InstSheet(InstNo).DeviceNo))
            Msg_Time = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(InstSheet(InstNo).DeviceNo))
        Else
            MsgString2 = ""
            Msg_Time = 0
        End If

        MsgString1 = CellStr
        If Exl_Tusin(MsgString1, InstSheet(InstNo).IOType, InstSheet(InstNo).ResultBook, _
                                                InstSheet(InstNo).ResultSheet, MsgString2, Msg_Time) = False Then
            Exl_NormalAll = False
            Exit Function
        End If

        Exit Function

ErrorHandle:
        Dim MsgString As String
        MsgString = "[Exl_NormalAll]" & vbCrLf _
                            & Err.Number & " " & Err.Description
        Call Exl_Error_SGTERM(MsgString)
        Exl_NormalAll = False
    End Function

    ''' <summary>
    ''' Parses a cell laid out as: marker, device alias, type letter, optional result-table number,
    ''' colon, command. Example: marker, alias a, R, 12, colon, command sends the command to device
    ''' a with IOType 1, using the book and sheet of OutputTbl(12). MsgFlg only controls whether
    ''' format errors are reported; the result is False on any error either way. The device-mark
    ''' refusal below shows its message box even when MsgFlg is False.
    ''' </summary>
    Public Function Exl_NormalForm(ByRef CellStr As String, ByRef MsgFlg As Boolean) As Boolean
        Dim DeviceNoAlias As String
        Dim DeviceNo As Short
        Dim ResultNo As Short
        Dim IOType As Short
        Dim i As Short
        Dim j As Short
        Dim CmdType As String
        Dim CmdStr As String
        Dim MsgString As String
        Dim MsgString2 As String
        Dim MsgTime As Short

        On Error GoTo ErrorHandle

        Exl_NormalForm = True

        ' Only the first character of CommFormat is compared. A cell that does not start with it
        ' is not a command, so the function returns True with no message and no transfer.
        DeviceNoAlias = Left(CellStr, 1)
        If DeviceNoAlias <> Left(CommFormat, 1) Then
            Exit Function
        End If

        ' The alias is exactly one character, at position 2. A question mark there is rejected
        ' before any lookup.
        DeviceNoAlias = Mid(CellStr, 2, 1)
        If DeviceNoAlias = "?" Then
            If MsgFlg = True Then
                If Language = False Then
                    MsgString = "Form error.(Alias)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                Else
                    MsgString = "書式エラー(機器略称)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                End If
            End If
            Exl_NormalForm = False
            Exit Function
        End If

        ' Linear search over slots 1 to 32 for the first entry where DeviceList(i) is True and the
        ' alias matches. Slots where DeviceList(i) is not True are skipped even if their alias
        ' matches. -1 means not found.
        DeviceNo = -1
        For i = 1 To 32
            If DeviceList(i) = True Then
                If DeviceList.Dev_Alias(i) = DeviceNoAlias Then
                    DeviceNo = i
                    Exit For
                End If
            End If
        Next i

        If DeviceNo = -1 Then
            If MsgFlg = True Then
                If Language = False Then
                    MsgString = "Form error.(Alias)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                Else
                    MsgString = "書式エラー(機器略称)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                End If
            End If
            Exl_NormalForm = False
            Exit Function
        End If

        ' Devices whose Dev_Mark is 76 are refused in this cell format. This check comes before
        ' the interface checks.
        If DeviceList.Dev_Mark(DeviceNo) = 76 Then
            If Language = False Then
                MsgBox("You cannot use ECC100 in terminal instruction.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Else
                MsgBox("ECC100はターミナル指示計測で使用できません。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End If
            Exl_NormalForm = False
            Exit Function
        End If

        '協調ファイル変更
        IOIF_Number = DeviceList.Dev_IF(DeviceNo)
        ' IOIF_Number and IOID_Number are shared with Exl_NormalCommReady, which uses them to pick
        ' the port object. They are assigned before the range checks, so they keep these values
        ' even when a check below fails.
        IOID_Number = DeviceList.Dev_No(DeviceNo)
        ' 2007.12.06
        Select Case IOIF_Number
            ' Allowed port numbers per interface code. Code 1 (RS232C COM port) allows 1 to 8,
            ' code 2 (GPIB address) allows 0 to 30, code 3 (USB ID) allows 1 to 8 and code 4 (LAN)
            ' allows only 1. Any other interface code is an error.
            Case 1
                If IOID_Number < 1 Or IOID_Number > 8 Then
                    If MsgFlg = True Then
                        If Language = False Then
                            MsgString = "Interface, Port error" & vbCrLf _
                                                & "(Device:" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        Else
                            MsgString = "通信インターフェイス、接続先エラー" & vbCrLf _
                                                & "(機器：" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        End If
                    End If
                    Exl_NormalForm = False
                    Exit Function
                End If
            Case 2
                If IOID_Number < 0 Or IOID_Number > 30 Then
                    If MsgFlg = True Then
                        If Language = False Then
                            MsgString = "Interface, Port error" & vbCrLf _
                                                & "(Device:" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        Else
                            MsgString = "通信インターフェイス、接続先エラー" & vbCrLf _
                                                & "(機器：" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        End If
                    End If
                    Exl_NormalForm = False
                    Exit Function
                End If
            Case 3
                If IOID_Number < 1 Or IOID_Number > 8 Then
                    If MsgFlg = True Then
                        If Language = False Then
                            MsgString = "Interface, Port error" & vbCrLf _
                                                & "(Device:" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        Else
                            MsgString = "通信インターフェイス、接続先エラー" & vbCrLf _
                                                & "(機器：" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        End If
                    End If
                    Exl_NormalForm = False
                    Exit Function
                End If
                ' 2007.12.06
            Case 4
                ' A port below 1 or above 1 fails, so only port 1 is accepted for this interface.
                If IOID_Number < 1 Or IOID_Number > 1 Then
                    If MsgFlg = True Then
                        If Language = False Then
                            MsgString = "Interface, Port error" & vbCrLf _
                                                & "(Device:" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        Else
                            MsgString = "通信インターフェイス、接続先エラー" & vbCrLf _
                                                & "(機器：" & DeviceList.Dev_Name(DeviceNo) & ")"
                            Call Exl_Error_SGTERM(MsgString)
                        End If
                    End If
                    Exl_NormalForm = False
                    Exit Function
                End If
            Case Else
                If MsgFlg = True Then
                    If Language = False Then
                        MsgString = "Interface, Port error" & vbCrLf _
                                            & "(Device:" & DeviceList.Dev_Name(DeviceNo) & ")"
                        Call Exl_Error_SGTERM(MsgString)
                    Else
                        MsgString = "通信インターフェイス、接続先エラー" & vbCrLf _
                                            & "(機器：" & DeviceList.Dev_Name(DeviceNo) & ")"
                        Call Exl_Error_SGTERM(MsgString)
                    End If
                End If
                Exl_NormalForm = False
                Exit Function
        End Select

        ' The third character selects the transfer type. W maps to IOType 0, R to 1 and A to 2;
        ' any other character is a format error.
        CmdType = Mid(CellStr, 3, 1)

        If CmdType <> "A" And CmdType <> "R" And CmdType <> "W" Then
            If MsgFlg = True Then
                If Language = False Then
                    MsgString = "Form error.(Communication Type)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                Else
                    MsgString = "書式エラー(送受信ﾀｲﾌﾟ)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                End If
            End If
            Exl_NormalForm = False
            Exit Function
        End If

        Select Case CmdType
            Case "W"
                IOType = 0
            Case "A"
                IOType = 2
            Case "R"
                IOType = 1
        End Select

        ' The first colon ends the header. Its 1-based position must be 4 to 7, which leaves room
        ' for zero to three table digits between the type letter and the colon. With no colon
        ' InStr gives 0, which fails this check.
        ResultNo = InStr(CellStr, ":")
        If ResultNo < 4 Or ResultNo > 7 Then
            If MsgFlg = True Then
                If Language = False Then
                    MsgString = "Form error.(Output Result Table No.)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                Else
                    MsgString = "書式エラー(結果出力先ﾃｰﾌﾞﾙ№)"  'こうした方がユーザーには優しい
                    Call Exl_Error_SGTERM(MsgString)
                End If
            End If
            Exl_NormalForm = False
            Exit Function
        End If

        ' A colon at position 4 means no number was given, so table 0 is used. Otherwise the
        ' digits are read with Val. For a colon at 6, Mid(CellStr, 4, 2) might be 12, which
        ' selects table 12. Text that Val reads as 0, such as letters, fails the 1 to 128 check.
        If ResultNo = 4 Then
            j = 0
        Else
            DeviceNoAlias = Mid(CellStr, 4, ResultNo - 4)
            j = Val(DeviceNoAlias)
            If j < 1 Or j > 128 Then
                If MsgFlg = True Then
                    If Language = False Then
                        MsgString = "Form error.(Output Result Table No.)"  'こうした方がユーザーには優しい
                        Call Exl_Error_SGTERM(MsgString)
                    Else
                        MsgString = "書式エラー(結果出力先ﾃｰﾌﾞﾙ№)"  'こうした方がユーザーには優しい
                        Call Exl_Error_SGTERM(MsgString)
                    End If
                End If
                Exl_NormalForm = False
                Exit Function
            End If

        End If

        ' Empty entries in the shared OutputTbl are filled in the table itself: the book with
        ' InstBook and the sheet with Result. Later cells that use the same table number see these
        ' values too.
        If OutputTbl(j).Book = "" Then OutputTbl(j).Book = InstBook
        If OutputTbl(j).Sheet = "" Then OutputTbl(j).Sheet = "Result"

        ' Everything after the colon is the command. A cell that ends with the colon gives an
        ' empty command.
        CmdStr = Mid(CellStr, ResultNo + 1, Len(CellStr) - ResultNo)

' --- CHASスキャンブロック対応
        If RunTestFlg = True Then
            ' In run-test mode, the device's interface and port go to Exl_SetRunTest. The function
            ' then returns True without preparing the port or sending anything.
            Call Exl_SetRunTest(IOIF_Number, IOID_Number)
            Exit Function
        End If

        ' 2009.01.20
        If Exl_NormalCommReady() = False Then
            ' When Exl_NormalCommReady returns False, it has already reported the reason through
            ' Exl_Error_SGTERM.
            Exl_NormalForm = False
            Exit Function
        End If

        ' The wait check runs on the command part, after the port is prepared, so a wait cell
        ' still needs a port that passes the readiness check. IF_IO is cleared on both outcomes.
        If Left(CmdStr, 2) = WaitUntilFormat Then
            If Exl_WaitUntil(CmdStr, MsgFlg) = False Then
                Exl_NormalForm = False
                IF_IO = Nothing
                Exit Function
            End If
            IF_IO = Nothing
            Exit Function
        End If

        If DeviceList.Dev_kind(DeviceNo) = 2 Then
            MsgString2 = EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(DeviceNo))
            MsgTime = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(DeviceNo))
        Else
            MsgString2 = ""
            MsgTime = 0
        End If

        ' The result goes to the book and sheet of OutputTbl(j), including any defaults filled in
        ' above. IF_IO is cleared whether the transfer succeeds or fails.
        If Exl_Tusin(CmdStr, IOType, OutputTbl(j).Book, OutputTbl(j).Sheet, _
                        MsgString2, MsgTime) = False Then
            Exl_NormalForm = False
            IF_IO = Nothing
            Exit Function
        End If
        IF_IO = Nothing
        Exit Function

' The error is only reported when MsgFlg is True. The function still returns False, and IF_IO is
' set to Nothing when it holds an object.
ErrorHandle:
        If MsgFlg = True Then
            MsgString = "[Exl_NormalForm]" & vbCrLf _
                                & Err.Number & " " & Err.Description
            Call Exl_Error_SGTERM(MsgString)
        End If
        Exl_NormalForm = False
        If IF_IO Is Nothing = True Then
            Exit Function
        End If
        IF_IO = Nothing
    End Function

    ''' <summary>
    ''' Finds the RangeTbl group that contains the current cell (Rw, Cl). It then uses that group's
    ''' SelectTbl entry on InstSheet(InstNo) for the device, IOType and result book and sheet, and
    ''' sends the whole cell text as the command. A cell outside every range returns True and sends
    ''' nothing.
    ''' </summary>
    Public Function Exl_NormalSelect(ByRef InstNo As Short) As Boolean
        Dim i As Short
        Dim j As Short
        Dim MsgString1 As String
        Dim MsgString2 As String
        Dim MsgTime As Short
        Dim Flg As Short

        On Error GoTo ErrorHandle

        Exl_NormalSelect = True
        
        ' Scans all 256 by 16 ranges in index order, with inclusive bounds. The first range whose
        ' rows and columns both cover the cell wins, and its first index (the group) becomes Flg.
        ' Example: if RangeTbl(3, 5) spans rows 10 to 20 and columns 2 to 4, a cell at row 12,
        ' column 3 gives Flg = 3, unless a range with a lower group index also covers it.
        Flg = -1
        For i = 0 To 255
            For j = 0 To 15
                If Rw >= RangeTbl(i, j).StartRow And Rw <= RangeTbl(i, j).EndRow And _
                        Cl >= RangeTbl(i, j).StartCol And Cl <= RangeTbl(i, j).EndCol Then
                    Flg = i
                    ' This Exit For leaves only the j loop. The Flg test below then leaves the i
                    ' loop.
                    Exit For
                End If
            Next j
            If Flg <> -1 Then
                Exit For
            End If
        Next i

        If Flg = -1 Then
            Exit Function
        End If

        ' Interface and port come from the matched group's device, so cells in different groups
        ' can reach different devices.
        IOIF_Number = DeviceList.Dev_IF(InstSheet(InstNo).SelectTbl(Flg).DeviceNo)
        IOID_Number = DeviceList.Dev_No(InstSheet(InstNo).SelectTbl(Flg).DeviceNo)

        MsgString1 = CellStr

' --- CHASスキャンブロック対応
        If Exl_NormalCommReady() = False Then
            Exl_NormalSelect = False
            Exit Function
        End If

        ' Wait cells are handled after the port check, as in Exl_NormalForm, and IF_IO is cleared
        ' on both paths.
        If Left(MsgString1, 2) = WaitUntilFormat Then
            If Exl_WaitUntil(MsgString1, True) = False Then
                Exl_NormalSelect = False
                IF_IO = Nothing
                Exit Function
            End If
            IF_IO = Nothing
            Exit Function
        End If

        If DeviceList.Dev_kind(InstSheet(InstNo).SelectTbl(Flg).DeviceNo) = 2 Then
            MsgString2 = EnvKeisoku.ReadEndStr(DeviceList.Dev_Env(InstSheet(InstNo).SelectTbl(Flg).DeviceNo))
            MsgTime = EnvKeisoku.Read_Wait(DeviceList.Dev_Env(InstSheet(InstNo).SelectTbl(Flg).DeviceNo))
        Else
            MsgString2 = ""
            MsgTime = 0
        End If
        ' IOType and the result book and sheet also come from the matched group's SelectTbl entry,
        ' not from the sheet-wide settings that Exl_NormalAll uses.
        If Exl_Tusin(MsgString1, InstSheet(InstNo).SelectTbl(Flg).IOType, InstSheet(InstNo).SelectTbl(Flg).ResultBook, _
                                                InstSheet(InstNo).SelectTbl(Flg).ResultSheet, MsgString2, MsgTime) = False Then
            Exl_NormalSelect = False
            IF_IO = Nothing
            Exit Function
        End If
        IF_IO = Nothing
        Exit Function

ErrorHandle:
        Dim MsgString As String
        MsgString = "[Exl_NormalSelect]" & vbCrLf _
                            & Err.Number & " " & Err.Description
        Call Exl_Error_SGTERM(MsgString)
        Exl_NormalSelect = False
    End Function

    ''' <summary>
    ''' Points the shared IF_IO at the port object chosen by IOIF_Number and IOID_Number, and makes
    ''' sure that port has passed its communication test. The test status is only consulted when the
    ''' port differs from OldIF and OldID, so consecutive cells on the same port skip it. When the
    ''' port has not passed, the function clears IF_IO, leaves OldIF and OldID unchanged and returns
    ''' False.
    ''' </summary>
    Public Function Exl_NormalCommReady() As Boolean
        ' 2009.10.28
        Dim Conn_test As New ConnectTestClass

        On Error GoTo ErrorHandle

        Dim ConnectFlg As Boolean
        Dim MsgString As String

        Exl_NormalCommReady = True

        ConnectFlg = False

        '協調ファイル変更
        ' 2007.12.06 SDDCコマンド対応
        Select Case IOIF_Number
            ' Interface codes 1 to 4 select the RSobj, GPobj, USBobj and LANobj arrays, each
            ' indexed by IOID_Number.
            Case 1
                IF_IO = RSobj(IOID_Number)
            Case 2
                IF_IO = GPobj(IOID_Number)
            Case 3
                IF_IO = USBobj(IOID_Number)
                ' 2009.10.08
            Case 4
                IF_IO = LANobj(IOID_Number)
        End Select

        ' OldIF and OldID hold the last port that got through this function. A change in either
        ' value triggers the test-status check below.
        If IOIF_Number <> OldIF Or IOID_Number <> OldID Then

            ' With Auto_Test set, a port whose stored result is not 1 is tested now, using its
            ' stored check mode, write string and read string. A pass stores 1, so that port is
            ' not tested again. A failure stores 2, sets the port's RunTest flag to 1 and reports
            ' the port.
            If Auto_Test = True Then
                Select Case IOIF_Number
                    Case 1
                        If RS_Test_Result(IOID_Number) <> 1 Then
                            IF_IO.Msg_Show = False
                            Conn_test.Check_Mode = RS_Test_Str(IOID_Number).RType
                            If Conn_test.Connect_Test(IOIF_Number, IF_IO, _
                                                RS_Test_Str(IOID_Number).WStr, _
                                                RS_Test_Str(IOID_Number).RStr, 0) = True Then
                                RS_Test_Result(IOID_Number) = 1
                            Else
                                RS_Test_Result(IOID_Number) = 2
                                RSRunTest(IOID_Number) = 1
                                If Language = False Then
                                    MsgString = "Communication test error." & vbCrLf _
                                                        & "RS232C Port:COM" & CStr(IOID_Number)
                                    Call Exl_Error_SGTERM(MsgString)
                                Else
                                    MsgString = "通信テストエラー" & vbCrLf _
                                                        & "RS232C Port:COM" & CStr(IOID_Number)
                                    Call Exl_Error_SGTERM(MsgString)
                                End If
                                ConnectFlg = True
                            End If
                        End If
                    Case 2
                        If GP_Test_Result(IOID_Number) <> 1 Then
                            IF_IO.Msg_Show = False
                            Conn_test.Check_Mode = GP_Test_Str(IOID_Number).RType
                            If Conn_test.Connect_Test(IOIF_Number, IF_IO, _
                                                GP_Test_Str(IOID_Number).WStr, _
                                                GP_Test_Str(IOID_Number).RStr, 0) = True Then
                                GP_Test_Result(IOID_Number) = 1
                            Else
                                GP_Test_Result(IOID_Number) = 2
                                GPRunTest(IOID_Number) = 1
                                If Language = False Then
                                    MsgString = "Communication test error." & vbCrLf _
                                                        & "GPIB Address:" & CStr(IOID_Number)
                                    Call Exl_Error_SGTERM(MsgString)
                                Else
                                    MsgString = "通信テストエラー" & vbCrLf _
                                                        & "GPIB Address:" & CStr(IOID_Number)
                                    Call Exl_Error_SGTERM(MsgString)
                                End If
                                ConnectFlg = True
                            End If
                        End If
                    Case 3
                        If USB_Test_Result(IOID_Number) <> 1 Then
                            IF_IO.Msg_Show = False
                            Conn_test.Check_Mode = USB_Test_Str(IOID_Number).RType
                            If Conn_test.Connect_Test(IOIF_Number, IF_IO, _
                                                USB_Test_Str(IOID_Number).WStr, _
                                                USB_Test_Str(IOID_Number).RStr, 0) = True Then
                                USB_Test_Result(IOID_Number) = 1
                            Else
                                USB_Test_Result(IOID_Number) = 2
                                USBRunTest(IOID_Number) = 1
                                If Language = False Then
                                    MsgString = "Communication test error." & vbCrLf _
                                                        & "USB ID:" & CStr(IOID_Number)
                                    Call Exl_Error_SGTERM(MsgString)
                                Else
                                    MsgString = "通信テストエラー" & vbCrLf _
                                                        & "USB ID:" & CStr(IOID_Number)
                                    Call Exl_Error_SGTERM(MsgString)
                                End If
                                ConnectFlg = True
                            End If
                        End If
                    Case 4
                        If LAN_Test_Result(IOID_Number) <> 1 Then
                            IF_IO.Msg_Show = False
                            Conn_test.Check_Mode = LAN_Test_Str(IOID_Number).RType
                            If Conn_test.Connect_Test(IOIF_Number, IF_IO, _
                                                LAN_Test_Str(IOID_Number).WStr, _
                                                LAN_Test_Str(IOID_Number).RStr, 0) = True Then
                                LAN_Test_Result(IOID_Number) = 1
                            Else
                                LAN_Test_Result(IOID_Number) = 2
                                LANRunTest(IOID_Number) = 1
                                If Language = False Then
                                    MsgString = "Communication test error. (LAN)"
                                    Call Exl_Error_SGTERM(MsgString)
                                Else
                                    MsgString = "通信テストエラー (LAN)"
                                    Call Exl_Error_SGTERM(MsgString)
                                End If
                                ConnectFlg = True
                            End If
                        End If
                End Select
            Else
                ' Without Auto_Test nothing is sent. A port whose stored result is not 1 is
                ' flagged in its RunTest array, the user is asked to run the communication test,
                ' and the call fails.
                Select Case IOIF_Number
                    Case 1
                        If RS_Test_Result(IOID_Number) <> 1 Then
                            RSRunTest(IOID_Number) = 1
                            If Language = False Then
                                MsgString = "Test communication." & vbCrLf _
                                                    & "RS232C Port:COM" & CStr(IOID_Number)
                                Call Exl_Error_SGTERM(MsgString)
                            Else
                                MsgString = "通信テストしてください" & vbCrLf _
                                                    & "RS232C Port:COM" & CStr(IOID_Number)
                                Call Exl_Error_SGTERM(MsgString)
                            End If
                            ConnectFlg = True
                        End If
                    Case 2
                        If GP_Test_Result(IOID_Number) <> 1 Then
                            GPRunTest(IOID_Number) = 1
                            If Language = False Then
                                MsgString = "Test communication." & vbCrLf _
                                                    & "GPIB Address:" & CStr(IOID_Number)
                                Call Exl_Error_SGTERM(MsgString)
                            Else
                                MsgString = "通信テストしてください" & vbCrLf _
                                                    & "GPIB Address:" & CStr(IOID_Number)
                                Call Exl_Error_SGTERM(MsgString)
                            End If
                            ConnectFlg = True
                        End If
                    Case 3
                        If USB_Test_Result(IOID_Number) <> 1 Then
                            USBRunTest(IOID_Number) = 1
                            If Language = False Then
                                MsgString = "Test communication." & vbCrLf _
                                                    & "USB ID:" & CStr(IOID_Number)
                                Call Exl_Error_SGTERM(MsgString)
                            Else
                                MsgString = "通信テストしてください" & vbCrLf _
                                                    & "USB ID:" & CStr(IOID_Number)
                                Call Exl_Error_SGTERM(MsgString)
                            End If
                            ConnectFlg = True
                        End If
                        ' 2009.10.28
                    Case 4
                        If LAN_Test_Result(IOID_Number) <> 1 Then
                            LANRunTest(IOID_Number) = 1
                            If Language = False Then
                                MsgString = "Test communication. (LAN)"
                                Call Exl_Error_SGTERM(MsgString)
                            Else
                                MsgString = "通信テストしてください (LAN)"
                                Call Exl_Error_SGTERM(MsgString)
                            End If
                            ConnectFlg = True
                        End If
                End Select
            End If

            ' On failure, OldIF and OldID are not updated, so the same port is checked again on
            ' the next call.
            If ConnectFlg = True Then
                IF_IO = Nothing
                Exl_NormalCommReady = False
                Exit Function
            End If


        End If

        ' Only reached when the port passed the check or was unchanged. Remembering it lets later
        ' cells on the same port skip the check.
        OldIF = IOIF_Number
        OldID = IOID_Number

        Select Case IOIF_Number
            Case 1

            Case 2

            Case 3

                ' 2009.01.20
            Case 4

        End Select

        Exit Function

ErrorHandle:
        MsgString = "[Exl_NormalCommReady]" & vbCrLf _
                            & Err.Number & " " & Err.Description
        Call Exl_Error_SGTERM(MsgString)
        Exl_NormalCommReady = False
    End Function

    Public Function Exl_CheckCellNo(ByRef CellNo As String) As Boolean
        Dim Title1 As String
        Dim Title2 As String
        Dim TInfo As String
        Dim Num As String
        Dim D1 As String
        Dim D2 As String

        Exl_CheckCellNo = True

        Title1 = UCase(CellNo)

        ' Text of fewer than two characters cannot hold both a column letter and a row number.
        If Len(Title1) < 2 Then
            Exl_CheckCellNo = False
            Exit Function
        End If

        ' The column is split off by looking only at the second character. A digit there means a
        ' one-letter column; anything else makes the first two characters the column. Example: AB7
        ' gives column AB and row text 7, while ABC1 gives column AB and row text C1, which then
        ' fails the numeric test.
        Title2 = Left(Title1, 1)
        If IsNumeric(Mid(Title1, 2, 1)) = True Then
            TInfo = Right(Title1, Len(Title1) - 1)
        Else
            Title2 = Title2 & Mid(Title1, 2, 1)
            TInfo = Right(Title1, Len(Title1) - 2)
        End If

        ' A one-character column must be A to Z. This also rejects a leading digit: 12 splits into
        ' column 1 and row 2, and 1 fails here.
        If Len(Title2) = 1 Then
            If Title2 < "A" Or Title2 > "Z" Then
                Exl_CheckCellNo = False
                Exit Function
            End If
        Else
            D1 = Left(Title2, 1)
            D2 = Right(Title2, 1)

            If D1 < "A" Or D1 > "I" Then
                Exl_CheckCellNo = False
                Exit Function
            ElseIf D1 = "I" Then
                If D2 < "A" Or D2 > "V" Then
                    Exl_CheckCellNo = False
                    Exit Function
                End If
            Else
                If D2 < "A" Or D2 > "Z" Then
                    Exl_CheckCellNo = False
                    Exit Function
                End If
            End If
        End If

        ' The row text must be numeric and within 1 to MaxRow. For example, A0 fails the range
        ' test because Val gives 0.
        Num = TInfo
        If IsNumeric(Num) = False Then
            Exl_CheckCellNo = False
            Exit Function
        End If

        If Val(Num) < 1 Or Val(Num) > MaxRow Then
            Exl_CheckCellNo = False
            Exit Function
        End If
    End Function

End Module
