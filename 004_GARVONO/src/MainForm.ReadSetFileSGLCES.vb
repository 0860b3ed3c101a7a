' Loads a tag-based settings file into the form's shared device, environment, plan and output
' state. The first line must be a [Program] tag whose value contains SGLCES, and one character of
' that value selects either the older or the newer layout for the RS232C, GPIB and USB blocks.
' Every later line is split into a bracketed tag and a value. Plain tags set one shared value
' directly, while section tags carry an index and are followed by a fixed number of lines that are
' matched by tag and stored under that index. After the last line, the collected plan comment is
' stored and devices of kind 5 get their state and interface set before the file is closed; a
' runtime error instead shows a message box and closes the file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------
    ' 機能:設定ファイル読込み(SGLCES用)
    ' 返り:なし
    ' 機能説明:設定ファイル内のデータを変数にセットする
    '------------------------------------------------------------------------------------
    Private Sub ReadSetFile_SGLCES(ByRef filename As String)
        ' Every runtime error in the procedure jumps to the handler at the end. This includes
        ' failed implicit conversions of Param to numbers or Booleans, and index errors when a
        ' comma list has too few items. Values already stored before the failing line stay in the
        ' shared state, so a bad line leaves the configuration partly loaded.
        On Error GoTo ReadSetFile_SGLCES

        ' The flag is raised on entry, before the header is checked. It is therefore already True
        ' when the procedure leaves through the wrong-format branch or through the error handler.
        SettingFileFlg = True

        ' i counts the follow-on lines inside most section blocks, and it walks the device indices
        ' 1 to 32 after the loop.
        Dim i As Short
        Dim buf As String
        ' Type is a reserved word in Visual Basic, so the name needs brackets. [Type] receives the
        ' tag of each line read.
        Dim [Type] As String = ""
        Dim ver As Integer
        ' ix holds the index taken from a section line's value. jx is reused in three ways: as the
        ' column for comma lists, as the axis number for [AxisName], and as the line counter in
        ' the [Plan.MT] and [Plan.Axis] blocks.
        Dim ix, jx As Short 'デバイスのインデックス
        ' tmp receives the pieces of Split on commas. The loops below read a fixed count of them,
        ' so a list with fewer items raises an index error that goes to the handler, and extra
        ' items are ignored.
        Dim tmp() As String
        Dim strTmp As String
        ' cnt is the position of the first comma in an [AxisName] value as returned by InStr,
        ' which is 1-based and 0 when there is no comma.
        Dim cnt As Short

        ' Param holds the value part of the current line and is overwritten by every
        ' SeparateReadStr call, including those inside section blocks. Each section therefore
        ' copies its index into ix before reading its follow-on lines.
        Dim Param As String = ""
        ' PlanCommt collects every [Plan.Comment] line during the loop and is copied into
        ' Plan.Comment only after the loop ends.
        Dim PlanCommt As String = ""

        Dim filenum As Short

        ' FreeFile returns a file number not yet in use. The same number serves every LineInput,
        ' EOF and FileClose below, including the close in the error handler.
        filenum = FreeFile()
        FileOpen(filenum, filename, OpenMode.Input)

        ' The first line is read before the loop and checked as the header; the loop never sees it
        ' again.
        buf = LineInput(filenum)
        ' [Type] and Param are read right after this call, so the call is relied on to leave the
        ' line's tag in [Type] and its value in Param.
        SeparateReadStr(buf, [Type], Param)
        ' InStr returns the 1-based position of SGLCES or 0, so any [Program] value that contains
        ' SGLCES anywhere is accepted. A different tag on the first line, or a value without
        ' SGLCES, rejects the file.
        If [Type] = "[Program]" And InStr(Param, "SGLCES") <> 0 Then
            '設定ファイルのプログラム名確認OK
        Else
            ' Language True shows the Japanese text, otherwise the text comes from the resource
            ' string. In both cases nothing has been loaded yet.
            If Language = True Then
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1060, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' The file is closed here because Exit Sub skips the close at the end of the normal
            ' path.
            FileClose(filenum)
            Exit Sub
        End If
        ' The single character at position 12 of the header value is converted implicitly to
        ' Integer under Option Strict Off. For example, a 12th character of "4" gives ver 4 and
        ' selects the older RS232C, GPIB and USB layouts, while "5" or higher selects the newer
        ' ones. A non-digit fails the conversion and goes to the error handler, as does a value
        ' shorter than 12 characters, which gives an empty string.
        ver = Mid(Param, 12, 1)

        ' Each pass reads one line and dispatches on its tag, and a tag that matches no Case is
        ' skipped. Section tags read their own follow-on lines inside their Case, so the next pass
        ' starts at the line after that section's block.
        Do Until EOF(filenum) = True
            buf = LineInput(filenum)
            SeparateReadStr(buf, [Type], Param)

            ' A section block reads a fixed number of following lines whatever their tags are, and
            ' matches each line by tag, so order inside a block does not matter. A section with
            ' fewer lines than its count would swallow the next section's header line, so each
            ' section in the file must have exactly that many lines.
            Select Case [Type]
                Case "[RS232C]"
                    ' Older files give the serial settings in 17 lines, with line speed, parity,
                    ' data bits and stop bits packed into one [Settings] value. [Interface],
                    ' [InputLen], [ParityReplace] and [SThreshold] lines are consumed but not
                    ' stored.
                    If ver < 5 Then
                        ' The section value is converted implicitly to Short and used as the RSobj
                        ' index; a non-numeric value goes to the error handler.
                        ix = Param
                        For i = 1 To 17
                            ' Exit Do leaves both this For and the outer Do. A file that ends
                            ' inside a block therefore keeps the lines read so far and still runs
                            ' the steps after the loop.
                            If EOF(filenum) = True Then
                                Exit Do
                            End If
                            buf = LineInput(filenum)
                            SeparateReadStr(buf, [Type], Param)
                            Select Case [Type]
                                Case "[Interface]"
                                Case "[ComPort]"
                                    RSobj(ix).CommPort = Param
                                Case "[DTREnable]"
                                    RSobj(ix).DTREnable = Param
                                Case "[EOFEnable]"
                                    RSobj(ix).EOFEnable = Param
                                Case "[Handshaking]"
                                    ' Handshaking is converted explicitly with CShort, while most
                                    ' other fields rely on implicit conversion of Param.
                                    RSobj(ix).Handshaking = CShort(Param)
                                Case "[InBufferSize]"
                                    RSobj(ix).InBufferSize = Param
                                Case "[InputLen]"
                                Case "[InputMode]"
                                    RSobj(ix).IO_InputMode = Param
                                Case "[NullDiscard]"
                                    RSobj(ix).NullDiscard = Param
                                Case "[OutBufferSize]"
                                    RSobj(ix).OutBufferSize = Param
                                Case "[ParityReplace]"
                                Case "[RThreshold]"
                                    RSobj(ix).RThreshold = Param
                                Case "[RTSEnable]"
                                    RSobj(ix).RTSEnable = Param
                                Case "[Settings]"
                                    ' Div_Setting_Str is called with field numbers 1 to 4, taken
                                    ' in order as line speed, parity letter, data bits and stop
                                    ' bits.
                                    strTmp = Div_Setting_Str(Param, 1)
                                    RSobj(ix).Baudrate = strTmp
                                    strTmp = Div_Setting_Str(Param, 2)
                                    ' The parity letter is mapped to a System.IO.Ports.Parity
                                    ' value. A letter not listed leaves RSobj(ix).Parity as it was
                                    ' before this line.
                                    Select Case strTmp
                                        Case "N"
                                            RSobj(ix).Parity = IO.Ports.Parity.None
                                        Case "O"
                                            RSobj(ix).Parity = IO.Ports.Parity.Odd
                                        Case "E"
                                            RSobj(ix).Parity = IO.Ports.Parity.Even
                                        Case "M"
                                            RSobj(ix).Parity = IO.Ports.Parity.Mark
                                        Case "S"
                                            RSobj(ix).Parity = IO.Ports.Parity.Space
                                    End Select
                                    strTmp = Div_Setting_Str(Param, 3)
                                    ' Data bits from 5 to 8 are kept and anything else becomes 8;
                                    ' for example, "7" stores 7 and "9" stores 8. A non-numeric
                                    ' field fails CInt and goes to the error handler.
                                    If CInt(strTmp) >= 5 And CInt(strTmp) <= 8 Then
                                        RSobj(ix).DataBit = strTmp
                                    Else
                                        RSobj(ix).DataBit = 8
                                    End If
                                    strTmp = Div_Setting_Str(Param, 4)
                                    RSobj(ix).StopBit = strTmp
                                Case "[SThreshold]"
                                Case "[Delimiter]"
                                    ' The delimiter name becomes control characters, so "CRLF"
                                    ' stores the two characters CR and LF and "" stores an empty
                                    ' delimiter. An unlisted name leaves the previous delimiter in
                                    ' place.
                                    Select Case Param
                                        Case "CRLF"
                                            RSobj(ix).Delimiter = vbCrLf
                                        Case "CR"
                                            RSobj(ix).Delimiter = vbCr
                                        Case "LF"
                                            RSobj(ix).Delimiter = vbLf
                                        Case ""
                                            RSobj(ix).Delimiter = ""
                                    End Select
                                Case "[TimeOut]"
                                    RSobj(ix).TimeOut = Param
                            End Select
                        Next
                    Else
                        ' Newer files also use 17 lines, but give line speed, parity, data bits
                        ' and stop bits as separate tags. [ParityReplace] is still consumed and
                        ' ignored.
                        ix = Param
                        For i = 1 To 17
                            If EOF(filenum) = True Then
                                Exit Do
                            End If
                            buf = LineInput(filenum)
                            SeparateReadStr(buf, [Type], Param)
                            Select Case [Type]
                                Case "[ComPort]"
                                    RSobj(ix).CommPort = Param
                                Case "[DTREnable]"
                                    RSobj(ix).DTREnable = Param
                                Case "[EOFEnable]"
                                    RSobj(ix).EOFEnable = Param
                                Case "[Handshaking]"
                                    RSobj(ix).Handshaking = CShort(Param)
                                Case "[InBufferSize]"
                                    RSobj(ix).InBufferSize = Param
                                Case "[InputMode]"
                                    RSobj(ix).IO_InputMode = Param
                                Case "[NullDiscard]"
                                    RSobj(ix).NullDiscard = Param
                                Case "[OutBufferSize]"
                                    RSobj(ix).OutBufferSize = Param
                                Case "[ParityReplace]"
                                Case "[RThreshold]"
                                    RSobj(ix).RThreshold = Param
                                Case "[RTSEnable]"
                                    RSobj(ix).RTSEnable = Param
                                Case "[Baudrate]"
                                    RSobj(ix).Baudrate = Param
                                Case "[Parity]"
                                    ' The parity value is assigned through implicit conversion,
                                    ' without the letter mapping that the older layout uses.
                                    RSobj(ix).Parity = Param
                                Case "[DataBit]"
                                    RSobj(ix).DataBit = Param
                                Case "[StopBit]"
                                    RSobj(ix).StopBit = Param
                                Case "[Delimiter]"
                                    Select Case Param
                                        Case "CRLF"
                                            RSobj(ix).Delimiter = vbCrLf
                                        Case "CR"
                                            RSobj(ix).Delimiter = vbCr
                                        Case "LF"
                                            RSobj(ix).Delimiter = vbLf
                                        Case ""
                                            RSobj(ix).Delimiter = ""
                                    End Select
                                Case "[TimeOut]"
                                    RSobj(ix).TimeOut = Param
                            End Select
                        Next
                    End If
                Case "[GPIB]"
                    ' Older GPIB blocks have 9 lines, of which [Interface] and [Descriptor] are
                    ' read but not stored.
                    If ver < 5 Then
                        ix = Param
                        For i = 1 To 9
                            If EOF(filenum) = True Then
                                Exit Do
                            End If
                            buf = LineInput(filenum)
                            SeparateReadStr(buf, [Type], Param)

                            Select Case [Type]
                                Case "[Interface]"
                                Case "[Address]"
                                    ' GPIB fields take Param through implicit conversion; a value
                                    ' that cannot be converted to the field's type goes to the
                                    ' error handler.
                                    GPobj(ix).Address = Param
                                Case "[Index]"
                                    GPobj(ix).Index = Param
                                Case "[Address2]"
                                    GPobj(ix).Address2 = Param
                                Case "[TimeOut]"
                                    GPobj(ix).TimeOut = Param
                                Case "[EOI]"
                                    GPobj(ix).EOI = Param
                                Case "[EOS]"
                                    GPobj(ix).EOS = Param
                                ' This uses the same name-to-characters mapping as RS232C, and an
                                ' unlisted name keeps the previous delimiter.
                                Case "[Delimiter]"
                                    Select Case Param
                                        Case "CRLF"
                                            GPobj(ix).Delimiter = vbCrLf
                                        Case "CR"
                                            GPobj(ix).Delimiter = vbCr
                                        Case "LF"
                                            GPobj(ix).Delimiter = vbLf
                                        Case ""
                                            GPobj(ix).Delimiter = ""
                                    End Select
                                Case "[Descriptor]"
                            End Select
                        Next
                    Else
                        ix = Param
                        ' Newer GPIB blocks drop [Interface] and [Descriptor], which leaves 7
                        ' lines.
                        For i = 1 To 7
                            If EOF(filenum) = True Then
                                Exit Do
                            End If
                            buf = LineInput(filenum)
                            SeparateReadStr(buf, [Type], Param)

                            Select Case [Type]
                                Case "[Address]"
                                    GPobj(ix).Address = Param
                                Case "[Index]"
                                    GPobj(ix).Index = Param
                                Case "[Address2]"
                                    GPobj(ix).Address2 = Param
                                Case "[TimeOut]"
                                    GPobj(ix).TimeOut = Param
                                Case "[EOI]"
                                    GPobj(ix).EOI = Param
                                Case "[EOS]"
                                    GPobj(ix).EOS = Param
                                Case "[Delimiter]"
                                    Select Case Param
                                        Case "CRLF"
                                            GPobj(ix).Delimiter = vbCrLf
                                        Case "CR"
                                            GPobj(ix).Delimiter = vbCr
                                        Case "LF"
                                            GPobj(ix).Delimiter = vbLf
                                        Case ""
                                            GPobj(ix).Delimiter = ""
                                    End Select
                            End Select
                        Next
                    End If
                Case "[USB]"
                    ' Older USB blocks have 6 lines, but only [ID] and [TimeOut] are stored, each
                    ' converted with CShort.
                    If ver < 5 Then
                        ix = Param
                        For i = 1 To 6
                            If EOF(filenum) = True Then
                                Exit Do
                            End If
                            buf = LineInput(filenum)
                            SeparateReadStr(buf, [Type], Param)
                            Select Case [Type]
                                Case "[Interface]"
                                Case "[ID]"
                                    USBobj(ix).ID = CShort(Param)
                                Case "[State]"
                                Case "[TimeOut]"
                                    USBobj(ix).TimeOut = CShort(Param)
                                Case "[Delimiter]"
                                Case "[Descriptor]"
                            End Select
                        Next
                    Else
                        ix = Param
                        ' Newer USB blocks have 3 lines; [Delimiter] is still read and ignored.
                        For i = 1 To 3
                            If EOF(filenum) = True Then
                                Exit Do
                            End If
                            buf = LineInput(filenum)
                            SeparateReadStr(buf, [Type], Param)
                            Select Case [Type]
                                Case "[ID]"
                                    USBobj(ix).ID = CShort(Param)
                                Case "[TimeOut]"
                                    USBobj(ix).TimeOut = CShort(Param)
                                Case "[Delimiter]"
                            End Select
                        Next
                    End If
                Case "[Device]"
                    ' Setting DeviceList(ix) to True marks that index as present. The loop after
                    ' the file is read looks only at indices marked this way.
                    ix = Param
                    DeviceList(ix) = True
                    For i = 1 To 7
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Dev_kind]"
                                DeviceList.Dev_kind(ix) = Param
                                ' The adjustment runs on the value just stored and applies
                                ' whatever ver is: kind 5 becomes 4 and kind 6 becomes 5. A device
                                ' written with kind 6 therefore reaches the steps after the loop
                                ' as kind 5.
                                If (DeviceList.Dev_kind(ix) = 5 Or DeviceList.Dev_kind(ix) = 6) Then
                                    DeviceList.Dev_kind(ix) -= 1 'Ver3~4では、外部デバイスの指定が1つだけだったのに対し、Ver5から複数化したためVer5と同じ扱いにする
                                End If
                            Case "[Dev_Mark]"
                                DeviceList.Dev_Mark(ix) = Param
                            Case "[Dev_Name]"
                                DeviceList.Dev_Name(ix) = Param
                            Case "[Dev_IF]"
                                ' For any device whose kind ends up as 5, the interface read here
                                ' is overwritten with 5 after the loop.
                                DeviceList.Dev_IF(ix) = Param
                            Case "[Dev_No]"
                                DeviceList.Dev_No(ix) = Param
                            Case "[Dev_State]" '第６版の段階ではまだ生かされていない
                            Case "[Dev_Env]"
                                DeviceList.Dev_Env(ix) = Param
                        End Select
                    Next
                Case "[Keisoku]"
                    ' [Keisoku] blocks are 12 lines, one per tag listed below, and setting
                    ' EnvKeisoku(ix) to True marks the index as present.
                    ix = Param
                    EnvKeisoku(ix) = True
                    For i = 1 To 12
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Wrt_Str]"
                                EnvKeisoku.Wrt_Str(ix) = Param
                            Case "[Red_Str]"
                                EnvKeisoku.Red_Str(ix) = Param
                            Case "[Data_Div]"
                                EnvKeisoku.Data_Div(ix) = Param
                            Case "[Edit_Enable]"
                                EnvKeisoku.Edit_Enable(ix) = Param
                            Case "[Edit_Start]"
                                EnvKeisoku.Edit_Start(ix) = Param
                            Case "[Edit_Length]"
                                EnvKeisoku.Edit_Length(ix) = Param
                            Case "[Retry_Num]"
                                EnvKeisoku.Retry_Num(ix) = Param
                            Case "[Retry_Interval]"
                                EnvKeisoku.Retry_Interval(ix) = Param
                            Case "[Dummy_Num]"
                                EnvKeisoku.Dummy_Num(ix) = Param
                            Case "[Test_Str]"
                                EnvKeisoku.Test_Str(ix) = Param
                            Case "[Check_Mode]"
                                EnvKeisoku.Check_Mode(ix) = Param
                            Case "[Check_Str]"
                                EnvKeisoku.Check_Str(ix) = Param
                        End Select
                    Next
                Case "[Seigyo]"
                    ' [Seigyo] blocks are 6 lines, and EnvSeigyo(ix) is marked present. A later
                    ' [Seigyo2] section adds Rcv_Mode to the same index without setting this mark.
                    ix = Param
                    EnvSeigyo(ix) = True
                    For i = 1 To 6
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Wrt_Str]"
                                EnvSeigyo.Wrt_Str(ix) = Param
                            Case "[Red_Str]"
                                EnvSeigyo.Red_Str(ix) = Param
                            Case "[Wait_Time]"
                                EnvSeigyo.Wait_Time(ix) = Param
                            Case "[Test_Str]"
                                EnvSeigyo.Test_Str(ix) = Param
                            Case "[Check_Mode]"
                                EnvSeigyo.Check_Mode(ix) = Param
                            Case "[Check_Str]"
                                EnvSeigyo.Check_Str(ix) = Param
                        End Select
                    Next
                Case "[Controller]"
                    ix = Param
                    EnvController(ix) = True
                    ' The 44 lines match the 41 tags below if [AxisName] appears four times,
                    ' because each [AxisName] line sets the name of one axis only.
                    For i = 1 To 44
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)

                        Select Case [Type]
                            Case "[ControllerType]"
                                EnvController.ControllerType(ix) = Param
                            Case "[AxisNum]"
                                EnvController.AxisNum(ix) = Param
                            Case "[Connect]"
                                ' Comma lists fill axes 1 to 4 from items 0 to 3; for example,
                                ' "100,200,300,400" stores 100 at (ix,1) and 400 at (ix,4). Fewer
                                ' than four items raises an index error that goes to the handler,
                                ' and further items are ignored. Every four-value tag in this
                                ' block follows the same pattern.
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Connect(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[AxisName]"
                                ' The value is an axis number, a comma, then the name. For "2,X",
                                ' cnt is 2, jx becomes 2, and Mid takes 1 character from position
                                ' 3, storing "X" as the name of axis 2. Only the first comma
                                ' splits, so a name may contain commas, and a value with no comma
                                ' is ignored.
                                cnt = InStr(Param, ",")
                                If cnt <> 0 Then
                                    jx = VB.Left(Param, cnt - 1)
                                    EnvController.AxisName(ix, jx) = Mid(Param, cnt + 1, Len(Param) - cnt)
                                End If
                            Case "[MaxSpeed]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.MaxSpeed(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[MinSpeed]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.MinSpeed(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[RateSpeed]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.RateSpeed(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Range]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Range(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[PulseRate]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.PulseRate(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Unit]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.unit(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[DefaultPulse]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.DefaultPulse(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Speed1]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Speed1(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Speed2]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Speed2(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Speed3]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Speed3(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Speed4]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Speed4(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[RevDiv]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.RevDiv(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Resolution]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    ' Unlike the other lists in this block, each item here is
                                    ' converted explicitly with CSng.
                                    EnvController.Resolution(ix, jx) = CSng(tmp(jx - 1))
                                Next
                            Case "[LsLev]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.LsLev(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[RevOrigin]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.RevOrigin(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Hosei]"
                                ' Single-value tags such as this one are stored per controller
                                ' index rather than per axis.
                                EnvController.Hosei(ix) = Param
                            Case "[AnsMode]"
                                EnvController.AnsMode(ix) = Param
                            Case "[StopTimeOut]"
                                EnvController.StopTimeOut(ix) = Param
                            Case "[CmdTimeOut]"
                                EnvController.CmdTimeOut(ix) = Param
                            Case "[Test_Str]"
                                EnvController.Test_Str(ix) = Param
                            Case "[Check_Mode]"
                                EnvController.Check_Mode(ix) = Param
                            Case "[Check_Str]"
                                EnvController.Check_Str(ix) = Param
                            Case "[Pitch]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Pitch(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Dist]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Dist(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Turn]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Turn(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[SetPos]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.SetPos(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Sync]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.Sync(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[Trigger]"
                                EnvController.Trigger(ix) = Param
                            Case "[IOsign]"
                                EnvController.IOsign(ix) = Param
                            Case "[IOmode]"
                                EnvController.IOmode(ix) = Param
                            Case "[ExePoint]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.ExePoint(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[ExeCurrent]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.ExeCurrent(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[ExeTurn]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.ExeTurn(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[ExeDir]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.ExeDir(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[ExeBit]"
                                EnvController.ExeBit(ix) = Param
                            Case "[ExeIniPos]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.ExeIniPos(ix, jx) = tmp(jx - 1)
                                Next
                            Case "[ExeCPos]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 4
                                    EnvController.ExeCPos(ix, jx) = tmp(jx - 1)
                                Next
                        End Select
                    Next
                Case "[ExeProc]"
                    ' [ExeProc] blocks are 3 lines and set no presence flag. Each table needs at
                    ' least 32 comma items stored at positions 1 to 32, so a shorter list ends the
                    ' load through the error handler.
                    ix = Param
                    For i = 1 To 3
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Exe_Cnt]"
                                ExeProc(ix).Exe_Cnt = Param
                            Case "[Exe_Tbl]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 32
                                    ExeProc(ix).Exe_Tbl(jx) = tmp(jx - 1)
                                Next
                            Case "[Exe_Wait]"
                                tmp = Split(Param, ",")
                                For jx = 1 To 32
                                    ExeProc(ix).Exe_Wait(jx) = tmp(jx - 1)
                                Next
                        End Select
                    Next
                ' [Mark_Cnt], [Mark_Tbl] and [Mark_Stat] are single lines with no index and write
                ' the one shared ExeMark. Both tables take 32 comma items into positions 1 to 32.
                Case "[Mark_Cnt]"
                    ExeMark.Mark_Cnt = Param
                Case "[Mark_Tbl]"
                    tmp = Split(Param, ",")
                    For jx = 1 To 32
                        ExeMark.Mark_Tbl(jx) = tmp(jx - 1)
                    Next
                Case "[Mark_Stat]"
                    tmp = Split(Param, ",")
                    For jx = 1 To 32
                        ExeMark.Mark_Stat(jx) = tmp(jx - 1)
                    Next
                ' From here on, plain tags set one shared value each from a single line. When such
                ' a tag appears more than once, the last line wins.
                Case "[OutputFormat]"
                    OutputFormat = Param
                Case "[OutputFile]"
                    OutputFile = Param
                Case "[Mes_Mode]"
                    Mes_Mode = Param
                Case "[Mes_Cnt]"
                    Mes_Cnt = Param
                Case "[Plan]" '実行計画の読込みは別関数で行うのでスキップ
                Case "[Plan.Type]"
                    ' Plan settings are written straight into the shared Plan, while the plan's
                    ' comment is collected separately and stored at the end.
                    Plan.type = Param
                Case "[Plan.MTsCount]"
                    Plan.MTsCount = Param
                Case "[Plan.MT]"
                    ' [Plan.MT] reads 2 lines and [Plan.Axis] below reads 3. jx serves as the line
                    ' counter here, with the same early Exit Do at end of file.
                    ix = Param
                    For jx = 1 To 2
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Plan.MT.DevIx]"
                                Plan.MT(ix).DevIx = Param
                            Case "[Plan.MT.EnvIx]"
                                Plan.MT(ix).EnvIx = Param
                        End Select
                    Next
                Case "[Plan.AxesCount]"
                    Plan.AxesCount = Param
                Case "[Plan.Axis]"
                    ix = Param
                    For jx = 1 To 3
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Plan.Axis.DevIx]"
                                Plan.Axis(ix).DevIx = Param
                            Case "[Plan.Axis.EnvIx]"
                                Plan.Axis(ix).EnvIx = Param
                            Case "[Plan.Axis.AxisIx]"
                                Plan.Axis(ix).AxisIx = Param
                        End Select
                    Next
                Case "[Plan.ExcelFileName]"
                    Plan.ExcelFileName = Param
                Case "[Plan.CsvFileName]"
                    Plan.CsvFileName = Param
                Case "[Plan.Comment]"
                    ' Each [Plan.Comment] line is appended with CR LF between lines, so lines "a"
                    ' and "b" give "a", CR, LF, "b". Because an empty PlanCommt counts as nothing
                    ' collected, empty leading comment lines are dropped. The result replaces
                    ' Plan.Comment after the loop, so a file without comment lines clears it, and
                    ' a load that ends in the error handler leaves it unchanged.
                    If PlanCommt = "" Then
                        PlanCommt = Param
                    Else
                        PlanCommt = PlanCommt & vbCrLf & Param
                    End If
                Case "[Plan.InstructionFileName]"
                    Plan.InstructionFileName = Param
                Case "[Plan.MultiSheet]"
                    Plan.MultiSheet = Param
                Case "[Plan.ReturnToStartPosition]"
                    Plan.ReturnToStartPosition = Param
                Case "[Plan.MarkDevice]"
                    Plan.MarkDevice = Param
                Case "[Plan.MarkString]"
                    Plan.MarkString = Param
                Case "[Plan.NoMarkString]"
                    Plan.NoMarkString = Param
                Case "[Plan.MarkRead]"
                    Plan.MarkRead = Param
                Case "[PlanDispErrFlg]"
                    ' CBool accepts "True", "False" or a numeric string, where zero is False; any
                    ' other text goes to the error handler.
                    PlanDispErrFlg = CBool(Param)
                Case "[PlanInstStartMsgFlg]"
                    PlanInstStartMsgFlg = CBool(Param)
                Case "[Plan.ClearStartPosFlg]"
                    Plan.ClearStartPosFlg = CBool(Param)
                Case "[Excel_Close]"
                    Excel_Close = Param
                Case "[Excel_CloseMsg]"
                    Excel_CloseMsg = Param
                Case "[Text_Separator]"
                    Text_SEPARATOR = Param
                Case "[Text_SpaceNum]"
                    Text_SpaceNum = Param
                Case "[ExcelDisplayMode]"
                    ExcelDisplayMode = Param
                Case "[Return_Org]"
                    Return_Org = Param
                Case "[Time_Write]"
                    Time_Write = Param
                Case "[KeisokuType]"
                    KeisokuType = Param
                Case "[Auto_Test]"
                    Auto_Test = CBool(Param)
                Case "[Seigyo2]"
                    ' The numbered sections from here add fields to indices that earlier sections
                    ' set up. Each reads its own fixed count of lines, and none of them sets a
                    ' presence flag.
                    ix = Param
                    For i = 1 To 1
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Rcv_Mode]"
                                EnvSeigyo.Rcv_Mode(ix) = CBool(Param)
                        End Select
                    Next
                Case "[Keisoku2]"
                    ix = Param
                    For i = 1 To 1
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Sep_Str]"
                                EnvKeisoku.Sep_Str(ix) = Param
                        End Select
                    Next
                Case "[Keisoku3]"
                    ix = Param
                    For i = 1 To 1
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Read_Wait]"
                                ' The stored wait is ten times the file value, so "5" stores 50.
                                ' CShort rejects non-numeric text and values outside the Short
                                ' range before the multiplication.
                                EnvKeisoku.Read_Wait(ix) = CShort(Param) * 10
                        End Select
                    Next
                Case "[Keisoku4]"
                    ix = Param
                    For i = 1 To 1
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Read_End_Str]"
                                EnvKeisoku.ReadEndStr(ix) = Param
                        End Select
                    Next
                Case "[Keisoku5]"
                    ix = Param
                    ' [Keisoku5] blocks are 3 lines, and [Write_Wait] is scaled by ten in the same
                    ' way as [Read_Wait].
                    For i = 1 To 3
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Read_End_Kaisu]"
                                EnvKeisoku.Read_End_Kaisu(ix) = Param
                            Case "[Repeat_Type]"
                                EnvKeisoku.Repeat_Type(ix) = Param
                            Case "[Write_Wait]"
                                EnvKeisoku.Write_Wait(ix) = CShort(Param) * 10
                        End Select
                    Next
                Case "[Mes_MarkLink]"
                    Mes_MarkLink = CBool(Param)
                Case "[RS232C2]"
                    ' [RS232C2] adds [BinDlm] and [BinDlmVal] to an RSobj index, using 2 lines.
                    ix = Param
                    For i = 1 To 2
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[BinDlm]"
                                RSobj(ix).BinDlm = Param
                            Case "[BinDlmVal]"
                                RSobj(ix).BinDlmVal = Param
                        End Select
                    Next
                Case "[Controller2]"
                    ' [Controller2] adds a single [Hokan] line to an EnvController index.
                    ix = Param
                    For i = 1 To 1
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[Hokan]"
                                EnvController.Hokan(ix) = Param
                        End Select
                    Next
                Case "[GraphicAxisCtl]"
                    ' [GraphicAxisCtl] blocks are 11 lines and mark the index as present. Unlike
                    ' the controller lists, the three-item lists here fill positions 0 to 2
                    ' directly from items 0 to 2, so "1,2,3" stores 1 at (ix,0) and 3 at (ix,2).
                    ix = Param
                    GraphicAxisCtl(ix) = True
                    For i = 1 To 11
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)
                        Select Case [Type]
                            Case "[AxisCtlType]"
                                GraphicAxisCtl.AxisCtlType(ix) = Param

                            Case "[Axis]"
                                tmp = Split(Param, ",")
                                For jx = 0 To 2
                                    GraphicAxisCtl.Axis(ix, jx) = tmp(jx)
                                Next

                            Case "[Area]"
                                tmp = Split(Param, ",")
                                For jx = 0 To 2
                                    GraphicAxisCtl.Area(ix, jx) = tmp(jx)
                                Next

                            Case "[Grid]"
                                GraphicAxisCtl.Grid(ix) = Param
                            Case "[Dir]"
                                tmp = Split(Param, ",")
                                For jx = 0 To 2
                                    GraphicAxisCtl.AxisDir(ix, jx) = tmp(jx)
                                Next
                            Case "[GridInterval]"
                                GraphicAxisCtl.GridInterval(ix) = Param
                            Case "[Snap]"
                                GraphicAxisCtl.Snap(ix) = Param
                            Case "[MemoryNum]"
                                GraphicAxisCtl.MemoryNum(ix) = Param
                            Case "[GridColor]"
                                GraphicAxisCtl.GridColor(ix) = Param
                            Case "[GridJikuColor]"
                                GraphicAxisCtl.GridJikuColor(ix) = Param
                            Case "[AreaBackColor]"
                                GraphicAxisCtl.AreaBackColor(ix) = Param
                        End Select
                    Next
                Case "[EnvExtDev]"
                    ' [EnvExtDev] stores its single [Enable] line as the whole EnvExtDev(ix)
                    ' value.
                    ix = Param
                    For i = 1 To 1
                        If EOF(filenum) = True Then
                            Exit Do
                        End If
                        buf = LineInput(filenum)
                        SeparateReadStr(buf, [Type], Param)

                        Select Case [Type]
                            Case "[Enable]"
                                EnvExtDev(ix) = Param
                        End Select
                    Next
                Case "[BeepSound]"
                    BeepSound = Param
            End Select
        Loop
        'ファイル読込み終了処理
        Plan.Comment = PlanCommt
        ' After reading, each marked device index from 1 to 32 whose kind is 5 gets Dev_State from
        ' ExtDevState, 1 when True and 0 otherwise. Its Dev_IF is forced to 5, replacing the
        ' [Dev_IF] line. Marked indices outside 1 to 32 are not visited. This also runs when the
        ' loop ended early through Exit Do.
        For i = 1 To 32
            If DeviceList(i) = True Then
                If DeviceList.Dev_kind(i) = 5 Then
                    If ExtDevState = True Then
                        DeviceList.Dev_State(i) = 1
                    Else
                        DeviceList.Dev_State(i) = 0
                    End If
                    DeviceList.Dev_IF(i) = 5
                End If
            End If
        Next i

        ' The normal path closes the file here, after all stored values and the post-loop settings
        ' are in place.
        FileClose(filenum)

        ' Exit Sub keeps the normal path from running into the handler below.
        Exit Sub
ReadSetFile_SGLCES:
        ' The message shows the procedure name, a line break built from ChrW 13 and 10, then the
        ' error number and description. The error is not raised again, so the caller sees a normal
        ' return.
        MsgBox("[ReadSetFile_SGLCES]" & VB.ChrW(13) & VB.ChrW(10) & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        ' The file is closed here as well, since the error can occur anywhere after FileOpen while
        ' the file is still open.
        FileClose(filenum)
        Exit Sub
    End Sub
End Class
