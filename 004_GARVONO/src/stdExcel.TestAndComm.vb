' Lets a test run be set up, driven and reported against an Excel workbook over one of four
' instrument interfaces (RS, GPIB, USB, LAN). Exl_TestTypeAll and Exl_TestTypeRange map sheet
' devices to an interface and number, and Exl_SetRunTest turns each stored test result into a run
' flag. Exl_TestTypeForm binds the instruction sheet and output sheet, then calls Exl_ProgramRun
' repeatedly while StartFlg stays True. Exl_Tusin does the write/read exchange with retries and
' puts the reply in cell (Rw, Cl) of xlOutObj. The wait loops in Exl_Tusin and Exl_WaitTime stop
' early once StartFlg is cleared.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices.Marshal

Imports System.Runtime.InteropServices

Partial Module stdExcel

    Public Sub Exl_DispTestOK()

        MainForm.Timer1.Enabled = False
        MainForm.LabelSt.Visible = True
        MainForm.LabelSt.Text = "実行テスト ＯＫ"
        If StdModule.Language = False Then MainForm.LabelSt.Text = "Test Result = OK"

        ' FromOle reads the value in BGR order, so &HFF0000 is full blue and &HFF below is full
        ' red.
        MainForm.LabelSt.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000) '青

    End Sub

    Public Sub Exl_DispTestNG()

        MainForm.Timer1.Enabled = False
        MainForm.LabelSt.Visible = True
        MainForm.LabelSt.Text = "実行テスト ＮＧ"
        If StdModule.Language = False Then MainForm.LabelSt.Text = "Test Result = NG"

        MainForm.LabelSt.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF) '赤

    End Sub

    Public Sub Exl_TestTypeAll(ByRef i As Short)

        Dim No As Short
        Dim WkIOIF As Short

        ' DeviceList turns the sheet's device index into an interface code (1 to 4) and a
        ' per-interface number, which Exl_SetRunTest uses as an array index.
        WkIOIF = DeviceList.Dev_IF(InstSheet(i).DeviceNo)
        No = DeviceList.Dev_No(InstSheet(i).DeviceNo)
        Call Exl_SetRunTest(WkIOIF, No)

    End Sub

    Public Sub Exl_TestTypeRange(ByRef i As Short)

        Dim j As Short
        Dim No As Short
        Dim WkIOIF As Short

        ' Checks all 256 selection entries; an entry with an empty Range is unused and skipped.
        For j = 0 To 255
            If InstSheet(i).SelectTbl(j).Range <> "" Then
                WkIOIF = DeviceList.Dev_IF(InstSheet(i).SelectTbl(j).DeviceNo)
                No = DeviceList.Dev_No(InstSheet(i).SelectTbl(j).DeviceNo)
                Call Exl_SetRunTest(WkIOIF, No)
            End If
        Next

    End Sub

    ''' <summary>
    ''' A stored test result of 1 sets the run flag to 2, and anything else sets it to 1. For
    ''' example, if GP_Test_Result(3) = 1 then GPRunTest(3) becomes 2. An interface code outside 1
    ''' to 4 changes nothing.
    ''' </summary>
    Public Sub Exl_SetRunTest(ByRef WkIOIF As Short, ByRef WkIOID As Short)

        Select Case WkIOIF
            Case 1 'RS
                If RS_Test_Result(WkIOID) = 1 Then
                    RSRunTest(WkIOID) = 2
                Else
                    RSRunTest(WkIOID) = 1
                End If
            Case 2 'GPIB
                If GP_Test_Result(WkIOID) = 1 Then
                    GPRunTest(WkIOID) = 2
                Else
                    GPRunTest(WkIOID) = 1
                End If
            Case 3 'USB
                If USB_Test_Result(WkIOID) = 1 Then
                    USBRunTest(WkIOID) = 2
                Else
                    USBRunTest(WkIOID) = 1
                End If
            Case 4 'LAN
                If LAN_Test_Result(WkIOID) = 1 Then
                    LANRunTest(WkIOID) = 2
                Else
                    LANRunTest(WkIOID) = 1
                End If
        End Select

    End Sub

    Public Function Exl_TestTypeForm(ByRef i As Short) As Boolean
        Exl_TestTypeForm = True

        Dim j As Short

        Dim nbookname As String
        Dim sheetname As String

        Dim xlwb As Object
        Dim xlws As Object

        Dim ws As Object

        ' Returns False without running when the instruction book is not open, when the output
        ' sheet cannot be bound, or when Exl_ProgramRun fails.
        NowLoopLevel = -1

        If Exl_CheckInstBookOpen() = False Then

            Return False

        End If

        With xlApp

            'ブックのオープン
            xlwb = .workbooks(WkInBookName)

            'シートのオープン
            xlws = xlwb.Worksheets(InstSheet(i).Name)

        End With

        xlInstObj = xlws

        xlApp.Visible = True

        xlApp.WindowState = CShort(-4140) 'xlMinimized

        ' Clears the command and current cell positions of all 256 print entries before the run.
        For j = 0 To 255

            PrintTbl(j).CmdCol = 0
            PrintTbl(j).CmdRow = 0
            PrintTbl(j).NowCol = 0
            PrintTbl(j).NowRow = 0

        Next

        ' With no output book or sheet given in OutputTbl(1), results go to the instruction book,
        ' on a sheet named "Result".
        If OutputTbl(1).Book = "" Then
            nbookname = InstBook
        Else
            nbookname = OutputTbl(1).Book
        End If

        If OutputTbl(1).Sheet = "" Then
            sheetname = "Result"
        Else
            sheetname = OutputTbl(1).Sheet
        End If

        If Exl_SetxlOutObj(nbookname, sheetname) = False Then Return False

        PrintFromObj = xlOutObj
        PrintToObj = xlOutObj

        MaxRow = xlInstObj.Rows.Count
        MaxCol = xlInstObj.Columns.Count
        ' Rw and Cl are shared with Exl_Tusin, which writes each reply to cell (Rw, Cl) of
        ' xlOutObj.
        Rw = 1
        Cl = 1

        StartFlg = True

        ' Runs one Exl_ProgramRun step per pass, with DoEvents so the form stays responsive. The
        ' loop ends only when a step returns False or when StartFlg is cleared elsewhere.
        Do While StartFlg

            Application.DoEvents()

            If Exl_ProgramRun(i) = False Then

                StartFlg = False
                Exl_TestTypeForm = False
                Exit Do

            End If

        Loop

        xlApp.Visible = True

        xlApp.WindowState = CShort(-4143) 'xlNormal


        If ExlClose = True Then

            ' Saves every open workbook before quitting when ExlCloseMsg is False, and turns
            ' DisplayAlerts off so Quit raises no prompts.
            For Each ws In xlApp.workbooks

                If ExlCloseMsg = True Then 'メッセ－ジ表示なしでエクセルを閉じる

                Else
                    ws.Close(savechanges:=True)
                End If

            Next

            If ExlCloseMsg = True Then 'メッセ－ジ表示なしでエクセルを閉じる
                xlApp.Quit()
            Else
                xlApp.DisplayAlerts = False
                xlApp.Quit()
            End If

        End If

        Call Exl_Quit()

        MainForm.Show()

    End Function

    Public Function Exl_Tusin(ByRef WriteStr As String, ByRef IOType As Short, ByRef OutBook As String, ByRef OutSheet As String, ByRef ReadEndStr As String, ByRef ReadWait As Short) As Boolean

        On Error GoTo Err_Proc

        Dim WaitTime As Single
        Dim ReadFlg As Boolean
        Dim ReadBuf As String
        Dim TmpReadBuf As String
        Dim Result As String
        Dim EndFlg As Boolean
        Dim ErrMsg As String

        Dim LoopCnt As Short
        Dim RetryCnt As Short
        Dim i As Short
        Dim j As Short
        Dim WorkRetsry As RETRY_TBL

        Dim t As Single
        Dim dt

        Exl_Tusin = True

        ' The retry settings come from the table of the interface in IOIF_Number, which is global
        ' and not taken from the arguments. When retries are disabled, all counts are zeroed so
        ' each loop below runs exactly once.
        Select Case IOIF_Number
            Case 1 '2010/10/14 GPIB,USBで通信NG時にリトライしない不具合修正
                WorkRetsry = RSRetry(IOID_Number)
            Case 2
                WorkRetsry = GPRetry(IOID_Number)
            Case 3
                WorkRetsry = USBRetry(IOID_Number)
            Case 4
                WorkRetsry = LANRetry(IOID_Number)
        End Select

        If WorkRetsry.Enabled = False Then
            WorkRetsry.Count = 0
            WorkRetsry.DummyCount = 0
            WorkRetsry.Interval = 0
        End If

        Result = ""
        TmpReadBuf = ""
        ErrMsg = ""
        EndFlg = False

        ' Three nested loops. The outer one makes DummyCount+1 passes. The For makes up to Count+1
        ' attempts. The Do repeats reading while EndFlg is True, meaning the end string has not
        ' yet arrived.
        For LoopCnt = 0 To WorkRetsry.DummyCount

            If EndFlg = False Then
                Result = ""
                TmpReadBuf = "" '2011/01/05 スタック状態の修正
            End If

            Do

                For RetryCnt = 0 To WorkRetsry.Count

                    ' While a partial reply is being gathered (EndFlg True), the write is skipped
                    ' and only another read is made.
                    If EndFlg = False Then

                        '書き込み処理

                        ReadFlg = True

                        ' IOType 1 only reads, 0 only writes and leaves straight after the write,
                        ' and 2 writes and then reads.
                        If IOType <> 1 Then

                            Result = ""
                            TmpReadBuf = "" '2011/01/05 スタック状態の修正
                            EndFlg = False

                            If IF_IO.SGIOWrite(WriteStr) = True Then
                                ReadFlg = True
                            Else
                                ReadFlg = False
                            End If

                            If IOIF_Number = 3 Then '2012/10/22 USB通信NG時のメッセージ修正
                                System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN) '何もしないを追加
                                Application.DoEvents() 'メインのループで以下処理を想定
                            End If

                            If ReadFlg = True Then
                            Else
                                '読み込みコマンドの送信に失敗した場合
                                ReadFlg = False
                                GoTo EndRetryProc
                            End If

                        End If

                        If IOType = 0 Then GoTo EndRetryProc

                    End If

                    If ReadWait <> 0 Then

                        ' ReadWait is in tenths, so ReadWait = 5 gives WaitTime 0.5 for
                        ' Check_Timer.
                        WaitTime = ReadWait * 0.1

                        t = DateAndTime.Timer
                        dt = Today

                        Do
                            '2010/09/01 実行停止処理削除
                            Application.DoEvents()
                            If StartFlg = False Then Exit Do

                            If Check_Timer(dt, t, WaitTime) = True Then Exit Do

                        Loop

                    End If

                    ReadBuf = ""

                    IF_IO.IO_Read_Stop = False
                    IF_IO.Msg_Show = False
                    If IF_IO.SGIORead(ReadBuf) = True Then
                        ReadFlg = True
                    Else
                        ReadFlg = False
                    End If

                    If IOIF_Number = 3 Then '2012/10/22 USB通信NG時のメッセージ修正
                        System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                        ' On USB, the read result is replaced by the outcome of stopping the
                        ' listener.
                        ReadFlg = IF_IO.SG_USBStopListen(IF_IO.ID - 1)
                        System.Threading.Thread.Sleep(WAIT_USB_STOPLISTEN)
                    End If

                    '読み込み処理
                    If ReadFlg = True Then
                        ReadFlg = True
                    Else
                        ReadFlg = False
                    End If

                    '読み込み成功の場合
                    If ReadFlg = True Then

                        ' Anything from the delimiter onward is dropped. For example, with
                        ' delimiter vbCrLf, the reply "1.23" & vbCrLf & "X" becomes "1.23".
                        If IF_IO.Delimiter <> "" Then
                            j = InStr(ReadBuf, IF_IO.Delimiter)
                            If j <> 0 Then
                                ReadBuf = Mid(ReadBuf, 1, j - 1)
                            End If
                        End If

                        ' When the end string is found, the accumulated partial data, the text
                        ' before the end string and the end string are joined. For example,
                        ' TmpReadBuf "AB" and ReadBuf "CD;" with end string ";" give "ABCD;". When
                        ' it is not found, the text is appended and EndFlg keeps the Do loop
                        ' reading.
                        If ReadEndStr <> "" Then
                            j = InStr(ReadBuf, ReadEndStr)
                            If j <> 0 Then
                                Result = TmpReadBuf & Mid(ReadBuf, 1, j - 1) & ReadEndStr
                                EndFlg = False
                            Else
                                If ReadFlg = True Then TmpReadBuf = TmpReadBuf & ReadBuf
                                EndFlg = True
                            End If
                        Else
                            Result = ReadBuf
                            EndFlg = False
                        End If

                    End If

                    If StartFlg = False Then Return True

EndRetryProc:
                    '読み込み失敗したか,通信成功の連続を処理する場合
                    '2010/05/24 連続は読み込みの終了文字が指定されていないと無効に
                    If ReadFlg = False And WorkRetsry.Interval > 0 And WorkRetsry.Count > 0 Then

                        Call Exl_WaitTime(WorkRetsry.Interval)

                        Application.DoEvents()

                        If StartFlg = False Then Return True

                    End If

                    If ReadFlg = True Then
                        Exit For
                    End If

                Next

                '読み込みに失敗した場合,読み込み成功の場合,通信成功の連続を処理する場合
                If ReadFlg = True Then RetryCnt = 0 Else Exit For

            Loop While EndFlg = True

        Next

        '読み込みに成功した場合
        If ReadFlg = True Then
            ReadBuf = Result
        Else
            ReadBuf = ""
            If Language = True Then
                Call Exl_Error_SGTERM("通信エラー")
            Else
                Call Exl_Error_SGTERM("The communication error occurred.")
            End If

            ' After a failure on the serial interface, the input buffer is cleared so stale bytes
            ' do not reach the next read.
            If IOIF_Number = 1 Then IF_IO.RSobj.DiscardInBuffer() '2011/02/15 読込時のタイムアウト修正

            Return False
        End If

        ' Only modes that read (1 and 2) store the reply in the output sheet.
        If IOType = 2 Or IOType = 1 Then

            If Exl_CheckResultBookOpen(OutBook, OutSheet) <> True Then Return False

            With xlOutObj
                .cells(Rw, Cl).value = ReadBuf
            End With

        End If

        Exit Function

Err_Proc:

        ' Any runtime error inside the exchange is reported with its number and description, and
        ' the function returns False.
        Call Exl_Error_SGTERM("[Exl_Tusin]" & vbCrLf & Err.Number & " " & Err.Description)

        If IOIF_Number = 1 Then IF_IO.RSobj.DiscardInBuffer() '2011/02/15 読込時のタイムアウト修正

        Return False

    End Function

    Public Sub Exl_WaitTime(ByRef WT As Integer)

        Dim t As Single
        Dim dt

        ' Loops with DoEvents until Check_Timer reports that WT has elapsed from the start time
        ' and date, or until StartFlg is cleared.
        t = DateAndTime.Timer
        dt = Today

        Do
            '待ち時間中に実行中止が押せるようにする'2010/09/01 実行停止処理削除
            Application.DoEvents()
            If StartFlg = False Then Exit Do

            If Check_Timer(dt, t, WT) = True Then Exit Do

        Loop

    End Sub

    ''' <summary>新規ブックを開く</summary>
    Public Sub Exl_NewBookOpen()

        Call Exl_CreateObject()

        'ブックのオープン
        InstBook = xlApp.ActiveWorkbook.Name

        'シートの初期化
        Call InitInstSheet()

        '新規シートの初期化
        If xlApp.ActiveWorkbook.Worksheets.Count >= 1 Then
            ' Worksheets is a 1-based collection, so item 1 is the first sheet of the new book.
            InstSheet(0).Name = xlApp.ActiveWorkbook.Worksheets(1).Name
        End If

        'エクセルオブジェクト解放
        xlApp = Nothing


    End Sub

End Module
