' Loads a saved measurement setup from a text settings file into the form's shared configuration
' (serial, GPIB and USB port objects, the device list, measurement, control and motion-controller
' environments, execution tables, the plan and display options). Each line is split by
' SeparateReadStr into a bracketed key in s1 and a value in s2; the first line must identify the
' SGEMCS format, and one character of its value picks between the older and newer layouts of the
' interface sections. Section headers carry an index in their value and are followed by a fixed
' count of detail lines read inside the same loop. Any conversion or index error jumps to one
' handler that reports it and closes the file.
Option Strict Off
Option Explicit On

Imports System.IO.Ports

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Reads the file named by filename and writes straight into the shared objects and fields;
    ''' nothing is cleared first, so any key the file lacks keeps its earlier value. A truncated
    ''' file ends reading quietly at READ_Setfile_Err with everything read so far kept, while a
    ''' malformed value ends it through L5 with a message.
    ''' </summary>
    Private Sub ReadSetFile_SGEMCS(ByRef filename As String)
        ' Number of per-axis values taken from each comma list in a [Controller] block; it also
        ' sets that block's length to 40 + 4 = 44 detail lines.
        Dim para_length As Short = 4
        ' Every failure from here on (a file that cannot be opened, CShort/CBool/CInt on text that
        ' is not a number or boolean, a Split result with too few items) goes to L5.
        On Error GoTo L5

        Dim astr As String

        ' One-element array because FileClose takes a parameter array of file numbers; it is used
        ' on every exit path to close file i.
        Dim tmp() As Integer
        Dim i As Short
        ' FreeFile supplies an unused file number, which stays in i for LineInput, EOF and the
        ' final FileClose.
        i = FreeFile()

        '設定値の読み込み
        FileOpen(i, filename, OpenMode.Input)

        Dim j As Short
        Dim s1 As String = ""
        Dim YY As Integer
        Dim Num As Short
        Dim tCtrlCnt As Short
        Dim st As Short
        Dim Tx As Short
        Dim s2 As String = ""
        Dim Description As String = ""

        'セットファイルフォーマットの判断
        astr = LineInput(i)
        ' The format is accepted only when the first line's key is exactly "[Program]" and its
        ' value contains "SGEMCS" anywhere; any other first line gets a message and the file is
        ' closed without reading on.
        Call SeparateReadStr(astr, s1, s2)
        If s1 = "[Program]" And InStr(s2, "SGEMCS") <> 0 Then
            'OK
        Else
            'NG
            If Language = JAPANESE Then
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1060, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' The rejected file is closed here because this path ends the Sub before the common
            ' close at READ_Setfile_Err.
            ReDim tmp(0)
            tmp(0) = i
            FileClose(tmp)
            Exit Sub
        End If

        ' Option Strict Off lets the 12th character of the program value convert implicitly to
        ' Integer; if that character is not a digit the conversion fails and control goes to L5.
        ' Values below 6 select the older layouts of [RS232C], [GPIB] and [USB], and 6 or more
        ' selects the newer ones.
        YY = Mid(s2, 12, 1)
        Dim RS_Interface_str As String                    'RS232C
        '--------->10.08
        Dim Delimiter_str As String
        '<---------10.08
        Dim int_ary() As String
        ' Main loop: each pass reads one top-level line. Keys that match no Case are skipped, so
        ' unknown or obsolete entries do not stop loading, and a top-level key seen twice ends
        ' with the later value.
        Do While Not EOF(i)
            astr = LineInput(i)
            Call SeparateReadStr(astr, s1, s2)
            Select Case s1
                ' Each block header holds the port index in its value; exactly 17 detail lines
                ' follow in either layout. Keys inside the count may come in any order, and lines
                ' whose key matches no Case are still used up.
                Case "[RS232C]"
                    '--->V4.0.0.0-14
                    '11.17
                    If YY < 6 Then
                        '<---V4.0.0.0-14
                        Num = CShort(s2)
                        ' The loop always reads 17 lines, so the writer of the file must emit
                        ' exactly that many; a shorter block would pull the next section's lines
                        ' into this one.
                        For j = 1 To 17
                            ' Running out of lines inside a block jumps to the normal close path
                            ' rather than the error path, so no message is shown.
                            If EOF(i) Then GoTo READ_Setfile_Err
                            astr = LineInput(i)
                            Call SeparateReadStr(astr, s1, s2)
                            Select Case s1
                                ' Cases with no body (Interface, InputLen, ParityReplace,
                                ' SThreshold) only use up their line so that it counts toward the
                                ' 17.
                                Case "[Interface]"
                                Case "[ComPort]"
                                    RSobj(Num).CommPort = CShort(s2)
                                Case "[DTREnable]"
                                    RSobj(Num).DTREnable = CBool(s2)
                                Case "[EOFEnable]"
                                    RSobj(Num).EOFEnable = CBool(s2)
                                Case "[Handshaking]"
                                    RSobj(Num).Handshaking = CShort(s2)
                                Case "[InBufferSize]"
                                    RSobj(Num).InBufferSize = CShort(s2)
                                Case "[InputLen]"       'V4.0.0.0-29
                                Case "[InputMode]"
                                    RSobj(Num).IO_InputMode = CShort(s2)
                                Case "[NullDiscard]"
                                    RSobj(Num).NullDiscard = CBool(s2)
                                Case "[OutBufferSize]"
                                    RSobj(Num).OutBufferSize = CShort(s2)
                                Case "[ParityReplace]"  'V4.0.0.0-29
                                Case "[RThreshold]"
                                    RSobj(Num).RThreshold = CShort(s2)
                                Case "[RTSEnable]"
                                    RSobj(Num).RTSEnable = CBool(s2)
                                ' The older layout packs four comma-separated fields into one
                                ' value, for example "9600,N,8,1": piece 1 gives Baudrate 9600,
                                ' piece 2 "N" gives Parity.None, piece 3 gives DataBit 8 and piece
                                ' 4 gives StopBit 1.
                                Case "[Settings]"
                                    RS_Interface_str = Div_Setting_Str(s2, 1)
                                    RSobj(Num).Baudrate = CInt(RS_Interface_str)
                                    RS_Interface_str = Div_Setting_Str(s2, 2)
                                    ' A parity letter other than N, O, E, M or S matches no Case
                                    ' and leaves Parity unchanged.
                                    Select Case (RS_Interface_str)
                                        Case "N"
                                            RSobj(Num).Parity = IO.Ports.Parity.None
                                        Case "O"
                                            RSobj(Num).Parity = Parity.Odd
                                        Case "E"
                                            RSobj(Num).Parity = Parity.Even
                                        Case "M"
                                            RSobj(Num).Parity = Parity.Mark
                                        Case "S"
                                            RSobj(Num).Parity = Parity.Space
                                    End Select
                                    RS_Interface_str = Div_Setting_Str(s2, 3)
                                    ' Only data widths 5 to 8 are kept; anything else, such as
                                    ' "9600,N,9,1", stores 8 instead. A non-numeric field still
                                    ' raises an error and goes to L5.
                                    If CInt(RS_Interface_str) >= 5 And CInt(RS_Interface_str) <= 8 Then
                                        RSobj(Num).DataBit = CInt(RS_Interface_str)
                                    Else
                                        RSobj(Num).DataBit = 8
                                    End If
                                    RS_Interface_str = Div_Setting_Str(s2, 4)
                                    RSobj(Num).StopBit = CInt(RS_Interface_str)
                                Case "[SThreshold]"
                                Case "[Delimiter]"
                                    '10.05
                                    Delimiter_str = CStr(s2)
                                    ' Only CRLF, CR, LF and an empty value are mapped to line
                                    ' endings; any other text leaves the existing Delimiter
                                    ' unchanged.
                                    Select Case (Delimiter_str)
                                        Case "CRLF"
                                            RSobj(Num).Delimiter = vbCrLf
                                        Case "CR"
                                            RSobj(Num).Delimiter = vbCr
                                        Case "LF"
                                            RSobj(Num).Delimiter = vbLf
                                        Case ""
                                            RSobj(Num).Delimiter = ""
                                    End Select
                                Case "[TimeOut]"
                                    RSobj(Num).TimeOut = CShort(s2)
                            End Select
                        Next j
                        '--->V4.0.0.0-14
                        '11.17
                    Else
                        Num = CShort(s2)
                        ' The newer layout keeps the same count of 17 lines but stores baud rate,
                        ' parity, data bits and stop bits as separate keys.
                        For j = 1 To 17
                            If EOF(i) Then GoTo READ_Setfile_Err
                            astr = LineInput(i)
                            Call SeparateReadStr(astr, s1, s2)
                            Select Case s1
                                Case "[ComPort]"
                                    RSobj(Num).CommPort = CShort(s2)
                                Case "[DTREnable]"
                                    RSobj(Num).DTREnable = CBool(s2)
                                Case "[EOFEnable]"
                                    RSobj(Num).EOFEnable = CBool(s2)
                                Case "[Handshaking]"
                                    RSobj(Num).Handshaking = CShort(s2)
                                Case "[InBufferSize]"
                                    RSobj(Num).InBufferSize = CShort(s2)
                                Case "[InputMode]"
                                    RSobj(Num).IO_InputMode = CShort(s2)
                                Case "[NullDiscard]"
                                    RSobj(Num).NullDiscard = CBool(s2)
                                Case "[OutBufferSize]"
                                    RSobj(Num).OutBufferSize = CShort(s2)
                                Case "[ParityReplace]"
                                Case "[RThreshold]"
                                    RSobj(Num).RThreshold = CShort(s2)
                                Case "[RTSEnable]"
                                    RSobj(Num).RTSEnable = CBool(s2)
                                ' Baud rate is taken as is here, with none of the 5–8 range check
                                ' the older Settings path applies to data bits.
                                Case "[Baudrate]"
                                    RSobj(Num).Baudrate = CInt(s2)
                                ' Parity is stored from its numeric value (for example 0 for
                                ' Parity.None) rather than from a letter, relying on Option Strict
                                ' Off to assign the Integer to the Parity member.
                                Case "[Parity]"
                                    RSobj(Num).Parity = CInt(s2)
                                Case "[DataBit]"
                                    RSobj(Num).DataBit = CInt(s2)
                                Case "[StopBit]"
                                    RSobj(Num).StopBit = CInt(s2)
                                Case "[Delimiter]"
                                    Delimiter_str = CStr(s2)
                                    Select Case (Delimiter_str)
                                        Case "CRLF"
                                            RSobj(Num).Delimiter = vbCrLf
                                        Case "CR"
                                            RSobj(Num).Delimiter = vbCr
                                        Case "LF"
                                            RSobj(Num).Delimiter = vbLf
                                        Case ""
                                            RSobj(Num).Delimiter = ""
                                    End Select
                                Case "[TimeOut]"
                                    RSobj(Num).TimeOut = CShort(s2)
                            End Select
                        Next j
                    End If '<---V4.0.0.0-14
                ' GPIB blocks hold 9 detail lines in the older layout (including the ignored
                ' Interface and Descriptor keys) and 7 in the newer one; the value of the header
                ' line is the GPobj index.
                Case "[GPIB]"
                    '--->V4.0.0.0-14
                    '11.17
                    If YY < 6 Then
                        '<---V4.0.0.0-14
                        Num = CShort(s2)
                        For j = 1 To 9
                            If EOF(i) Then GoTo READ_Setfile_Err
                            astr = LineInput(i)
                            Call SeparateReadStr(astr, s1, s2)
                            Select Case s1
                                Case "[Interface]"
                                Case "[Address]"
                                    GPobj(Num).Address = CShort(s2)
                                Case "[Index]"
                                    GPobj(Num).Index = CShort(s2)
                                Case "[Address2]"
                                    GPobj(Num).Address2 = CShort(s2)
                                Case "[TimeOut]"
                                    GPobj(Num).TimeOut = CShort(s2)
                                Case "[EOI]"
                                    GPobj(Num).EOI = CBool(s2)
                                Case "[EOS]"
                                    GPobj(Num).EOS = CShort(s2)
                                ' Same delimiter mapping as for serial ports: CRLF, CR, LF or
                                ' empty, with other text leaving the value as it was.
                                Case "[Delimiter]"
                                    Delimiter_str = CStr(s2)
                                    Select Case (Delimiter_str)
                                        Case "CRLF"
                                            GPobj(Num).Delimiter = vbCrLf
                                        Case "CR"
                                            GPobj(Num).Delimiter = vbCr
                                        Case "LF"
                                            GPobj(Num).Delimiter = vbLf
                                        Case ""
                                            GPobj(Num).Delimiter = ""
                                    End Select
                                Case "[Descriptor]"
                            End Select
                        Next j
                        '--->V4.0.0.0-14
                        '11.17
                    Else
                        Num = CShort(s2)
                        ' The newer GPIB layout drops the Interface and Descriptor lines, so the
                        ' count falls to 7.
                        For j = 1 To 7
                            If EOF(i) Then GoTo READ_Setfile_Err
                            astr = LineInput(i)
                            Call SeparateReadStr(astr, s1, s2)
                            Select Case s1
                                Case "[Address]"
                                    GPobj(Num).Address = CShort(s2)
                                Case "[Index]"
                                    GPobj(Num).Index = CShort(s2)
                                Case "[Address2]"
                                    GPobj(Num).Address2 = CShort(s2)
                                Case "[TimeOut]"
                                    GPobj(Num).TimeOut = CShort(s2)
                                Case "[EOI]"
                                    GPobj(Num).EOI = CBool(s2)
                                Case "[EOS]"
                                    GPobj(Num).EOS = CShort(s2)
                                Case "[Delimiter]"
                                    Delimiter_str = CStr(s2)
                                    Select Case (Delimiter_str)
                                        Case "CRLF"
                                            GPobj(Num).Delimiter = vbCrLf
                                        Case "CR"
                                            GPobj(Num).Delimiter = vbCr
                                        Case "LF"
                                            GPobj(Num).Delimiter = vbLf
                                        Case ""
                                            GPobj(Num).Delimiter = ""
                                    End Select
                            End Select
                        Next j
                    End If '<---V4.0.0.0-14
                ' USB blocks hold 6 detail lines in the older layout and 3 in the newer; only ID
                ' and TimeOut are stored, and State, Delimiter, Interface and Descriptor lines are
                ' read only to keep the count right.
                Case "[USB]"
                    '--->V4.0.0.0-14
                    '11.17
                    If YY < 6 Then
                        '<---V4.0.0.0-14
                        Num = CShort(s2)
                        For j = 1 To 6
                            If EOF(i) Then GoTo READ_Setfile_Err
                            astr = LineInput(i)
                            Call SeparateReadStr(astr, s1, s2)
                            Select Case s1
                                Case "[Interface]"
                                Case "[ID]"
                                    USBobj(Num).ID = CShort(s2)
                                Case "[State]"
                                Case "[TimeOut]"  'V4.0.0.0-42
                                    USBobj(Num).TimeOut = CShort(s2)
                                Case "[Delimiter]"        'V4.0.0.0-29
                                Case "[Descriptor]"
                            End Select
                        Next j
                        '--->V4.0.0.0-14
                        '11.17
                    Else
                        Num = CShort(s2)
                        For j = 1 To 3
                            If EOF(i) Then GoTo READ_Setfile_Err
                            astr = LineInput(i)
                            Call SeparateReadStr(astr, s1, s2)
                            Select Case s1
                                Case "[ID]"
                                    USBobj(Num).ID = CShort(s2)
                                Case "[TimeOut]"
                                    USBobj(Num).TimeOut = CShort(s2)
                                ' The delimiter line is used up but nothing is stored for USB.
                                Case "[Delimiter]"
                                    '　use nothing
                            End Select
                        Next j
                    End If '<---V4.0.0.0-14
                ' Device entries always have 7 detail lines, with no older or newer layout
                ' difference.
                Case "[Device]"
                    Num = CShort(s2)
                    ' The registered flag is set as soon as the header is read, so the slot counts
                    ' as registered even if the block's later lines are missing.
                    DeviceList.Dev_RegFlag(Num) = 1
                    For j = 1 To 7
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Dev_kind]"
                                DeviceList.Dev_kind(Num) = CShort(s2)
                            Case "[Dev_Mark]"
                                DeviceList.Dev_Mark(Num) = CShort(s2)
                            Case "[Dev_Name]"
                                DeviceList.Dev_Name(Num) = s2
                            Case "[Dev_IF]"
                                DeviceList.Dev_IF(Num) = CShort(s2)
                            Case "[Dev_No]"
                                DeviceList.Dev_No(Num) = CShort(s2)
                            ' Dev_State is read to keep the count of 7 but is not stored.
                            Case "[Dev_State]"
                            Case "[Dev_Env]"
                                DeviceList.Dev_Env(Num) = CShort(s2)
                        End Select
                    Next j
                ' Measurement environment: 12 detail lines follow the header, and Env_RegFlg marks
                ' slot Num as used before any detail is read.
                Case "[Keisoku]"
                    Num = CShort(s2)
                    EnvKeisoku.Env_RegFlg(Num) = 1
                    For j = 1 To 12
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            ' String values such as Wrt_Str and Red_Str are stored as given, with
                            ' no conversion, so they cannot trigger L5.
                            Case "[Wrt_Str]"
                                EnvKeisoku.Wrt_Str(Num) = s2
                            Case "[Red_Str]"
                                EnvKeisoku.Red_Str(Num) = s2
                            Case "[Data_Div]"
                                EnvKeisoku.Data_Div(Num) = CShort(s2)
                            Case "[Edit_Enable]"
                                EnvKeisoku.Edit_Enable(Num) = CBool(s2)
                            Case "[Edit_Start]"
                                EnvKeisoku.Edit_Start(Num) = CShort(s2)
                            Case "[Edit_Length]"
                                EnvKeisoku.Edit_Length(Num) = CShort(s2)
                            Case "[Retry_Num]"
                                EnvKeisoku.Retry_Num(Num) = CShort(s2)
                            Case "[Retry_Interval]"
                                EnvKeisoku.Retry_Interval(Num) = CShort(s2)
                            Case "[Dummy_Num]"
                                EnvKeisoku.Dummy_Num(Num) = CShort(s2)
                            Case "[Test_Str]"
                                EnvKeisoku.Test_Str(Num) = s2
                            Case "[Check_Mode]"
                                EnvKeisoku.Check_Mode(Num) = CShort(s2)
                            Case "[Check_Str]"
                                EnvKeisoku.Check_Str(Num) = s2
                        End Select
                    Next j
                ' Control environment: 6 detail lines follow, and the slot is marked registered
                ' before they are read.
                Case "[Seigyo]"
                    Num = CShort(s2)
                    EnvSeigyo.Env_RegFlg(Num) = 1
                    For j = 1 To 6
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Wrt_Str]"
                                EnvSeigyo.Wrt_Str(Num) = s2
                            Case "[Red_Str]"
                                EnvSeigyo.Red_Str(Num) = s2
                            Case "[Wait_Time]"
                                EnvSeigyo.Wait_Time(Num) = CShort(s2)
                            Case "[Test_Str]"
                                EnvSeigyo.Test_Str(Num) = s2
                            Case "[Check_Mode]"
                                EnvSeigyo.Check_Mode(Num) = CShort(s2)
                            Case "[Check_Str]"
                                EnvSeigyo.Check_Str(Num) = s2
                        End Select
                    Next j
                ' Controller environment: 44 detail lines (40 + para_length) follow the header,
                ' and the slot is marked registered first.
                Case "[Controller]"
                    Num = CShort(s2)
                    EnvController.Env_RegFlg(Num) = 1
                    ' If para_length changed, this count would change with it, and the files read
                    ' here would need the matching number of lines.
                    For j = 1 To (40 + para_length)
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[ControllerType]"
                                EnvController.ControllerType(Num) = CShort(s2)
                            Case "[AxisNum]"
                                EnvController.AxisNum(Num) = CShort(s2)
                            Case "[Connect]"
                                '------> 11.16 STEP-3  Access Violation
                                int_ary = Split(s2, ",")
                                '<------ 11.16 Step-3
                                For st = 1 To para_length
                                    ' Item st-1 goes to axis st, so "True,False,True,True" sets
                                    ' axes 1 to 4 in that order. Fewer than four items raises an
                                    ' index error that goes to L5; extra items are ignored.
                                    EnvController.Connect(Num, st) = CBool(int_ary(st - 1))
                                Next st
                            Case "[AxisName]"
                                ' AxisName values have the form "axis,name" and set one axis per
                                ' line, so several [AxisName] lines can appear within the 44; a
                                ' value without a comma is skipped.
                                Tx = InStr(s2, ",")
                                If Tx <> 0 Then
                                    ' The text before the first comma converts implicitly to the
                                    ' axis number in st. st is also the loop variable of the other
                                    ' per-axis Cases, which is harmless because each Case sets it
                                    ' afresh.
                                    st = Microsoft.VisualBasic.Left(s2, Tx - 1)
                                    ' Takes everything after the first comma. For "2,Y-axis", Tx =
                                    ' 2 and Len = 8, so Mid(s2, 3, 6) = "Y-axis" goes to axis 2;
                                    ' further commas stay inside the name.
                                    EnvController.AxisName(Num, st) = Mid(s2, Tx + 1, Len(s2) - Tx)
                                End If
                            Case "[MaxSpeed]"
                                int_ary = Split(s2, ",")
                                '---> INST0007  '11.22 STEP-3
                                For st = 1 To para_length
                                    ' Same mapping as Connect. For "100,200,300,400",
                                    ' MaxSpeed(Num,1) = 100 through MaxSpeed(Num,4) = 400.
                                    EnvController.MaxSpeed(Num, st) = CInt(int_ary(st - 1))
                                Next st
                            Case "[MinSpeed]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.MinSpeed(Num, st) = CInt(int_ary(st - 1))
                                Next st
                            Case "[RateSpeed]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.RateSpeed(Num, st) = CInt(int_ary(st - 1))
                                Next st
                            Case "[Range]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Range(Num, st) = CShort(int_ary(st - 1))
                                Next st
                            Case "[PulseRate]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.PulseRate(Num, st) = CDbl(int_ary(st - 1))
                                Next st
                            Case "[Unit]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    ' Unit and the Speed1–Speed4 lists are stored as text, without
                                    ' conversion.
                                    EnvController.unit(Num, st) = int_ary(st - 1)
                                Next st
                            Case "[DefaultPulse]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.DefaultPulse(Num, st) = CDbl(int_ary(st - 1))
                                Next st
                            Case "[Speed1]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Speed1(Num, st) = int_ary(st - 1)
                                Next st
                            Case "[Speed2]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Speed2(Num, st) = int_ary(st - 1)
                                Next st
                            Case "[Speed3]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Speed3(Num, st) = int_ary(st - 1)
                                Next st
                            Case "[Speed4]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Speed4(Num, st) = int_ary(st - 1)
                                Next st
                            Case "[RevDiv]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.RevDiv(Num, st) = CShort(int_ary(st - 1))
                                Next st
                            Case "[Resolution]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Resolution(Num, st) = CSng(int_ary(st - 1))
                                Next st
                            Case "[LsLev]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.LsLev(Num, st) = CBool(int_ary(st - 1))
                                Next st
                            Case "[RevOrigin]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.RevOrigin(Num, st) = CBool(int_ary(st - 1))
                                Next st
                            Case "[Hosei]"
                                ' Scalar controller settings take the whole value rather than a
                                ' comma list.
                                EnvController.Hosei(Num) = CDbl(s2)
                            Case "[AnsMode]"
                                EnvController.AnsMode(Num) = CBool(s2)
                            Case "[StopTimeOut]"
                                EnvController.StopTimeOut(Num) = CShort(s2)
                            Case "[CmdTimeOut]"
                                EnvController.CmdTimeOut(Num) = CShort(s2)
                            Case "[Test_Str]"
                                EnvController.Test_Str(Num) = s2
                            Case "[Check_Mode]"
                                EnvController.Check_Mode(Num) = CShort(s2)
                            Case "[Check_Str]"
                                EnvController.Check_Str(Num) = s2
                            Case "[Pitch]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Pitch(Num, st) = CDbl(int_ary(st - 1))
                                Next st
                            Case "[Dist]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Dist(Num, st) = CDbl(int_ary(st - 1))
                                Next st
                            Case "[Turn]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Turn(Num, st) = CShort(int_ary(st - 1))
                                Next st
                            Case "[SetPos]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.SetPos(Num, st) = CBool(int_ary(st - 1))
                                Next st
                            Case "[Sync]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.Sync(Num, st) = CBool(int_ary(st - 1))
                                Next st
                            Case "[Trigger]"
                                EnvController.Trigger(Num) = CBool(s2)
                            Case "[IOsign]"
                                EnvController.IOsign(Num) = CShort(s2)
                            Case "[IOmode]"
                                EnvController.IOmode(Num) = CBool(s2)
                            Case "[ExePoint]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.ExePoint(Num, st) = CInt(int_ary(st - 1))
                                Next st
                            Case "[ExeCurrent]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.ExeCurrent(Num, st) = CInt(int_ary(st - 1))
                                Next st
                            Case "[ExeTurn]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.ExeTurn(Num, st) = CShort(int_ary(st - 1))
                                Next st
                            Case "[ExeDir]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.ExeDir(Num, st) = CBool(int_ary(st - 1))
                                Next st
                            Case "[ExeBit]"
                                EnvController.ExeBit(Num) = CShort(s2)
                            Case "[ExeIniPos]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.ExeIniPos(Num, st) = CDbl(int_ary(st - 1))
                                Next st
                            Case "[ExeCPos]"
                                int_ary = Split(s2, ",")
                                For st = 1 To para_length
                                    EnvController.ExeCPos(Num, st) = CDbl(int_ary(st - 1))
                                Next st
                        End Select
                    Next j
                ' An execution procedure block has exactly 3 detail lines: the count and two
                ' tables.
                Case "[ExeProc]"
                    Num = CShort(s2)
                    For j = 1 To 3
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Exe_Cnt]"
                                ExeProc(Num).Exe_Cnt = CShort(s2)
                            Case "[Exe_Tbl]"
                                int_ary = Split(s2, ",")
                                ' Both tables need at least 32 comma-separated items, stored at
                                ' positions 1 to 32 from items 0 to 31; fewer items raise an error
                                ' that goes to L5.
                                For tCtrlCnt = 1 To 32
                                    ExeProc(Num).Exe_Tbl(tCtrlCnt) = CShort(int_ary(tCtrlCnt - 1))
                                Next tCtrlCnt
                            Case "[Exe_Wait]"
                                int_ary = Split(s2, ",")
                                For tCtrlCnt = 1 To 32
                                    ExeProc(Num).Exe_Wait(tCtrlCnt) = CShort(int_ary(tCtrlCnt - 1))
                                Next tCtrlCnt
                        End Select
                    Next j
                ' The mark table lines are top-level keys that carry their data directly rather
                ' than opening a block.
                Case "[Mark_Cnt]"
                    ExeMark.Mark_Cnt = CShort(s2)
                Case "[Mark_Tbl]"
                    int_ary = Split(s2, ",")
                    ' Same 32-item rule as the execution tables: item k-1 goes to position k.
                    For tCtrlCnt = 1 To 32
                        ExeMark.Mark_Tbl(tCtrlCnt) = CShort(int_ary(tCtrlCnt - 1))
                    Next tCtrlCnt
                Case "[Mark_Stat]"
                    int_ary = Split(s2, ",")
                    For tCtrlCnt = 1 To 32
                        ExeMark.Mark_Stat(tCtrlCnt) = CBool(int_ary(tCtrlCnt - 1))
                    Next tCtrlCnt
                Case "[OutputFormat]"
                    OutputFormat = CShort(s2)
                Case "[OutputFile]"
                    OutputFile = CStr(s2)
                Case "[Mes_Mode]"
                    Mes_Mode = CShort(s2)
                Case "[Mes_Cnt]"
                    Mes_Cnt = CShort(s2)
                ' The bare [Plan] line carries nothing and is skipped.
                Case "[Plan]"
                Case "[Plan.Type]"
                    Plan.type = CShort(s2)
                Case "[Plan.MTsCount]"
                    Plan.MTsCount = CShort(s2)
                ' Each measurement entry of the plan is a header with its index followed by
                ' exactly 2 lines.
                Case "[Plan.MT]"
                    Num = CShort(s2)
                    For tCtrlCnt = 1 To 2
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Plan.MT.DevIx]"
                                Plan.MT(Num).DevIx = CShort(s2)
                            Case "[Plan.MT.EnvIx]"
                                Plan.MT(Num).EnvIx = CShort(s2)
                        End Select
                    Next tCtrlCnt
                Case "[Plan.AxesCount]"
                    Plan.AxesCount = CShort(s2)
                ' Each plan axis is a header with its index followed by exactly 3 lines.
                Case "[Plan.Axis]"
                    Num = CShort(s2)
                    For tCtrlCnt = 1 To 3
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Plan.Axis.DevIx]"
                                Plan.Axis(Num).DevIx = CShort(s2)
                                ' DevType is looked up from the device list at the moment this
                                ' line is read, so it takes the kind from a [Device] block only if
                                ' that block appeared earlier in the file.
                                Plan.Axis(Num).DevType = DeviceList.Dev_kind(Plan.Axis(Num).DevIx)
                            Case "[Plan.Axis.EnvIx]"
                                Plan.Axis(Num).EnvIx = CShort(s2)
                            Case "[Plan.Axis.AxisIx]"
                                Plan.Axis(Num).AxisIx = CShort(s2)
                        End Select
                    Next tCtrlCnt
                Case "[Plan.ExcelFileName]"
                    Plan.ExcelFileName = s2
                Case "[Plan.CsvFileName]"
                    Plan.CsvFileName = s2
                ' Comment lines may repeat and are joined in file order. For "abc" then "def" the
                ' result is "abc" & vbCrLf & "def". Empty values before the first non-empty one
                ' are dropped because Description is still "", but later empty values add a blank
                ' line.
                Case "[Plan.Comment]"
                    If Description = "" Then
                        Description = s2
                    Else
                        Description = Description & vbCrLf & s2
                    End If
                Case "[Plan.InstructionFileName]"
                    Plan.InstructionFileName = CStr(s2)
                Case "[Plan.MultiSheet]"
                    Plan.MultiSheet = CBool(s2)
                Case "[Plan.ReturnToStartPosition]"
                    Plan.ReturnToStartPosition = CBool(s2)
                Case "[Plan.MarkDevice]"
                    Plan.MarkDevice = CShort(s2)
                Case "[Plan.MarkString]"
                    Plan.MarkString = CStr(s2)
                Case "[Plan.NoMarkString]"
                    Plan.NoMarkString = CStr(s2)
                Case "[Plan.MarkRead]"
                    Plan.MarkRead = CBool(s2)
                Case "[PlanDispErrFlg]"                     '10.15
                    PlanDispErrFlg = CBool(s2)
                Case "[PlanInstStartMsgFlg]"                '10.15
                    PlanInstStartMsgFlg = CBool(s2)
                Case "[Plan.ClearStartPosFlg]"
                    Plan.ClearStartPosFlg = CBool(s2)
                Case "[Excel_Close]"
                    Excel_Close = CBool(s2)
                Case "[Excel_CloseMsg]"
                    Excel_CloseMsg = CBool(s2)
                Case "[Text_Separator]"
                    Text_SEPARATOR = CStr(s2)
                Case "[Text_SpaceNum]"
                    Text_SpaceNum = CShort(s2)
                Case "[ExcelDisplayMode]"
                    ExcelDisplayMode = CShort(s2)
                Case "[Return_Org]"
                    Return_Org = CBool(s2)
                Case "[Time_Write]"
                    Time_Write = CBool(s2)
                Case "[KeisokuType]"
                    '9.5with 測定項目の増加  -> [KeisokuType]
                    KeisokuType = CShort(s2)
                Case "[Auto_Test]"
                    Auto_Test = CBool(s2)
                ' This block and [Keisoku3] and [Controller2] each have a header followed by
                ' exactly one detail line, which adds one setting to an existing slot. They do not
                ' set a registered flag.
                Case "[Keisoku2]"
                    Num = CShort(s2)
                    For tCtrlCnt = 1 To 1
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Sep_Str]"
                                'END 9.30
                                EnvKeisoku.Sep_Str(Num) = s2
                        End Select
                    Next tCtrlCnt
                Case "[Keisoku3]"
                    Num = CShort(s2)
                    For tCtrlCnt = 1 To 1
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Read_Wait]"
                                'END 9.30
                                EnvKeisoku.Read_Wait(Num) = CShort(s2)
                        End Select
                    Next tCtrlCnt
                Case "[Mes_MarkLink]"
                    Mes_MarkLink = CBool(s2)
                Case "[Controller2]"
                    Num = CShort(s2)
                    For tCtrlCnt = 1 To 1
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[Hokan]"
                                EnvController.Hokan(Num) = CBool(s2)
                        End Select
                    Next tCtrlCnt
                ' Graphic axis settings: 11 detail lines follow, and the slot is marked registered
                ' first.
                Case "[GraphicAxisCtl]"
                    Num = CShort(s2)
                    GraphicAxisCtl.Env_RegFlg(Num) = 1
                    For j = 1 To 11
                        If EOF(i) Then GoTo READ_Setfile_Err
                        astr = LineInput(i)
                        Call SeparateReadStr(astr, s1, s2)
                        Select Case (s1)
                            Case "[AxisCtlType]"
                                GraphicAxisCtl.AxisCtlType(Num) = CBool(s2)
                            Case "[Axis]"
                                int_ary = Split(s2, ",")
                                ' Unlike the controller lists, these three-item lists are stored
                                ' at zero-based positions 0 to 2, so "1,2,3" sets Axis(Num,0) = 1
                                ' through Axis(Num,2) = 3. Fewer than three items goes to L5.
                                For tCtrlCnt = 0 To 2
                                    GraphicAxisCtl.Axis(Num, tCtrlCnt) = CShort(int_ary(tCtrlCnt))
                                Next tCtrlCnt
                            Case "[Area]"
                                int_ary = Split(s2, ",")
                                For tCtrlCnt = 0 To 2
                                    GraphicAxisCtl.Area(Num, tCtrlCnt) = CDbl(int_ary(tCtrlCnt))
                                Next tCtrlCnt
                            Case "[Grid]"
                                GraphicAxisCtl.Grid(Num) = CBool(s2)
                            Case "[Dir]"
                                int_ary = Split(s2, ",")
                                For tCtrlCnt = 0 To 2
                                    GraphicAxisCtl.AxisDir(Num, tCtrlCnt) = CBool(int_ary(tCtrlCnt))
                                Next tCtrlCnt
                            Case "[GridInterval]"
                                GraphicAxisCtl.GridInterval(Num) = CDbl(s2)
                            Case "[Snap]"
                                GraphicAxisCtl.Snap(Num) = CBool(s2)
                            Case "[MemoryNum]"
                                GraphicAxisCtl.MemoryNum(Num) = CShort(s2)
                            Case "[GridColor]"
                                GraphicAxisCtl.GridColor(Num) = CInt(s2)
                            Case "[GridJikuColor]"
                                GraphicAxisCtl.GridJikuColor(Num) = CInt(s2)
                            Case "[AreaBackColor]"
                                GraphicAxisCtl.AreaBackColor(Num) = CInt(s2)
                        End Select
                    Next j
                Case "[BeepSound]"
                    BeepSound = CBool(s2)
            End Select
        Loop

' Reached both at end of file and when a block is cut short, so the comment text and the close
' happen on either path.
READ_Setfile_Err:

        ' The collected comment lines are assigned only here; the L5 path skips this, so
        ' Plan.Comment keeps its earlier value after a failed read.
        Plan.Comment = Description

        ' Closes the settings file through the one-element array built for FileClose's parameter
        ' array.
        ReDim tmp(0)
        tmp(0) = i
        FileClose(tmp)
        Exit Sub

' Error handler for any failure after On Error GoTo L5: shows the error number and description in
' a message and then closes the file. Values already assigned before the failure stay in place.
L5:
        '設定値の読み込みエラー
        If Language = JAPANESE Then
            ' Language selects a Japanese literal message or a resource string; in both cases the
            ' error number and description are appended after a blank line.
            MsgBox("設定ファイルの読み込みでエラーが発生しました。" & vbCrLf & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, _
             My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1061 & vbCrLf & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, _
             My.Application.Info.Title)
        End If
        ' The file is closed here as well, because this path does not pass through
        ' READ_Setfile_Err.
        ReDim tmp(0)
        tmp(0) = i
        FileClose(tmp)
    End Sub
End Class
