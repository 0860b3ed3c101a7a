''' <summary>
''' Resets the program-wide test configuration to defaults and moves the settings table to and from
''' a text file. SetDefault clears the per-interface test strings, run flags, results and retry
''' tables, and sets InstBook before calling InitInstSheet, which rebuilds all instrument sheets and
''' their select entries. ReadSettingTbl and WriteSettingTbl move up to 128 non-empty lines between
''' SettingTbl and the file named by SettingTblFile. SeparateReadStr_SGTERM splits one such line
''' into a bracketed item and a value.
''' </summary>
Module stdSetting


    Public Const DFT_SETTING_FILE = "SGTERM.sge"
    Public SettingFileName As String
    Public SettingTblFile As String                 'SGTERM.sge,.vbg,.frg,.plg
    Public SettingFileFlg As Boolean

    ''' <summary>
    ''' Index ranges differ by interface: RS and USB use slots 1 to 8, GP uses 0 to 30 and LAN only
    ''' slot 1, so slot 0 of the RS, USB and LAN arrays is never reset here.
    ''' </summary>
    Public sub    SetDefault()
        Dim         i As Short

        IF_Number = 1
        ID_Number = 1
        For i = 1 To 8
            RS_Test_Str(i).WStr = ""
            RS_Test_Str(i).RStr = ""
            RS_Test_Str(i).RType = 0
        Next i
        For i = 0 To 30
            GP_Test_Str(i).WStr = ""
            GP_Test_Str(i).RStr = ""
            GP_Test_Str(i).RType = 0
        Next i
        For i = 1 To 8
            USB_Test_Str(i).WStr = ""
            USB_Test_Str(i).RStr = ""
            USB_Test_Str(i).RType = 0
        Next i
        For i = 1 To 1
            LAN_Test_Str(i).WStr = ""
            LAN_Test_Str(i).RStr = ""
            LAN_Test_Str(i).RType = 0
        Next i
        Dir_Flg = True
        SpaceCell_Flg = 0
        EndStr_Flg = True
        EndCell_Str = "END"
        EndType = False
        CurPos_Flg = False                                              '0:Name.xls,1:Path
        CurPos_Color = 16777215                                         'RGB(255, 255, 255)
        ExlClose = False
        ExlCloseMsg = True
        Auto_Test = False
        Scroll_Flg = True
        WindowSize = 0
        BeepSound = False
        UseCellTblFlg = False
        AreaStr = ""
        WaitFormat = "W:"
        CommFormat = "FXA1:"
        WaitUntilFormat = "V:"

        For i = 0 To 9
            WaitUntilTbl(i).GetLength = 0
            WaitUntilTbl(i).RecvStr = ""
            WaitUntilTbl(i).SendStr = ""
            WaitUntilTbl(i).StartPosition = 0
            WaitUntilTbl(i).TimeOut = 0
        Next i
        ' InstBook must be set before InitInstSheet, because every sheet and select entry copies
        ' it into ResultBook.
        InstBook = "SGTERM.xls"
        Call InitInstSheet()

        OutputTbl(0).Book = InstBook
        OutputTbl(0).Sheet = "Result"
        For i = 1 To 128
            OutputTbl(i).Book = ""
            OutputTbl(i).Sheet = ""
        Next i

        For i = 1 To 8
            RSRunTest(i) = 0
            RS_Test_Result(i) = 0
        Next i
        For i = 0 To 30
            GPRunTest(i) = 0
            GP_Test_Result(i) = 0
        Next i
        For i = 1 To 8
            USBRunTest(i) = 0
            USB_Test_Result(i) = 0
        Next i
        For i = 1 To 1
            LANRunTest(i) = 0
            LAN_Test_Result(i) = 0
        Next i
        StepRun = False
        ' Stored as a wildcard pattern for .xls files in the application folder, not as a bare
        ' directory.
        CurBookPath = My.Application.Info.DirectoryPath & "\*.xls"
        For i = 1 To 8
            RSRetry(i).Count = 0
            RSRetry(i).DummyCount = 0
            RSRetry(i).Enabled = False
            RSRetry(i).Interval = 0
        Next i
        For i = 0 To 30
            GPRetry(i).Count = 0
            GPRetry(i).DummyCount = 0
            GPRetry(i).Enabled = False
            GPRetry(i).Interval = 0
        Next i
        For i = 1 To 8
            USBRetry(i).Count = 0
            USBRetry(i).DummyCount = 0
            USBRetry(i).Enabled = False
            USBRetry(i).Interval = 0
        Next i
        For i = 1 To 1
            LANRetry(i).Count = 0
            LANRetry(i).DummyCount = 0
            LANRetry(i).Enabled = False
            LANRetry(i).Interval = 0
        Next i
    End Sub

    ''' <summary>
    ''' Resets all 128 sheets (0 to 127), first each sheet's header fields and then its 256 select
    ''' entries.
    ''' </summary>
    Public Sub InitInstSheet()
        Dim         i As Short

        For i = 0 To 127
            Call InitInstSheet_Sub(i)
            Call InitSelectTbl(i)
        Next
    End Sub

    Public Sub InitInstSheet_Sub(ByRef ix1 As Short)

        InstSheet(ix1).Name = ""
        InstSheet(ix1).Format_Renamed = 0               'ﾌｫｰﾏｯﾄ
        InstSheet(ix1).DeviceNo = 0                     'INSTNOまたはSLOTNO
        InstSheet(ix1).IOType = 2                       'GPIB
        InstSheet(ix1).ResultBook = InstBook
        InstSheet(ix1).ResultSheet = "Result"
    End Sub

    Public Sub InitSelectTbl(ByRef ix1 As Short)
        Dim         i As Short

        ' Initialize is called on the sheet before its SelectTbl entries 0 to 255 are written.
        InstSheet(ix1).Initialize()
        For i = 0 To 255
            Call InitSelectTbl_Sub(ix1, i)
        Next
    End Sub

    Public Sub InitSelectTbl_Sub(ByRef ix1 As Short, ByRef ix2 As Short)

        ' Colors are stored in OLE form, and white converts to 16777215, the same value SetDefault
        ' gives CurPos_Color.
        InstSheet(ix1).SelectTbl(ix2).Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
        InstSheet(ix1).SelectTbl(ix2).DeviceNo = 0
        InstSheet(ix1).SelectTbl(ix2).IOType = 2        'GPIB
        InstSheet(ix1).SelectTbl(ix2).Range = ""
        InstSheet(ix1).SelectTbl(ix2).ResultBook = InstBook
        InstSheet(ix1).SelectTbl(ix2).ResultSheet = "Result"
    End Sub

    ''' <summary>
    ''' ItemStr keeps the brackets, and ValStr is the text after the first comma found from the
    ''' closing bracket onward. For example, "[Port],COM1" gives ItemStr "[Port]" and ValStr "COM1".
    ''' Without a closing bracket both stay empty, and without a comma ValStr stays empty.
    ''' </summary>
    Public Sub SeparateReadStr_SGTERM(ByRef WkStr As String, ByRef ItemStr As String, ByRef ValStr As String)
        Dim         i As Short
        Dim         j As Short

        ItemStr = ""
        ValStr = ""

        i = InStr(WkStr, "[")
        If i Then
            j = InStr(i, WkStr, "]")
            If j Then
                ItemStr = Mid(WkStr, i, j - i + 1)
                i = InStr(j, WkStr, ",")
                If i Then
                    ValStr = Mid(WkStr, i + 1, Len(WkStr) - i)
                End If
            End If
        End If
    End Sub


    '--------------------------------------------------
    '   SGTERM.sge Control for VB Module
    '--------------------------------------------------
    Public Sub  WriteSettingTbl()
        Dim turn        As Short
        Dim i           As Short

        ' Any error shows a message and then closes the file.
        On Error GoTo Write_Err
        ' Output mode truncates the file, so only the non-empty SettingTbl entries 1 to 128 are
        ' written; empty entries are left out rather than written as blank lines.
        turn = FreeFile()
        FileOpen(turn, SettingTblFile, OpenMode.Output)
        For i = 1 To 128
            If SettingTbl(i) <> "" Then PrintLine(turn, SettingTbl(i))
        Next i
Write_Exit:
        FileClose(turn)
        Exit Sub

Write_Err:
        MsgBox("[WriteSettingTbl]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        GoTo Write_Exit
    End Sub
    
    Public Sub ReadSettingTbl()
        Dim turn        As Short
        Dim i           As Short
        Dim WkStr       As String
        
        On Error GoTo Read_Err
        turn = FreeFile()
        ' If the file is missing, the sub returns before opening it and SettingTbl is left
        ' unchanged.
        If Dir(SettingTblFile) = "" Then
            Exit Sub
        End If
        i = 1
        FileOpen(turn, SettingTblFile, OpenMode.Input)
        Do Until EOF(turn)
            WkStr = LineInput(turn)
            ' Blank lines take no slot, so the entries are packed from index 1. Reading stops
            ' after 128 stored lines, and slots beyond the last line read keep their earlier
            ' contents.
            If WkStr <> "" Then
                SettingTbl(i) = WkStr
                i = i + 1
                If i > 128 Then Exit Do
            End If
        Loop

Read_Exit:
        ' Read_Err also jumps here, so the file is closed after an error as well.
        FileClose(turn)
        Exit Sub
        
Read_Err:
        MsgBox("[ReadSettingTbl]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        GoTo Read_Exit
    End Sub
End Module
