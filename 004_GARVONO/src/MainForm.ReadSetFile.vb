' Loads a saved settings file into the form's shared settings: the serial, GPIB, USB and LAN
' interface objects, the device list, the measurement, control and motion-controller environments,
' plan and output options, and the sheet tables. ReadSetFile first requires a [Program] header
' whose value contains the application title. It then reads one line at a time and splits each
' line with SeparateReadStr into a bracketed tag and a value. A section tag carries a table index
' and is followed by a fixed number of key lines written into that index, while other tags set a
' single value directly. When the file ends, collected comment lines become Plan.Comment, and
' devices of kind 5 get their state and interface reset; any runtime error is routed to the
' LOAD_ERR handler, which reports it and closes the file.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.FileIO
Imports EVRAVIO

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    'SGファイルの読み込み
    Public Sub ReadSetFile(ByRef filename As String)

        ' Holds the raw text of the line just read; every section reads its own following lines
        ' into this same variable.
        Dim reader As String
        ' Receives the tag part of each line from SeparateReadStr, for example "[ComPort]", which
        ' every Select Case below compares against.
        Dim retstr As String
        ' Receives the value part of each line; each assignment below converts it to the target
        ' type, and a value that does not convert raises an error handled at LOAD_ERR.
        Dim data As String
        ' Used both as the axis or table loop counter and, for [AxisName], as the axis number
        ' parsed from the value.
        Dim j As Short
        ' Table index taken from a section tag's value; it stays set after the section ends, and
        ' [Controller3] reads it without setting it.
        Dim devix As Short
        Dim filehand As Short

        Dim m As Short
        Dim i As Short
        ' Record number inside an [InstSheet] selection table, taken from the header line that
        ' precedes each six-line record.
        Dim p As Short

        ' The declared size does not limit anything, because every Split call below replaces the
        ' array with one sized to the number of comma-separated fields.
        Dim tempstr(5) As String

        Dim tmpstr As String

        ' Collects every [Plan.Comment] line so that multi-line comments can be rebuilt; it is
        ' copied to Plan.Comment only after the whole file has been read.
        Dim memostr As String

        ' From here on, any failure jumps to LOAD_ERR: numeric overflow, a list with too few
        ' fields, or reading past the end of the file. Settings assigned before the failure stay
        ' applied, so a bad file can leave a partial load.
        On Error GoTo LOAD_ERR

        ' FreeFile returns the next file number not in use, so this handle does not clash with
        ' files opened elsewhere.
        filehand = FreeFile()

        FileOpen(filehand, filename, OpenMode.Input)

        reader = "" : data = ""

        memostr = ""

        ' プログラム情報のチェック
        reader = LineInput(filehand)
        ' Only the first line is checked; it must carry the [Program] tag before any setting is
        ' accepted.
        SeparateReadStr(reader, retstr, data)
        ' InStr returns 0 when the title does not occur, so the header passes whenever the title
        ' appears anywhere in the value, including with extra text around it.
        If retstr = "[Program]" And InStr(data, My.Application.Info.Title) <> 0 Then

        Else

            ' When Language is True, a built-in Japanese message is shown; otherwise the text
            ' comes from the resource string.
            If Language = True Then
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.Resources.str1060, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' The file is closed before the early exit, and because nothing was assigned yet, the
            ' current settings are left untouched.
            FileClose(filehand)
            Exit Sub
        End If

        ' Main loop over the file. Every Exit Do inside a section's For loop leaves this Do, not
        ' just the For, so the post-processing after the loop still runs on a truncated file.
        Do Until EOF(filehand)
            reader = LineInput(filehand)
            SeparateReadStr(reader, retstr, data)

            ' Tags not listed here fall through without effect, so unknown or stray lines at top
            ' level are skipped one at a time.
            Select Case retstr
                ' The value on the section line is the index of the serial object to fill, for
                ' example "[RS232C]" with value 2 selects RSobj(2).
                Case "[RS232C]"
                    devix = CShort(data)
                    ' Exactly 18 following lines are consumed whatever their tags, so a section
                    ' with fewer keys swallows lines of the next section and silently ignores
                    ' them.
                    For i = 1 To 18 'ﾃﾞｰﾀ数

                        ' Stops reading cleanly if the file ends in the middle of a section.
                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[ComPort]"
                                RSobj(devix).CommPort = CShort(data)
                            Case "[DTREnable]"
                                RSobj(devix).DTREnable = CBool(data)
                            Case "[EOFEnable]"
                                RSobj(devix).EOFEnable = CBool(data)
                            Case "[Handshaking]"
                                RSobj(devix).Handshaking = CShort(data)
                            Case "[InBufferSize]"
                                ' CShort limits buffer sizes to 32767; a larger value in the file
                                ' overflows and ends the load through LOAD_ERR.
                                RSobj(devix).InBufferSize = CShort(data)
                            Case "[InputMode]"
                                RSobj(devix).IO_InputMode = CShort(data)
                            Case "[NullDiscard]"
                                RSobj(devix).NullDiscard = CBool(data)
                            Case "[OutBufferSize]"
                                RSobj(devix).OutBufferSize = CShort(data)
                            Case "[ParityReplace]"
                            ' This tag is recognised but not stored; the line still counts as one
                            ' of the 18.
                            Case "[RThreshold]"
                                RSobj(devix).RThreshold = CShort(data)
                            Case "[RTSEnable]"
                                RSobj(devix).RTSEnable = CBool(data)
                            Case "[Baudrate]"
                                ' Baud rate, parity, data bits and stop bits are converted with
                                ' CInt, so they are not limited to the Short range used for the
                                ' other numeric fields.
                                RSobj(devix).Baudrate = CInt(data)
                            Case "[Parity]"
                                RSobj(devix).Parity = CInt(data)
                            Case "[DataBit]"
                                RSobj(devix).DataBit = CInt(data)
                            Case "[StopBit]"
                                RSobj(devix).StopBit = CInt(data)
                            Case "[Delimiter]"
                                tmpstr = data
                                ' Maps the text names to control characters, for example "CRLF"
                                ' becomes vbCrLf and an empty value clears the delimiter; any
                                ' other text leaves the previous delimiter unchanged.
                                Select Case tmpstr
                                    Case "CRLF"
                                        RSobj(devix).Delimiter = vbCrLf
                                    Case "CR"
                                        RSobj(devix).Delimiter = vbCr
                                    Case "LF"
                                        RSobj(devix).Delimiter = vbLf
                                    Case ""
                                        RSobj(devix).Delimiter = ""
                                End Select
                            Case "[TimeOut]"
                                RSobj(devix).TimeOut = CShort(data)
                            Case "[BinDlm]"
                                ' The binary delimiter is kept as raw text; its numeric form is
                                ' set separately by the [RS232C2] section.
                                RSobj(devix).BinDlm = data
                        End Select
                    Next i

                Case "[GPIB]"
                    devix = CShort(data)
                    ' Seven lines follow a [GPIB] tag, with the same fixed-count rule as the
                    ' serial section.
                    For i = 1 To 7 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Address]"
                                GPobj(devix).Address = CShort(data)
                            Case "[Index]"
                                GPobj(devix).Index = CShort(data)
                            Case "[Address2]"
                                GPobj(devix).Address2 = CShort(data)
                            Case "[TimeOut]"
                                GPobj(devix).TimeOut = CShort(data)
                            Case "[EOI]"
                                GPobj(devix).EOI = CBool(data)
                            Case "[EOS]"
                                GPobj(devix).EOS = CShort(data)
                            Case "[Delimiter]"
                                tmpstr = data
                                ' Same delimiter name mapping as the serial section, with unknown
                                ' names leaving the current value unchanged.
                                Select Case tmpstr
                                    Case "CRLF"
                                        GPobj(devix).Delimiter = vbCrLf
                                    Case "CR"
                                        GPobj(devix).Delimiter = vbCr
                                    Case "LF"
                                        GPobj(devix).Delimiter = vbLf
                                    Case ""
                                        GPobj(devix).Delimiter = ""
                                End Select
                        End Select
                    Next i

                Case "[USB]"
                    devix = CShort(data)
                    ' Three lines follow a [USB] tag.
                    For i = 1 To 3 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[ID]"
                                USBobj(devix).ID = CShort(data)
                            Case "[TimeOut]"
                                USBobj(devix).TimeOut = CShort(data)
                            ' The delimiter line is recognised but not stored for USB objects; it
                            ' only uses up one of the three lines.
                            Case "[Delimiter]"
                        End Select
                    Next i

                Case "[LAN]"
                    devix = CShort(data)
                    ' Five lines follow a [LAN] tag; the [ID] line is consumed without being
                    ' stored.
                    For i = 1 To 5 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[ID]"
                            Case "[TimeOut]"
                                LANobj(devix).TimeOut = CShort(data)
                            Case "[Delimiter]"
                                tmpstr = data
                                Select Case tmpstr
                                    Case "CRLF"
                                        LANobj(devix).Delimiter = vbCrLf
                                    Case "CR"
                                        LANobj(devix).Delimiter = vbCr
                                    Case "LF"
                                        LANobj(devix).Delimiter = vbLf
                                    Case ""
                                        LANobj(devix).Delimiter = ""
                                End Select
                            Case "[RemoteHost]"
                                ' The host is stored as given, while the port is converted with
                                ' CInt.
                                LANobj(devix).Host = data
                            Case "[RemotePort]"
                                LANobj(devix).PortNum = CInt(data)
                        End Select
                    Next i

                Case "[Device]"
                    ' Marks the device slot as used; the loop after reading checks exactly this
                    ' flag for slots 1 to 32.
                    devix = CShort(data)
                    DeviceList(devix) = True   '使用中フラグセット

                    ' Nine lines follow a [Device] tag, one for each tag listed below, including
                    ' [Dev_State].
                    For i = 1 To 9 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Dev_kind]"
                                ' Dev_kind is read later by [Plan.Axis] entries and by the kind-5
                                ' check after the loop, so [Device] sections need to come before
                                ' any plan axis that refers to them.
                                DeviceList.Dev_kind(devix) = CShort(data)
                            Case "[Dev_Mark]"
                                DeviceList.Dev_Mark(devix) = CShort(data)
                            Case "[Dev_Name]"
                                DeviceList.Dev_Name(devix) = data
                            Case "[Dev_IF]"
                                DeviceList.Dev_IF(devix) = CShort(data)
                            Case "[Dev_No]"
                                DeviceList.Dev_No(devix) = CShort(data)
                            ' The state line is consumed but not stored; device state is only set
                            ' after the loop, and only for kind 5.
                            Case "[Dev_State]" '発生しないはず
                            Case "[Dev_Env]"
                                DeviceList.Dev_Env(devix) = CShort(data)
                            Case "[Dev_Alias]"
                                DeviceList.Dev_Alias(devix) = data
                            Case "[Dev_USBType]"
                                DeviceList.Dev_USBType(devix) = CShort(data) 'データ10
                        End Select
                    Next i

                Case "[Keisoku]"
                    devix = CShort(data)
                    EnvKeisoku(devix) = True   '使用中フラグセット

                    ' Fifteen lines follow a [Keisoku] tag; the three fields Read_End_Kaisu,
                    ' Repeat_Type and Write_Wait come from the separate [Keisoku2] section.
                    For i = 1 To 15 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)

                        Select Case retstr
                            Case "[Wrt_Str]"
                                EnvKeisoku.Wrt_Str(devix) = CStr(data)
                            Case "[Red_Str]"
                                EnvKeisoku.Red_Str(devix) = CStr(data)
                            Case "[Data_Div]"
                                EnvKeisoku.Data_Div(devix) = CShort(data)
                            Case "[Edit_Enable]"
                                EnvKeisoku.Edit_Enable(devix) = CBool(data)
                            Case "[Edit_Start]"
                                EnvKeisoku.Edit_Start(devix) = CShort(data)
                            Case "[Edit_Length]"
                                EnvKeisoku.Edit_Length(devix) = CShort(data)
                            Case "[Retry_Num]"
                                EnvKeisoku.Retry_Num(devix) = CShort(data)
                            Case "[Retry_Interval]"
                                EnvKeisoku.Retry_Interval(devix) = CShort(data)
                            Case "[Dummy_Num]"
                                EnvKeisoku.Dummy_Num(devix) = CShort(data)
                            Case "[Test_Str]"
                                EnvKeisoku.Test_Str(devix) = CStr(data)
                            Case "[Check_Mode]"
                                EnvKeisoku.Check_Mode(devix) = CShort(data)
                            Case "[Check_Str]"
                                EnvKeisoku.Check_Str(devix) = CStr(data)
                            Case "[Sep_Str]"
                                EnvKeisoku.Sep_Str(devix) = CStr(data)
                            Case "[Read_Wait]"
                                EnvKeisoku.Read_Wait(devix) = CShort(data)
                            Case "[ReadEndStr]"
                                EnvKeisoku.ReadEndStr(devix) = CStr(data)
                        End Select
                    Next i

                Case "[Seigyo]"
                    devix = CShort(data)
                    EnvSeigyo(devix) = True   '使用中フラグセット

                    ' Six lines follow a [Seigyo] tag; the receive mode comes from [Seigyo2].
                    For i = 1 To 6 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)

                        SeparateReadStr(reader, retstr, data)

                        Select Case retstr
                            Case "[Wrt_Str]"
                                EnvSeigyo.Wrt_Str(devix) = CStr(data)
                            Case "[Red_Str]"
                                EnvSeigyo.Red_Str(devix) = CStr(data)
                            Case "[Wait_Time]"
                                EnvSeigyo.Wait_Time(devix) = CShort(data)
                            Case "[Test_Str]"
                                EnvSeigyo.Test_Str(devix) = CStr(data)
                            Case "[Check_Mode]"
                                EnvSeigyo.Check_Mode(devix) = CShort(data)
                            Case "[Check_Str]"
                                EnvSeigyo.Check_Str(devix) = CStr(data)
                        End Select
                    Next i

                Case "[Controller]"
                    devix = CShort(data)
                    EnvController(devix) = True   '使用中フラグセット
                    ' Forty-nine lines follow a [Controller] tag. Most values are comma-separated
                    ' lists with one entry per axis, and the rest are single values for the whole
                    ' controller.
                    For i = 1 To 49 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[ControllerType]"
                                EnvController.ControllerType(devix) = CShort(data)
                            Case "[AxisNum]"
                                EnvController.AxisNum(devix) = CShort(data)
                            Case "[Connect]"
                                ' Split turns "True,False,..." into a zero-based array, and
                                ' element j - 1 goes to axis j, so axes 1 to 8 need at least eight
                                ' fields. Fewer fields raise an index error and end the load;
                                ' extra fields are ignored.
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Connect(devix, j) = CBool(tempstr(j - 1))
                                Next j
                            Case "[AxisName]"
                                ' The value holds an axis number and a name separated by the first
                                ' comma. For "3,X", m is 2, j becomes 3, and Mid(data, 3, 1) gives
                                ' "X". A value without a comma is skipped.
                                m = InStr(data, ",")
                                If m <> 0 Then
                                    j = Strings.Left(data, m - 1)
                                    EnvController.AxisName(devix, j) = Mid(data, m + 1, Len(data) - m)
                                End If
                            Case "[MaxSpeed]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.MaxSpeed(devix, j) = CInt(tempstr(j - 1))
                                Next j
                            Case "[MinSpeed]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.MinSpeed(devix, j) = CInt(tempstr(j - 1))
                                Next j
                            Case "[RateSpeed]" 'データ10
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.RateSpeed(devix, j) = CInt(tempstr(j - 1))
                                Next j
                            Case "[Range]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Range(devix, j) = CShort(tempstr(j - 1))
                                Next j
                            Case "[PulseRate]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    ' Pulse rates, default pulses, pitches, distances and
                                    ' positions are read with CDbl, so fractional values are kept.
                                    EnvController.PulseRate(devix, j) = CDbl(tempstr(j - 1))
                                Next j
                            Case "[Unit]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.unit(devix, j) = CStr(tempstr(j - 1))
                                Next j
                            Case "[DefaultPulse]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.DefaultPulse(devix, j) = CDbl(tempstr(j - 1))
                                Next j
                            Case "[Speed1]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Speed1(devix, j) = CStr(tempstr(j - 1))
                                Next j
                            Case "[Speed2]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Speed2(devix, j) = CStr(tempstr(j - 1))
                                Next j
                            Case "[Speed3]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Speed3(devix, j) = CStr(tempstr(j - 1))
                                Next j
                            Case "[Speed4]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Speed4(devix, j) = CStr(tempstr(j - 1))
                                Next j
                            Case "[RevDiv]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.RevDiv(devix, j) = CShort(tempstr(j - 1))
                                Next j
                            Case "[Resolution]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    ' Resolution is converted with CSng, so only single precision
                                    ' is kept.
                                    EnvController.Resolution(devix, j) = CSng(tempstr(j - 1))
                                Next j
                            Case "[LsLev]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.LsLev(devix, j) = CBool(tempstr(j - 1))
                                Next j
                            Case "[RevOrigin]" 'データ25
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.RevOrigin(devix, j) = CBool(tempstr(j - 1))
                                Next j
                            Case "[Hosei]"
                                ' Hosei and the timeouts below hold one value per controller, not
                                ' one per axis.
                                EnvController.Hosei(devix) = CDbl(data)
                            Case "[AnsMode]"
                                EnvController.AnsMode(devix) = CBool(data)
                            Case "[StopTimeOut]"
                                EnvController.StopTimeOut(devix) = CShort(data)
                            Case "[CmdTimeOut]"
                                EnvController.CmdTimeOut(devix) = CShort(data)
                            Case "[Test_Str]"
                                EnvController.Test_Str(devix) = CStr(data)
                            Case "[Check_Mode]"
                                EnvController.Check_Mode(devix) = CShort(data)
                            Case "[Check_Str]"
                                EnvController.Check_Str(devix) = CStr(data)
                            Case "[Pitch]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Pitch(devix, j) = CDbl(tempstr(j - 1))
                                Next j
                            Case "[Dist]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Dist(devix, j) = CDbl(tempstr(j - 1))
                                Next j
                            Case "[Turn]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Turn(devix, j) = CShort(tempstr(j - 1))
                                Next j
                            Case "[SetPos]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.SetPos(devix, j) = CBool(tempstr(j - 1))
                                Next j
                            Case "[Sync]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.Sync(devix, j) = CBool(tempstr(j - 1))
                                Next j
                            Case "[Trigger]" 'データ45
                                ' The trigger flag, I/O sign, I/O mode, ExeBit and Hokan are
                                ' single values; the other Exe fields are lists of eight, one per
                                ' axis.
                                EnvController.Trigger(devix) = CBool(data)
                            Case "[IOsign]"
                                EnvController.IOsign(devix) = CShort(data)
                            Case "[IOmode]"
                                EnvController.IOmode(devix) = CBool(data)
                            Case "[ExePoint]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ExePoint(devix, j) = CInt(tempstr(j - 1))
                                Next j
                            Case "[ExeCurrent]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ExeCurrent(devix, j) = CInt(tempstr(j - 1))
                                Next j
                            Case "[ExeTurn]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ExeTurn(devix, j) = CShort(tempstr(j - 1))
                                Next j
                            Case "[ExeDir]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ExeDir(devix, j) = CBool(tempstr(j - 1))
                                Next j
                            Case "[ExeBit]"
                                EnvController.ExeBit(devix) = CShort(data)
                            Case "[ExeIniPos]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ExeIniPos(devix, j) = CDbl(tempstr(j - 1))
                                Next j
                            Case "[ExeCPos]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ExeCPos(devix, j) = CDbl(tempstr(j - 1))
                                Next j
                            Case "[Hokan]" 'データ49
                                EnvController.Hokan(devix) = CBool(data)
                        End Select
                    Next i

                Case "[Controller2]"
                    devix = CShort(data)
                    ' Three extra lines for the controller with the given index, each an
                    ' eight-value list per axis.
                    For i = 1 To 3 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[ECC_ActorType]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ECC_ActorType(devix, j) = CInt(tempstr(j - 1))
                                Next j
                            Case "[ECC_AxisHz]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ECC_AxisHz(devix, j) = CInt(tempstr(j - 1))
                                Next j
                            Case "[ECC_AxisVolt]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.ECC_AxisVolt(devix, j) = CInt(tempstr(j - 1))
                                Next j
                        End Select
                    Next i

                ' No index is read from this tag's value, so FC911_Type is written to the
                ' controller index left in devix by the previous section tag, normally the
                ' preceding [Controller2].
                Case "[Controller3]" 'データ52.53
                    For i = 1 To 1 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)

                        Select Case retstr
                            Case "[FC911_Type]"
                                tempstr = Split(data, ",")
                                For j = 1 To 8
                                    EnvController.FC911_Type(devix, j) = CInt(tempstr(j - 1))
                                Next j
                        End Select
                    Next i

                Case "[ExeProc]"
                    devix = CShort(data)
                    ' Three lines follow an [ExeProc] tag; the table and wait lists hold 32 values
                    ' each, taken from elements 0 to 31.
                    For i = 1 To 3 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Exe_Cnt]"
                                ExeProc(devix).Exe_Cnt = CShort(data)
                            Case "[Exe_Tbl]"
                                tempstr = Split(data, ",")
                                For j = 1 To 32
                                    ExeProc(devix).Exe_Tbl(j) = CShort(tempstr(j - 1))
                                Next j
                            Case "[Exe_Wait]"
                                tempstr = Split(data, ",")
                                For j = 1 To 32
                                    ExeProc(devix).Exe_Wait(j) = CShort(tempstr(j - 1))
                                Next j
                        End Select
                    Next i

                Case "[Mark_Cnt]"
                    ' The mark count and the two 32-entry mark tables are top-level tags, so they
                    ' are read without a fixed line count.
                    ExeMark.Mark_Cnt = CShort(data)
                Case "[Mark_Tbl]"
                    tempstr = Split(data, ",")
                    For j = 1 To 32
                        ExeMark.Mark_Tbl(j) = CShort(tempstr(j - 1))
                    Next j
                Case "[Mark_Stat]"
                    tempstr = Split(data, ",")
                    For j = 1 To 32
                        ExeMark.Mark_Stat(j) = CBool(tempstr(j - 1))
                    Next j

                Case "[OutputFormat]"
                    OutputFormat = CShort(data)

                Case "[OutputFile]"
                    OutputFile = CStr(data)

                Case "[Mes_Mode]"
                    Mes_Mode = CShort(data)
                Case "[Mes_Cnt]"
                    Mes_Cnt = CShort(data)
                ' The plain [Plan] tag is recognised but sets nothing; plan fields arrive on their
                ' own dotted tags.
                Case "[Plan]"
                Case "[Plan.Type]"
                    Plan.type = CShort(data)
                Case "[Plan.MTsCount]"
                    Plan.MTsCount = CShort(data)
                Case "[Plan.MT]"
                    devix = CShort(data)
                    ' Two lines follow each [Plan.MT] tag; j is the counter here because i is not
                    ' needed.
                    For j = 1 To 2 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Plan.MT.DevIx]"
                                Plan.MT(devix).DevIx = CShort(data)
                            Case "[Plan.MT.EnvIx]"
                                Plan.MT(devix).EnvIx = CShort(data)
                        End Select
                    Next j

                Case "[Plan.AxesCount]"
                    Plan.AxesCount = CShort(data)

                Case "[Plan.Axis]"
                    devix = CShort(data)
                    ' Three lines follow each [Plan.Axis] tag, giving the device, environment and
                    ' axis index for that plan axis.
                    For j = 1 To 3 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)

                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Plan.Axis.DevIx]"
                                Plan.Axis(devix).DevIx = CShort(data)
                                ' DevType is copied at read time from the referenced device's
                                ' Dev_kind, so it reflects only [Device] sections read earlier in
                                ' the file.
                                Plan.Axis(devix).DevType = DeviceList.Dev_kind(Plan.Axis(devix).DevIx)
                            Case "[Plan.Axis.EnvIx]"
                                Plan.Axis(devix).EnvIx = CShort(data)
                            Case "[Plan.Axis.AxisIx]"
                                Plan.Axis(devix).AxisIx = CShort(data)
                        End Select
                    Next j

                Case "[Plan.ExcelFileName]"
                    Plan.ExcelFileName = data
                Case "[Plan.CsvFileName]"
                    Plan.CsvFileName = data
                Case "[Plan.Comment]"
                    ' Each comment line is appended with a line break, for example lines "a" then
                    ' "b" give "a" & vbCrLf & "b", and the first line has no leading break.
                    If memostr = "" Then
                        memostr = data
                    Else
                        memostr = memostr & vbCrLf & data
                    End If
                Case "[Plan.InstructionFileName]"
                    Plan.InstructionFileName = data
                Case "[Plan.MultiSheet]"
                    Plan.MultiSheet = CBool(data)
                Case "[Plan.ReturnToStartPosition]"
                    Plan.ReturnToStartPosition = CBool(data)
                Case "[Plan.MarkDevice]"
                    Plan.MarkDevice = CShort(data)
                Case "[Plan.MarkString]"
                    Plan.MarkString = data
                Case "[Plan.NoMarkString]"
                    Plan.NoMarkString = data
                Case "[Plan.MarkRead]"
                    Plan.MarkRead = CBool(data)
                Case "[PlanDispErrFlg]"
                    PlanDispErrFlg = CBool(data)
                Case "[PlanInstStartMsgFlg]"
                    PlanInstStartMsgFlg = CBool(data)
                Case "[Plan.ClearStartPosFlg]"
                    Plan.ClearStartPosFlg = CBool(data)
                Case "[PlanEndStrFlg]"
                    PlanEndStrFlg = CBool(data)
                Case "[PlanEndCellStr]"
                    PlanEndCellStr = data

                Case "[Excel_Close]"
                    Excel_Close = CBool(data)

                Case "[Excel_CloseMsg]"
                    Excel_CloseMsg = CBool(data)

                Case "[Text_Separator]"
                    Text_SEPARATOR = CStr(data)

                Case "[Text_SpaceNum]"
                    Text_SpaceNum = CShort(data)

                Case "[ExcelDisplayMode]"
                    ExcelDisplayMode = CShort(data)

                Case "[Return_Org]"
                    Return_Org = CBool(data)

                Case "[Time_Write]"
                    Time_Write = CBool(data)

                Case "[KeisokuType]"
                    KeisokuType = CShort(data)

                Case "[Auto_Test]"
                    Auto_Test = CBool(data)

                Case "[BeepSound]"
                    BeepSound = CBool(data)

                Case "[Mes_MarkLink]"
                    Mes_MarkLink = CBool(data)

                Case "[GraphicAxisCtl]"
                    devix = CShort(data)
                    GraphicAxisCtl(devix) = True   '使用中フラグセット
                    ' Eleven lines follow a [GraphicAxisCtl] tag; unlike the controller lists,
                    ' these lists fill indices 0 to 2, so they need three fields.
                    For i = 1 To 11 'ﾃﾞｰﾀ数

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)


                        SeparateReadStr(reader, retstr, data)

                        Select Case retstr
                            Case "[AxisCtlType]"
                                GraphicAxisCtl.AxisCtlType(devix) = CBool(data)
                            Case "[Axis]"
                                tempstr = Split(data, ",")
                                For j = 0 To 2
                                    GraphicAxisCtl.Axis(devix, j) = CShort(tempstr(j))
                                Next j
                            Case "[Area]"
                                tempstr = Split(data, ",")
                                For j = 0 To 2
                                    GraphicAxisCtl.Area(devix, j) = CDbl(tempstr(j))
                                Next j
                            Case "[Grid]"
                                GraphicAxisCtl.Grid(devix) = CBool(data)
                            Case "[Dir]"
                                tempstr = Split(data, ",")
                                For j = 0 To 2
                                    GraphicAxisCtl.AxisDir(devix, j) = CBool(tempstr(j))
                                Next j
                            Case "[GridInterval]"
                                GraphicAxisCtl.GridInterval(devix) = CDbl(data)
                            Case "[Snap]"
                                GraphicAxisCtl.Snap(devix) = CBool(data)
                            Case "[MemoryNum]"
                                GraphicAxisCtl.MemoryNum(devix) = CShort(data)
                            Case "[GridColor]"
                                ' The grid and background colours are stored as Integer values.
                                GraphicAxisCtl.GridColor(devix) = CInt(data)
                            Case "[GridJikuColor]"
                                GraphicAxisCtl.GridJikuColor(devix) = CInt(data)
                            Case "[AreaBackColor]"
                                GraphicAxisCtl.AreaBackColor(devix) = CInt(data)
                        End Select
                    Next i

                Case "[Dir_Flg]"
                    Dir_Flg = CBool(data)
                Case "[SpaceCell_Flg]"
                    SpaceCell_Flg = CShort(data)
                Case "[EndStr_Flg]"
                    EndStr_Flg = CBool(data)
                Case "[EndCell_Str]"
                    EndCell_Str = data
                Case "[EndType]"
                    EndType = CBool(data)
                Case "[CurPos_Flg]"
                    CurPos_Flg = CBool(data)
                Case "[CurPos_Color]"
                    CurPos_Color = CInt(data)

                    'デフォルトで非表示（ユーザーが変更できるよう）
                Case "[ExlClose]"
                    ExlClose = CBool(data)
                Case "[ExlCloseMsg]"
                    ExlCloseMsg = CBool(data)

                Case "[Scroll_Flg]"
                    Scroll_Flg = CBool(data)
                Case "[WindowSize]"
                    WindowSize = CShort(data)
                Case "[WaitFormat]"
                    WaitFormat = CStr(data)
                Case "[CommFormat]"
                    CommFormat = CStr(data)
                Case "[WaitUntilFormat]"
                    WaitUntilFormat = CStr(data)
                Case "[WaitUntilTbl]"
                    devix = CShort(data)
                    ' Five lines follow each [WaitUntilTbl] tag.
                    For i = 1 To 5

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[SendStr]"
                                WaitUntilTbl(devix).SendStr = CStr(data)
                            Case "[RecvStr]"
                                WaitUntilTbl(devix).RecvStr = CStr(data)
                            Case "[StartPosition]"
                                WaitUntilTbl(devix).StartPosition = CShort(data)
                            Case "[GetLength]"
                                WaitUntilTbl(devix).GetLength = CShort(data)
                            Case "[TimeOut]"
                                WaitUntilTbl(devix).TimeOut = CShort(data)
                        End Select
                    Next

                Case "[InstBook]"
                    InstBook = CStr(data)

                Case "[InstSheet]"
                    devix = CShort(data)
                    ' Six lines follow an [InstSheet] tag, and [ResultSheet] additionally opens a
                    ' nested list of selection records.
                    For i = 1 To 6

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Name]"
                                InstSheet(devix).Name = data
                            Case "[Format]"
                                InstSheet(devix).Format_Renamed = CShort(data)
                            Case "[DeviceNo]"
                                InstSheet(devix).DeviceNo = CShort(data)
                            Case "[IOType]"
                                InstSheet(devix).IOType = CShort(data)
                            Case "[ResultBook]"
                                InstSheet(devix).ResultBook = data
                            Case "[ResultSheet]"
                                InstSheet(devix).ResultSheet = data
                                ' Reads the selection records: each header line is either "None",
                                ' which is skipped, or a record number p followed by six field
                                ' lines. Reading stops at the [InstSheetEnd] tag. The header read
                                ' itself has no end-of-file check, so a file ending before
                                ' [InstSheetEnd] raises an error handled at LOAD_ERR.
                                Do
                                    reader = LineInput(filehand)
                                    SeparateReadStr(reader, retstr, data)

                                    '読込終了
                                    If retstr = "[InstSheetEnd]" Then Exit Do

                                    'テーブルがNoneの場合は読み飛ばし
                                    If data = "None" Then Continue Do

                                    'レコード数
                                    p = CShort(data)

                                    '読込開始
                                    For j = 1 To 6

                                        ' This Exit Do leaves only the nested record loop; the
                                        ' check at the top of the outer For then ends the main
                                        ' loop.
                                        If EOF(filehand) Then Exit Do

                                        reader = LineInput(filehand)
                                        SeparateReadStr(reader, retstr, data)
                                        Select Case retstr
                                            Case "[Range]"
                                                ' Each field goes into the record numbered by the
                                                ' preceding header line, so records may appear in
                                                ' any order.
                                                InstSheet(devix).SelectTbl(p).Range = data
                                            Case "[Color]"
                                                InstSheet(devix).SelectTbl(p).Color = CInt(data)
                                            Case "[DeviceNo]"
                                                InstSheet(devix).SelectTbl(p).DeviceNo = CShort(data)
                                            Case "[ResultBook]"
                                                InstSheet(devix).SelectTbl(p).ResultBook = data
                                            Case "[ResultSheet]"
                                                InstSheet(devix).SelectTbl(p).ResultSheet = data
                                            Case "[IOType]"
                                                InstSheet(devix).SelectTbl(p).IOType = CShort(data)
                                        End Select
                                    Next

                                Loop
                        End Select
                    Next

                Case "[OutputTbl]"
                    devix = CShort(data)
                    ' Two lines follow each [OutputTbl] tag, giving the output book and sheet.
                    For i = 1 To 2

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Book]"
                                OutputTbl(devix).Book = data
                            Case "[Sheet]"
                                OutputTbl(devix).Sheet = data
                        End Select
                    Next

                Case "[Seigyo2]"
                    devix = CShort(data)
                    ' These one-line extension sections add fields to the index of an existing
                    ' section rather than starting a new entry.
                    For i = 1 To 1

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Rcv_Mode]"
                                EnvSeigyo.Rcv_Mode(devix) = CBool(data)
                        End Select
                    Next

                Case "[Keisoku2]"
                    devix = CShort(data)
                    ' Three extra measurement fields for the index given on the [Keisoku2] line.
                    For i = 1 To 3

                        If EOF(filehand) Then Exit Do

                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Read_End_Kaisu]"
                                EnvKeisoku.Read_End_Kaisu(devix) = CShort(data)
                            Case "[Repeat_Type]"
                                EnvKeisoku.Repeat_Type(devix) = CShort(data)
                            Case "[Write_Wait]"
                                EnvKeisoku.Write_Wait(devix) = CShort(data)
                        End Select
                    Next

                Case "[EnvExtDev]"
                    devix = CShort(data)
                    For i = 1 To 1
                        If EOF(filehand) Then Exit Do
                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[Enable]"
                                ' The enable flag is stored directly in the EnvExtDev table for
                                ' the given index.
                                EnvExtDev(devix) = CBool(data)
                        End Select
                    Next

                Case "[BeepSound]"
                    BeepSound = CBool(data)

                Case "[RS232C2]"
                    devix = CShort(data)
                    For i = 1 To 1
                        If EOF(filehand) Then Exit Do
                        reader = LineInput(filehand)
                        SeparateReadStr(reader, retstr, data)
                        Select Case retstr
                            Case "[BinDlmVal]"
                                ' CByte accepts only 0 to 255; any other value ends the load
                                ' through LOAD_ERR.
                                RSobj(devix).BinDlmVal = CByte(data)
                        End Select
                    Next
            End Select
        Loop


        ' Assigned even when no comment lines were read, in which case Plan.Comment becomes an
        ' empty string.
        Plan.Comment = memostr


        '外部デバイスの状態初期化（接続してないかも知れないから）
        For i = 1 To 32
            ' Only used slots among 1 to 32 are considered, and of those only devices whose kind
            ' is 5 are changed.
            If DeviceList(i) = True Then
                If DeviceList.Dev_kind(i) = 5 Then
                    ' The loaded state is not used for these devices; it is set to 1 or 0 from
                    ' ExtDevState instead.
                    If ExtDevState = True Then
                        DeviceList.Dev_State(i) = 1
                    Else
                        DeviceList.Dev_State(i) = 0
                    End If

                    ' This overrides any [Dev_IF] value read from the file for this device.
                    DeviceList.Dev_IF(i) = 5 'インターフェイス（痩せても枯れてもRS232C専用）
                End If
            End If
        Next i

        ' The file is closed here only on the success path; the error path closes it in the
        ' handler.
        FileClose(filehand)

        ' Keeps a successful load from running into the error handler below.
        Exit Sub

LOAD_ERR:

        If Language = True Then
            ' The message appends Err.Number and Err.Description after a blank line; the style
            ' value 16 is the critical icon.
            MsgBox("設定ファイルの読み込みでエラーが発生しました。" & vbCrLf & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", 16, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.Resources.str1061 & vbCrLf & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", 16, My.Application.Info.Title)
        End If

        ' Releases the file number after a failed load, so it can be reused.
        FileClose(filehand)


    End Sub

End Class
