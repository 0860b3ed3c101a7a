' Loads an SGTERM settings file into the form's shared device and environment state.
' ReadSetFile_SGTERM opens the file with the VB runtime file functions and checks a [Program]
' header. It then reads the file one line at a time, splitting each line into a tag and a value
' with SeparateReadStr_SGTERM and acting on the tag. Section tags such as [RS232C], [GPIB], [USB]
' and [LAN] carry an index and are followed by a fixed number of field lines, which fill the
' indexed entries of RSobj, GPobj, USBobj, LANobj and their parallel test-string and retry arrays;
' simple tags write single form-level fields directly. A digit in the header value chooses between
' two layouts for the RS232C and USB sections, and any runtime error stops the load, shows the
' error and closes the file, keeping whatever was assigned before it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the settings file at filename and writes its values into form-level fields and indexed
    ''' arrays as it goes, so a stop partway leaves the earlier assignments in effect. It returns
    ''' nothing and reports problems only through message boxes; filename is ByRef but is only read
    ''' here.
    ''' </summary>
    Private Sub ReadSetFile_SGTERM(ByRef filename As String)
        ' Every runtime failure from here on jumps to FileReadErrorHandler, which shows the error
        ' and closes the file. This includes a missing file, a read past end of file, and a
        ' CShort, CInt, CBool or CByte on text that does not convert.
        On Error GoTo FileReadErrorHandler

        Dim I As Short
        ' IO has two uses: it counts the field lines under each InstSheet selection entry, and it
        ' holds the comma position when an index,value pair is split.
        Dim IO As Short
        Dim BD As Short
        ' No holds the index read from a section tag's value and selects which array entry the
        ' following lines fill; only the Dev_USBType case checks its range.
        Dim No As Short
        ' MNO and SNO receive the text before and after the first comma of an index,value pair.
        Dim MNO As String
        Dim sLine As String
        Dim ENo As Short
        Dim SNO As String
        Dim sWStr As String

        ' Set before the file is even opened and not cleared on the rejection or error paths, so
        ' it is True however this method ends.
        SettingFileFlg = True

        Dim intLastSetFileNo As Short
        ' FreeFile supplies an unused file number, and each exit path below passes it to
        ' FileClose.
        intLastSetFileNo = FreeFile()

        'Fileオープン
        FileOpen(intLastSetFileNo, filename, OpenMode.Input)

        'ヘッダ情報の読み込み
        Dim Tag As String = ""
        Dim outBuf1 As String = ""
        ' The first line must be the header; it is read before the body loop so that the format
        ' check and the layout digit come from it alone.
        sLine = LineInput(intLastSetFileNo)
        ' After this call Tag and outBuf1 hold the line's tag and value; every read below relies
        ' on that pairing, and tags are compared literally, brackets included.
        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)

        ' Accepts the file only if the first tag is exactly [Program] and its value contains
        ' SGTERM somewhere; the empty branch means an accepted file simply falls through to the
        ' body.
        If Tag = "[Program]" And (InStr(outBuf1, "SGTERM") <> 0) Then
        Else
            'メッセージボックスによるエラーメッセージの表示
            If Language Then
                ' Language selects the inline Japanese message; otherwise the text comes from the
                ' resource str1060.
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1060, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' The file is closed on rejection, and apart from SettingFileFlg nothing has been
            ' assigned yet.
            FileClose(intLastSetFileNo)
            Exit Sub
        End If

        Dim I_SGID As Integer
        ' Takes the single character at position 12 of the header value as a number that chooses
        ' the section layouts below. If the value is shorter than 12 characters, Mid returns an
        ' empty string. CInt of that, or of a non-digit, raises an error that ends the load
        ' through the handler.
        I_SGID = CInt(Mid(outBuf1, 12, 1))
        '本体読み出し
        Do Until EOF(intLastSetFileNo)

            ' Each pass reads one top-level line; a tag not listed in the Select is skipped
            ' without error.
            sLine = LineInput(intLastSetFileNo)
            SeparateReadStr_SGTERM(sLine, Tag, outBuf1)

            ' Section tags consume a fixed number of following lines with a For loop, and each
            ' line counts whether or not its tag matches. A section must therefore hold exactly
            ' that many field lines. With fewer, the next section's header is taken in by the
            ' inner loop, and unless its tags happen to match there, that section's fields are
            ' then met as unknown top-level tags.
            Select Case Tag
                Case "[IF_Number]"
                    IF_Number = CShort(outBuf1)
                Case "[ID_Number]"
                    ID_Number = CShort(outBuf1)
                        '''''''''''''''''''''''CF&LANTronix対応''''''''''''''''''''''''''''''''''''''''''''''''''
                Case "[Device]"
                    ' ENo comes straight from the value and is used directly as the DeviceList
                    ' index.
                    ENo = CShort(outBuf1)
                    ' Marks the slot as in use and sets its kind and mark to fixed values whatever
                    ' the following lines say; Dev_Env takes EnvController.Get_Num as it stands at
                    ' load time.
                    DeviceList.Dev_Flg(ENo) = True
                    DeviceList.Dev_kind(ENo) = 1    'UsedDevice.Dev_RS232CAdd
                    DeviceList.Dev_Mark(ENo) = 61   'UsedDevice.Dev_RS232CAndCFMark
                    DeviceList.Dev_Env(ENo) = EnvController.Get_Num
                    ' Up to four field lines follow; the EOF check lets a truncated file end the
                    ' section early instead of raising a read error.
                    For I = 1 To 4
                        If EOF(intLastSetFileNo) Then Exit For
                        sLine = LineInput(intLastSetFileNo)
                        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                        Select Case Tag
                            Case "[Name]" : DeviceList.Dev_Name(ENo) = outBuf1
                            Case "[Alias]" : DeviceList.Dev_Alias(ENo) = outBuf1
                            Case "[IF]" : DeviceList.Dev_IF(ENo) = CShort(outBuf1)
                            Case "[No]" : DeviceList.Dev_No(ENo) = CShort(outBuf1)
                        End Select
                    Next I
                    '''''''''''''''''''''''''RS232C''''''''''''''''''''''''''''''''''''''''''''''''''
                Case "[RS232C]"
                    'ウォッチャー対応
                    If I_SGID < 6 Then
                        ' Layout used when the header digit is below 6: 23 field lines, with the
                        ' serial line parameters packed into one [Settings] value.
                        No = CShort(outBuf1) 'デバイスの実装
                        For I = 1 To 23
                            If EOF(intLastSetFileNo) Then Exit For
                            sLine = LineInput(intLastSetFileNo)
                            SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                            Select Case Tag
                                Case "[ComPort]" : RSobj(No).CommPort = CInt(outBuf1)
                                Case "[DTREnable]" : RSobj(No).DTREnable = CBool(outBuf1)
                                Case "[EOFEnable]" : RSobj(No).EOFEnable = CBool(outBuf1)
                                Case "[Handshaking]" : RSobj(No).Handshaking = CInt(outBuf1)
                                Case "[InBufferSize]" : RSobj(No).InBufferSize = CInt(outBuf1)
                                ' [InputLen], [ParityReplace] and [SThreshold] are recognised but
                                ' discarded; each still uses one of the 23 iterations, which keeps
                                ' the count aligned with the file.
                                Case "[InputLen]"
                                Case "[InputMode]" : RSobj(No).IO_InputMode = CInt(outBuf1)
                                Case "[NullDiscard]" : RSobj(No).NullDiscard = CBool(outBuf1)
                                Case "[OutBufferSize]" : RSobj(No).OutBufferSize = CInt(outBuf1)
                                Case "[ParityReplace]"
                                Case "[RThreshold]" : RSobj(No).RThreshold = CInt(outBuf1)
                                Case "[RTSEnable]" : RSobj(No).RTSEnable = CBool(outBuf1)
                                Case "[Settings]"

                                    'Ｖ２スペシャル
                                    sWStr = Div_Setting_Str(outBuf1, 1)
                                    ' Div_Setting_Str returns the numbered part of the [Settings]
                                    ' value, as used here: part 1 the baud rate, 2 the parity
                                    ' letter, 3 the data bits, 4 the stop bits.
                                    RSobj(No).Baudrate = CInt(sWStr)

                                    sWStr = Div_Setting_Str(outBuf1, 2)
                                    ' A parity letter other than N, O, E, M or S leaves Parity as
                                    ' it was before this load.
                                    Select Case sWStr
                                        Case "N" : RSobj(No).Parity = System.IO.Ports.Parity.None
                                        Case "O" : RSobj(No).Parity = System.IO.Ports.Parity.Odd
                                        Case "E" : RSobj(No).Parity = System.IO.Ports.Parity.Even
                                        Case "M" : RSobj(No).Parity = System.IO.Ports.Parity.Mark
                                        Case "S" : RSobj(No).Parity = System.IO.Ports.Parity.Space
                                    End Select
                                    sWStr = Div_Setting_Str(outBuf1, 3)
                                    ' Data bits outside 5 to 8 fall back to 8. For example, a part
                                    ' 3 of 7 gives DataBit 7, while 9 or 0 gives 8; a non-numeric
                                    ' part still raises an error in CInt.
                                    If CInt(sWStr) >= 5 And CInt(sWStr) <= 8 Then
                                        RSobj(No).DataBit = CInt(sWStr)
                                    Else
                                        RSobj(No).DataBit = 8
                                    End If

                                    sWStr = Div_Setting_Str(outBuf1, 4)
                                    ' The number is cast straight to the StopBits enum, so 1 means
                                    ' One and 2 means Two, with no range check.
                                    RSobj(No).StopBit = CType(CInt(sWStr), System.IO.Ports.StopBits)
                                Case "[SThreshold]"
                                ' Delimiter names map to control characters: CRLF gives carriage
                                ' return plus line feed, CR and LF give one each, and an empty
                                ' value clears it. Any other text leaves the previous delimiter
                                ' unchanged, and the GPIB and LAN sections below use the same
                                ' mapping.
                                Case "[Delimiter]" : Select Case outBuf1
                                        Case "CRLF" : RSobj(No).Delimiter = vbCr & vbLf
                                        Case "CR" : RSobj(No).Delimiter = vbCr
                                        Case "LF" : RSobj(No).Delimiter = vbLf
                                        Case "" : RSobj(No).Delimiter = ""
                                    End Select

                                Case "[TimeOut]" : RSobj(No).TimeOut = CInt(outBuf1)
                                ' The test strings and retry settings go into arrays parallel to
                                ' RSobj, addressed with the same index No.
                                Case "[TestWStr]" : RS_Test_Str(No).WStr = outBuf1
                                Case "[TestRStr]" : RS_Test_Str(No).RStr = outBuf1
                                Case "[TestRType]" : RS_Test_Str(No).RType = CShort(outBuf1)
                                Case "[RetryCount]" : RSRetry(No).Count = CShort(outBuf1)
                                Case "[RetryInterval]" : RSRetry(No).Interval = CInt(outBuf1)
                                Case "[RetryDummyCount]" : RSRetry(No).DummyCount = CShort(outBuf1)
                                Case "[RetryEnabled]" : RSRetry(No).Enabled = CBool(outBuf1)
                            End Select
                        Next I

                    Else

                        ' Layout used when the header digit is 6 or above: the serial parameters
                        ' come as separate [Baudrate], [Parity], [DataBit] and [StopBit] lines
                        ' instead of [Settings], still within 23 iterations.
                        No = CShort(outBuf1) 'デバイスの実装
                        For I = 1 To 23
                            If EOF(intLastSetFileNo) Then Exit For
                            sLine = LineInput(intLastSetFileNo)
                            SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                            Select Case Tag
                                Case "[ComPort]" : RSobj(No).CommPort = CInt(outBuf1)
                                Case "[DTREnable]" : RSobj(No).DTREnable = CBool(outBuf1)
                                Case "[EOFEnable]" : RSobj(No).EOFEnable = CBool(outBuf1)
                                Case "[Handshaking]" : RSobj(No).Handshaking = CInt(outBuf1)
                                Case "[InBufferSize]" : RSobj(No).InBufferSize = CInt(outBuf1)
                                Case "[InputMode]" : RSobj(No).IO_InputMode = CInt(outBuf1)
                                Case "[NullDiscard]" : RSobj(No).NullDiscard = CBool(outBuf1)
                                Case "[OutBufferSize]" : RSobj(No).OutBufferSize = CInt(outBuf1)
                                Case "[ParityReplace]"
                                Case "[RThreshold]" : RSobj(No).RThreshold = CInt(outBuf1)
                                Case "[RTSEnable]" : RSobj(No).RTSEnable = CBool(outBuf1)
                                Case "[Baudrate]" : RSobj(No).Baudrate = CInt(outBuf1)
                                ' Parity and StopBit are stored from their numeric values without
                                ' translation, relying on Option Strict Off for the conversion to
                                ' the enum types; in this layout DataBit has no 5 to 8 fallback.
                                Case "[Parity]" : RSobj(No).Parity = CInt(outBuf1)
                                Case "[DataBit]" : RSobj(No).DataBit = CInt(outBuf1)
                                Case "[StopBit]" : RSobj(No).StopBit = CInt(outBuf1)
                                Case "[Delimiter]" : Select Case outBuf1
                                        Case "CRLF" : RSobj(No).Delimiter = vbCr & vbLf
                                        Case "CR" : RSobj(No).Delimiter = vbCr
                                        Case "LF" : RSobj(No).Delimiter = vbLf
                                        Case "" : RSobj(No).Delimiter = ""
                                    End Select

                                Case "[TimeOut]" : RSobj(No).TimeOut = CInt(outBuf1)
                                Case "[TestWStr]" : RS_Test_Str(No).WStr = outBuf1
                                Case "[TestRStr]" : RS_Test_Str(No).RStr = outBuf1
                                Case "[TestRType]" : RS_Test_Str(No).RType = CShort(outBuf1)
                                Case "[RetryCount]" : RSRetry(No).Count = CShort(outBuf1)
                                Case "[RetryInterval]" : RSRetry(No).Interval = CInt(outBuf1)
                                Case "[RetryDummyCount]" : RSRetry(No).DummyCount = CShort(outBuf1)
                                Case "[RetryEnabled]" : RSRetry(No).Enabled = CBool(outBuf1)
                            End Select
                        Next I
                    End If

                    '''''''''''''''''''''''''''''''''GPIB'''''''''''''''''''''''''''''''''''''''
                Case "[GPIB]"
                    ' GPIB sections have a single layout of 15 field lines, whatever the header
                    ' digit.
                    No = CShort(outBuf1) 'デバイスの実装
                    For I = 1 To 15
                        If EOF(intLastSetFileNo) Then Exit For
                        sLine = LineInput(intLastSetFileNo)
                        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                        Select Case Tag
                            Case "[Address]" : GPobj(No).Address = CInt(outBuf1)
                            Case "[Index]" : GPobj(No).Index = CInt(outBuf1)
                            Case "[Address2]" : GPobj(No).Address2 = CInt(outBuf1)
                            Case "[TimeOut]" : GPobj(No).TimeOut = CInt(outBuf1)
                            Case "[EOI]" : GPobj(No).EOI = CBool(outBuf1)
                            Case "[EOS]" : GPobj(No).EOS = CInt(outBuf1)
                            Case "[Delimiter]" : Select Case outBuf1
                                    Case "CRLF" : GPobj(No).Delimiter = vbCr & vbLf
                                    Case "CR" : GPobj(No).Delimiter = vbCr
                                    Case "LF" : GPobj(No).Delimiter = vbLf
                                    Case "" : GPobj(No).Delimiter = ""
                                End Select
                            ' [Descriptor] is read and ignored but still counts as one of the 15
                            ' lines.
                            Case "[Descriptor]" '廃止
                            Case "[TestWStr]" : GP_Test_Str(No).WStr = outBuf1
                            Case "[TestRStr]" : GP_Test_Str(No).RStr = outBuf1
                            Case "[TestRType]" : GP_Test_Str(No).RType = CShort(outBuf1)
                            Case "[RetryCount]" : GPRetry(No).Count = CShort(outBuf1)
                            Case "[RetryInterval]" : GPRetry(No).Interval = CInt(outBuf1)
                            Case "[RetryDummyCount]" : GPRetry(No).DummyCount = CShort(outBuf1)
                            Case "[RetryEnabled]" : GPRetry(No).Enabled = CBool(outBuf1)
                        End Select
                    Next I
                    '''''''''''''''''''''''''''''''''USB'''''''''''''''''''''''''''''''''''''''
                Case "[USB]"


                    'ウォッチャー対応
                    If I_SGID < 6 Then
                        ' Older USB layout of 12 lines; its [State], [Delimiter] and [Descriptor]
                        ' lines are read only to keep the count.
                        No = CShort(outBuf1) 'デバイスの実装
                        For I = 1 To 12
                            If EOF(intLastSetFileNo) Then Exit For
                            sLine = LineInput(intLastSetFileNo)
                            SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                            Select Case Tag
                                Case "[ID]" : USBobj(No).ID = CShort(outBuf1)
                                Case "[State]" '廃止　ファイルから読まない
                                Case "[TimeOut]" : USBobj(No).TimeOut = CShort(outBuf1)
                                Case "[Delimiter]" 'もともともってないから読まない
                                Case "[Descriptor]" '廃止
                                Case "[TestWStr]" : USB_Test_Str(No).WStr = outBuf1
                                Case "[TestRStr]" : USB_Test_Str(No).RStr = outBuf1
                                Case "[TestRType]" : USB_Test_Str(No).RType = CShort(outBuf1)
                                Case "[RetryCount]" : USBRetry(No).Count = CShort(outBuf1)
                                Case "[RetryInterval]" : USBRetry(No).Interval = CInt(outBuf1)
                                Case "[RetryDummyCount]" : USBRetry(No).DummyCount = CShort(outBuf1)
                                Case "[RetryEnabled]" : USBRetry(No).Enabled = CBool(outBuf1)
                            End Select
                        Next I

                    Else
                        ' Newer USB layout of 10 lines, without the [State] and [Descriptor]
                        ' entries.
                        No = CShort(outBuf1) 'デバイスの実装
                        For I = 1 To 10
                            If EOF(intLastSetFileNo) Then Exit For
                            sLine = LineInput(intLastSetFileNo)
                            SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                            Select Case Tag
                                Case "[ID]" : USBobj(No).ID = CShort(outBuf1)
                                Case "[TimeOut]" : USBobj(No).TimeOut = CShort(outBuf1)
                                Case "[Delimiter]" '廃止　ファイルから読まない
                                Case "[TestWStr]" : USB_Test_Str(No).WStr = outBuf1
                                Case "[TestRStr]" : USB_Test_Str(No).RStr = outBuf1
                                Case "[TestRType]" : USB_Test_Str(No).RType = CShort(outBuf1)
                                Case "[RetryCount]" : USBRetry(No).Count = CShort(outBuf1)
                                Case "[RetryInterval]" : USBRetry(No).Interval = CInt(outBuf1)
                                Case "[RetryDummyCount]" : USBRetry(No).DummyCount = CShort(outBuf1)
                                Case "[RetryEnabled]" : USBRetry(No).Enabled = CBool(outBuf1)
                            End Select
                        Next I

                    End If


                    '''''''''''''''''''''''''''''''''LAN'''''''''''''''''''''''''''''''''''''''
                Case "[LAN]"
                    ' LAN sections read 12 lines; [RemoteHost] text is stored as is, and
                    ' [RemotePort] must convert to an integer.
                    No = CShort(outBuf1) 'デバイスの実装
                    For I = 1 To 12
                        If EOF(intLastSetFileNo) Then Exit For
                        sLine = LineInput(intLastSetFileNo)
                        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                        Select Case Tag
                            Case "[TimeOut]" : LANobj(No).TimeOut = CInt(outBuf1)
                            Case "[Delimiter]" : Select Case outBuf1
                                    Case "CRLF" : LANobj(No).Delimiter = vbCr & vbLf
                                    Case "CR" : LANobj(No).Delimiter = vbCr
                                    Case "LF" : LANobj(No).Delimiter = vbLf
                                    Case "" : LANobj(No).Delimiter = ""
                                End Select
                            Case "[RemoteHost]" : LANobj(No).Host = outBuf1
                            Case "[RemotePort]" : LANobj(No).PortNum = CInt(outBuf1)
                            Case "[TestWStr]" : LAN_Test_Str(No).WStr = outBuf1
                            Case "[TestRStr]" : LAN_Test_Str(No).RStr = outBuf1
                            Case "[TestRType]" : LAN_Test_Str(No).RType = CShort(outBuf1)
                            Case "[RetryCount]" : LANRetry(No).Count = CShort(outBuf1)
                            Case "[RetryInterval]" : LANRetry(No).Interval = CInt(outBuf1)
                            Case "[RetryDummyCount]" : LANRetry(No).DummyCount = CShort(outBuf1)
                            Case "[RetryEnabled]" : LANRetry(No).Enabled = CBool(outBuf1)
                        End Select
                    Next I

                    '''''''''''''''''''''''''''''共通環境''''''''''''''''''''''''''''''''''''''
                Case "[Dir_Flg]" : Dir_Flg = CBool(outBuf1)
                ' Common-environment tags carry their value on the same line and read no further
                ' lines. Short-typed flags use CShort and the others CBool, which accepts True or
                ' False text or a number, zero meaning False.
                Case "[SpaceCell_Flg]" : SpaceCell_Flg = CShort(outBuf1)
                Case "[EndStr_Flg]" : EndStr_Flg = CBool(outBuf1)
                Case "[EndCell_Str]" : EndCell_Str = outBuf1
                Case "[EndType]" : EndType = CBool(outBuf1)
                Case "[CurPos_Flg]" : CurPos_Flg = CBool(outBuf1)
                Case "[CurPos_Color]" : CurPos_Color = CInt(outBuf1)
                Case "[AutoTest]" : Auto_Test = CBool(outBuf1)
                Case "[ExlClose]" : ExlClose = CBool(outBuf1)
                Case "[ExlCloseMsg]" : ExlCloseMsg = CBool(outBuf1)
                Case "[Scroll_Flg]" : Scroll_Flg = CBool(outBuf1)
                Case "[WindowSize]" : WindowSize = CShort(outBuf1)
                Case "[WaitFormat]" : WaitFormat = outBuf1
                Case "[CommFormat]" : CommFormat = outBuf1
                Case "[WaitUntilFormat]" : WaitUntilFormat = outBuf1

                Case "[WaitUntilTbl]" 'ID番号取出し
                    ' A WaitUntilTbl entry is addressed by the value's index and filled from the
                    ' next five lines.
                    No = CShort(outBuf1)
                    For I = 1 To 5
                        If EOF(intLastSetFileNo) Then Exit For
                        sLine = LineInput(intLastSetFileNo)
                        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                        Select Case Tag
                            Case "[SendStr]" : WaitUntilTbl(No).SendStr = CStr(outBuf1)
                            Case "[RecvStr]" : WaitUntilTbl(No).RecvStr = CStr(outBuf1)
                            Case "[StartPosition]" : WaitUntilTbl(No).StartPosition = CShort(outBuf1)
                            Case "[GetLength]" : WaitUntilTbl(No).GetLength = CShort(outBuf1)
                            Case "[TimeOut]" : WaitUntilTbl(No).TimeOut = CShort(outBuf1)
                        End Select
                    Next I

                Case "[InstBook]" : InstBook = (CStr(outBuf1))
                Case "[InstSheet]" 'ID番号取出し
                    ' InstSheet reads six header fields; [ResultSheet] is expected last because it
                    ' opens a nested list of selection entries.
                    No = CShort(outBuf1)
                    For I = 1 To 6
                        If EOF(intLastSetFileNo) Then Exit For
                        sLine = LineInput(intLastSetFileNo)
                        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                        Select Case Tag
                            Case "[Name]" : InstSheet(No).Name = (CStr(outBuf1))
                            Case "[Format]" : InstSheet(No).Format_Renamed = CShort(outBuf1)
                            Case "[DeviceNo]" : InstSheet(No).DeviceNo = CShort(outBuf1)
                            Case "[IOType]" : InstSheet(No).IOType = CShort(outBuf1)
                            Case "[ResultBook]" : InstSheet(No).ResultBook = (CStr(outBuf1))
                            Case "[ResultSheet]" : InstSheet(No).ResultSheet = (CStr(outBuf1))
                                ' Reads selection entries until an [InstSheetEnd] tag. Each entry
                                ' line's value is either None, which is skipped, or an index BD
                                ' followed by six field lines for SelectTbl(BD). Reaching end of
                                ' file before [InstSheetEnd] makes the next LineInput raise an
                                ' error, handled by FileReadErrorHandler.
                                Do
                                    sLine = LineInput(intLastSetFileNo)
                                    SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                                    If Tag = "[InstSheetEnd]" Then Exit Do
                                    If outBuf1 <> "None" Then
                                        ' For example, an entry value of 2 followed by [Range] and
                                        ' [Color] lines sets InstSheet(No).SelectTbl(2).Range and
                                        ' .Color; any unmatched tag among the six is skipped but
                                        ' still counted.
                                        BD = CShort(outBuf1)
                                        For IO = 1 To 6
                                            ' End of file inside an entry leaves the whole
                                            ' selection loop, and the enclosing loops then stop at
                                            ' their own EOF checks.
                                            If EOF(intLastSetFileNo) Then Exit Do
                                            sLine = LineInput(intLastSetFileNo)
                                            SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                                            Select Case Tag
                                                Case "[Range]" : InstSheet(No).SelectTbl(BD).Range = CStr(outBuf1)
                                                Case "[Color]" : InstSheet(No).SelectTbl(BD).Color = CInt(outBuf1)
                                                Case "[DeviceNo]" : InstSheet(No).SelectTbl(BD).DeviceNo = CShort(outBuf1)
                                                Case "[ResultBook]" : InstSheet(No).SelectTbl(BD).ResultBook = (CStr(outBuf1))
                                                Case "[ResultSheet]" : InstSheet(No).SelectTbl(BD).ResultSheet = (CStr(outBuf1))
                                                Case "[IOType]" : InstSheet(No).SelectTbl(BD).IOType = CShort(outBuf1)
                                            End Select
                                        Next IO
                                    End If
                                Loop
                        End Select
                    Next I

                Case "[OutputTbl]"
                    ' OutputTbl sections read two lines, [Book] and [Sheet], into the entry at
                    ' index No.
                    No = CShort(outBuf1)
                    For I = 1 To 2
                        If EOF(intLastSetFileNo) Then Exit For
                        sLine = LineInput(intLastSetFileNo)
                        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                        Select Case Tag
                            Case "[Book]" : OutputTbl(No).Book = (CStr(outBuf1))
                            Case "[Sheet]" : OutputTbl(No).Sheet = (CStr(outBuf1))
                        End Select
                    Next I

                Case "[DeviceList.Dev_ReadEndStr]"
                    IO = InStr(outBuf1, ",")
                    If IO = 0 Then
                    Else
                        MNO = VB.Left(outBuf1, IO - 1)
                        SNO = VB.Right(outBuf1, Len(outBuf1) - IO)
                        No = Val(MNO)
                        If (No >= 1) And (No <= 32) Then
                        End If
                    End If
                Case "[DeviceList.Dev_ReadWait]"
                    IO = InStr(outBuf1, ",")
                    If IO = 0 Then
                    Else
                        MNO = VB.Left(outBuf1, IO - 1)
                        SNO = VB.Right(outBuf1, Len(outBuf1) - IO)
                        No = Val(MNO)
                        If (No >= 1) And (No <= 32) Then
                        End If
                    End If

                Case "[RS232C2]"
                    ' [RS232C2] adds binary delimiter settings to the RSobj entry at No; CByte
                    ' needs [BinDlmVal] to be between 0 and 255.
                    No = CShort(outBuf1) 'デバイスの実装
                    For I = 1 To 2
                        If EOF(intLastSetFileNo) Then Exit For
                        sLine = LineInput(intLastSetFileNo)
                        SeparateReadStr_SGTERM(sLine, Tag, outBuf1)
                        Select Case Tag
                            Case "[BinDlm]" : RSobj(No).BinDlm = outBuf1
                            Case "[BinDlmVal]" : RSobj(No).BinDlmVal = CByte(outBuf1)
                        End Select
                    Next I

                    'デバイスリストの転写
                Case "[DeviceList.Dev_USBType]"
                    ' The value has the form index,type and is split at the first comma. For
                    ' example, 3,2 gives IO 2, MNO 3 and SNO 2, so Dev_USBType(3) becomes 2. A
                    ' value with no comma, or an index outside 1 to 32, is ignored without error,
                    ' and Val of non-numeric text gives 0, which is outside that range.
                    IO = InStr(outBuf1, ",")
                    If IO = 0 Then
                    Else
                        MNO = VB.Left(outBuf1, IO - 1)
                        SNO = VB.Right(outBuf1, Len(outBuf1) - IO)
                        No = Val(MNO)
                        If (No >= 1) And (No <= 32) Then
                            DeviceList.Dev_USBType(No) = CShort(SNO)
                        End If
                    End If

                    'ビープの読み込み
                Case "[BeepSound]"
                    ' Converted with CBool; unlike the indexed sections, this reads no further
                    ' lines.
                    BeepSound = CBool(outBuf1)

            End Select
        Loop

' Normal completion falls through to here once the body loop reaches end of file.
FileReadEndHandler:
        'ファイルクローズ
        FileClose(intLastSetFileNo)
        Exit Sub

FileReadErrorHandler:
        ' Shows the method name, the error number and the description; execution does not resume,
        ' so the load stops at the failing line.
        MsgBox("[ReadSetFile_SGTERM]" & vbCrLf & CStr(Err.Number) & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        ' The file number is closed on the error path too, and values assigned before the error
        ' stay in place.
        FileClose(intLastSetFileNo)

    End Sub
End Class
