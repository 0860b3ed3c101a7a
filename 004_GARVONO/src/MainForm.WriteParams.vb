' Saves the settings of the communication objects (RS-232C, GPIB, USB, LAN), of one graphics
' environment and of one device-list entry as text lines in a file that the caller has already
' opened under FileNumber. Every line is a bracketed key followed directly by its value, such as
' "[RSobj,3,ComPort]1", so one object's settings become a run of self-describing lines. Each
' function takes an index, reads the matching entry of a shared collection (RSobj, GPobj, USBobj,
' LANobj, GraphicAxisCtl, DeviceList) and prints one line per setting. Each one returns True
' unless a runtime error is raised; lines printed before the error stay in the file.
Imports LangInt.Language
Imports GARVONO.StdModule
Imports GARVONO.MainForm
Imports GARVONO.EVRAVIO.EVRAVIO
Imports GARVONO.SGSelect.StandardControlList
Imports GARVONO.StdCommModule
Imports NationalInstruments.NI4882
Imports GARVONO.MessageAdd
Imports System.Threading

Partial Friend Class MainForm
    Inherits Form

#Region "パラメータ書き込み"


    '**************************************************
    '       RS-232Cパラメータ書き込み
    '       Arguments     : FileNumber (ファイル番号)
    '                       CommNo     (オブジェクト番号)
    '       Return        : 成功時True
    '**************************************************
    Public Function WriteRS232CPara(ByRef FileNumber As Short, ByRef CommNo As Short) As Boolean

        ' Any runtime error, such as an out-of-range CommNo or a file number that is not open for
        ' output, jumps to ErrHandle, and the function then returns False.
        On Error GoTo ErrHandle

        Dim StrBuf As String
        Dim Header As String
        Dim temp As SGRS232C
        ' The result is set to True first, so only the error path can change it to False.
        WriteRS232CPara = True

        ' temp points at the shared RS-232C object for this index, and every value below is read
        ' from it.
        temp = RSobj(CommNo)

        'ヘッダー作成
        Header = "[RSobj" & "," & CStr(CommNo) & ","

        'ComPortの書込み
        StrBuf = Header & "ComPort]" & CStr(temp.CommPort)
        PrintLine(FileNumber, StrBuf)

        'DTREnableの書込み
        StrBuf = Header & "DTREnable]" & CStr(temp.DTREnable)
        PrintLine(FileNumber, StrBuf)

        'EOFEnableの書込み
        StrBuf = Header & "EOFEnable]" & CStr(temp.EOFEnable)
        PrintLine(FileNumber, StrBuf)

        'Handshakingの書込み
        StrBuf = Header & "Handshaking]" & CStr(temp.Handshaking)
        PrintLine(FileNumber, StrBuf)

        'InBufferSizeの書込み
        StrBuf = Header & "InBufferSize]" & CStr(temp.InBufferSize)
        PrintLine(FileNumber, StrBuf)

        'InputModeの書込み
        StrBuf = Header & "InputMode]" & CStr(temp.IO_InputMode)
        ' The key written is "InputMode", not the property name IO_InputMode, so the file uses its
        ' own key names.
        PrintLine(FileNumber, StrBuf)

        'NullDiscardの書込み
        StrBuf = Header & "NullDiscard]" & CStr(temp.NullDiscard)
        PrintLine(FileNumber, StrBuf)

        'OutBufferSizeの書込み
        StrBuf = Header & "OutBufferSize]" & CStr(temp.OutBufferSize)
        PrintLine(FileNumber, StrBuf)

        'ParityReplaceの書込み
        StrBuf = Header & "ParityReplace]" & CStr(temp.ParityReplace)
        PrintLine(FileNumber, StrBuf)

        'RThresholdの書込み
        StrBuf = Header & "RThreshold]" & CStr(temp.RThreshold)
        PrintLine(FileNumber, StrBuf)

        'RTSEnableの書込み
        StrBuf = Header & "RTSEnable]True"
        ' This line writes the fixed text True and reads no property of temp.
        PrintLine(FileNumber, StrBuf)

        'Baudrateの書込み
        StrBuf = Header & "Baudrate]" & CStr(temp.Baudrate)
        PrintLine(FileNumber, StrBuf)

        'Parityの書込み
        StrBuf = Header & "Parity]" & CStr(temp.Parity)
        PrintLine(FileNumber, StrBuf)

        'DataBitの書込み
        StrBuf = Header & "DataBit]" & CStr(temp.DataBit)
        PrintLine(FileNumber, StrBuf)

        'StopBitの書込み
        StrBuf = Header & "StopBit]" & CStr(temp.StopBit)
        PrintLine(FileNumber, StrBuf)

        '区切り文字
        Select Case temp.Delimiter
            ' Select Case compares strings in order, so the two-character vbCrLf is tested before
            ' the single CR and LF cases. These control characters are written as names, because
            ' printing them raw would split the record across lines in the file.
            Case vbCrLf : StrBuf = Header & "Delimiter]CRLF"        'CRLF(0D0Aでないことに注意)
            Case vbCr : StrBuf = Header & "Delimiter]CR"            'CR
            Case vbLf : StrBuf = Header & "Delimiter]LF"            'LF
            ' Any other delimiter, including an empty string, is written exactly as stored.
            Case Else : StrBuf = Header & "Delimiter]" & temp.Delimiter
        End Select
        PrintLine(FileNumber, StrBuf)

        'TimeOutの書込み
        StrBuf = Header & "TimeOut]" & CStr(temp.TimeOut)
        PrintLine(FileNumber, StrBuf)

        'BinBlockフォーマット
        '区切り文字
        StrBuf = Header & "BinDlm]" & temp.BinDlm
        PrintLine(FileNumber, StrBuf)

        '区切り文字の値
        StrBuf = Header & "BinDlmVal]" & CStr(temp.BinDlmVal)
        PrintLine(FileNumber, StrBuf)


        'オブジェクトのクリア
        temp = Nothing

        ' The normal path leaves here with the result still True.
        Exit Function
ErrHandle:
        'オブジェクトのクリア
        temp = Nothing
        ' Lines already printed before the error are not removed, so the file can hold only part
        ' of this object's settings.
        WriteRS232CPara = False

    End Function

    '**************************************************
    '       GPIBパラメータ書き込み
    '       Arguments     : FileNumber (ファイル番号)
    '                       CommNo     (オブジェクト番号)
    '       Return        : 成功時True
    '**************************************************
    Public Function WriteGPIBPara(ByRef FileNumber As Short, ByRef CommNo As Short) As Boolean

        ' As in the RS-232C writer, any error sends control to the handler, which returns False.
        On Error GoTo ErrHandle

        Dim StrBuf As String
        Dim Header As String
        Dim temp As SGGPIB
        WriteGPIBPara = True


        ' The header uses the "GPobj" prefix, which keeps GPIB keys apart from RS-232C keys that
        ' have the same index.
        temp = GPobj(CommNo)

        'ヘッダー作成
        Header = "[GPobj" & "," & CStr(CommNo) & ","

        'アドレスの書込み
        StrBuf = Header & "Address]" & CStr(temp.Address)
        PrintLine(FileNumber, StrBuf)

        'インデックスの書込み
        StrBuf = Header & "Index]" & CStr(temp.Index)
        PrintLine(FileNumber, StrBuf)

        'アドレス２の書込み
        StrBuf = Header & "Address2]" & CStr(temp.Address2)
        PrintLine(FileNumber, StrBuf)

        'タイムアウトの書込み
        StrBuf = Header & "TimeOut]" & CStr(temp.TimeOut)
        PrintLine(FileNumber, StrBuf)

        'EOIの書込み
        StrBuf = Header & "EOI]" & CStr(temp.EOI)
        PrintLine(FileNumber, StrBuf)


        'EOSの設定
        StrBuf = Header & "EOS]" & CStr(temp.EOS)
        PrintLine(FileNumber, StrBuf)

        '区切り文字
        Select Case temp.Delimiter
            ' The delimiter is written with the same name mapping as in the RS-232C writer, so all
            ' interfaces store it in one form.
            Case vbCrLf : StrBuf = Header & "Delimiter]CRLF"        'CRLF(0D0Aでないことに注意)
            Case vbCr : StrBuf = Header & "Delimiter]CR"            'CR
            Case vbLf : StrBuf = Header & "Delimiter]LF"            'LF
            Case Else : StrBuf = Header & "Delimiter]" & temp.Delimiter
        End Select
        PrintLine(FileNumber, StrBuf)

        'デスクリプタの保存
        StrBuf = Header & "Descriptor]" & CStr(temp.Descriptor)
        PrintLine(FileNumber, StrBuf)


        'オブジェクトのクリア
        temp = Nothing

        Exit Function
ErrHandle:
        'オブジェクトのクリア
        temp = Nothing
        ' Any lines written before the failure remain in the file.
        WriteGPIBPara = False

    End Function

    '**************************************************
    '       USBパラメータ書き込み
    '                       FileNumber (ファイル番号)
    '                       CommNo     (オブジェクト番号)
    '       Return        : 成功時True
    '**************************************************
    Public Function WriteUSBPara(ByRef FileNumber As Short, ByRef CommNo As Short) As Boolean

        On Error GoTo ErrHandle

        Dim StrBuf As String
        Dim Header As String
        ' temp is declared As Object, so every property access below is resolved at run time. A
        ' missing member raises an error that is handled by ErrHandle.
        Dim temp As Object
        WriteUSBPara = True


        temp = USBobj(CommNo)
        'ヘッダー作成
        Header = "[USBobj" & "," & CStr(CommNo) & ","

        'IDの書込み
        StrBuf = Header & "ID]" & temp.ID
        PrintLine(FileNumber, StrBuf)

        'タイムアウトの書込み
        StrBuf = Header & "TimeOut]" & temp.TimeOut
        PrintLine(FileNumber, StrBuf)

        '区切り文字
        Select Case temp.Delimiter
            ' The same CR, LF and CRLF name mapping as the other writers is used here.
            Case vbCrLf : StrBuf = Header & "Delimiter]CRLF"        'CRLF(0D0Aでないことに注意)
            Case vbCr : StrBuf = Header & "Delimiter]CR"            'CR
            Case vbLf : StrBuf = Header & "Delimiter]LF"            'LF
            Case Else : StrBuf = Header & "Delimiter]" & temp.Delimiter
        End Select
        PrintLine(FileNumber, StrBuf)

        'オブジェクトのクリア
        temp = Nothing

        Exit Function
ErrHandle:
        'オブジェクトのクリア
        temp = Nothing
        ' The function reports failure, and lines already printed for this USB object remain.
        WriteUSBPara = False

    End Function

    '**************************************************
    '       LANパラメータ書き込み
    '       Arguments     : FileNumber (ファイル番号)
    '                       CommNo     (オブジェクト番号)
    '       Return        : 成功時True
    '**************************************************
    Public Function WriteLANPara(ByRef FileNumber As Short, ByRef CommNo As Short) As Boolean

        On Error GoTo ErrHandle

        Dim StrBuf As String
        Dim Header As String
        Dim temp As SGLAN
        WriteLANPara = True

        ' The LAN object's Host and PortNum are stored under the keys RemoteHost and RemotePort.
        temp = LANobj(CommNo)
        'ヘッダー作成
        Header = "[LANobj" & "," & CStr(CommNo) & ","

        'Hostの書込み
        StrBuf = Header & "RemoteHost]" & temp.Host
        PrintLine(FileNumber, StrBuf)

        'PortNumの書込み
        StrBuf = Header & "RemotePort]" & CStr(temp.PortNum)
        PrintLine(FileNumber, StrBuf)

        'タイムアウトの書込み
        StrBuf = Header & "TimeOut]" & temp.TimeOut
        ' TimeOut is joined with & without CStr, and the & operator converts it to text.
        PrintLine(FileNumber, StrBuf)

        '区切り文字
        Select Case temp.Delimiter
            Case vbCrLf : StrBuf = Header & "Delimiter]CRLF"        'CRLF(0D0Aでないことに注意)
            Case vbCr : StrBuf = Header & "Delimiter]CR"            'CR
            Case vbLf : StrBuf = Header & "Delimiter]LF"            'LF
            Case Else : StrBuf = Header & "Delimiter]" & temp.Delimiter
        End Select
        PrintLine(FileNumber, StrBuf)

        'オブジェクトのクリア
        temp = Nothing


        Exit Function
ErrHandle:
        'オブジェクトのクリア
        temp = Nothing
        ' The function reports failure, and any lines already printed stay in the file.
        WriteLANPara = False

    End Function

    '**************************************************
    '       グラフィック座標パラメータ書き込み
    '       Arguments     : FileNumber (ファイル番号)
    '                       EnvNo      (環境番号)
    '       Return        : 成功時True
    '**************************************************
    Public Function WriteGraphicAxisCtl(ByRef FileNumber As Short, ByRef EnvNo As Short) As Boolean

        ' An EnvNo outside the bounds of the GraphicAxisCtl arrays raises an error here, and the
        ' function then returns False.
        On Error GoTo ErrHandle

        Dim StrBuf As String
        Dim i As Short

        Dim temp As GraphicAxisCtlClass

        WriteGraphicAxisCtl = True


        ' Every setting is read at index EnvNo of the shared GraphicAxisCtl object's arrays.
        temp = GraphicAxisCtl

        'グラフィック座標を記録するか？書込み
        StrBuf = "[GraphicAxisCtl.Enable," & CStr(EnvNo) & "]" & CStr(temp.Enable(EnvNo))
        PrintLine(FileNumber, StrBuf)

        '座標系ヘッダー
        StrBuf = "[GraphicAxisCtl.AxisCtlType," & CStr(EnvNo) & "]" & CStr(temp.AxisCtlType(EnvNo))
        PrintLine(FileNumber, StrBuf)


        'グラフィック軸
        For i = 0 To 2
            ' Each of the three index positions 0 to 2 gets its own line. For example, EnvNo = 1
            ' and i = 2 give the key "[GraphicAxisCtl.Axis,1,2]".
            StrBuf = "[GraphicAxisCtl.Axis," & CStr(EnvNo) & "," & CStr(i) & "]" & CStr(temp.Axis(EnvNo, i))
            PrintLine(FileNumber, StrBuf)
        Next i


        'グラフィックエリア
        For i = 0 To 2
            StrBuf = "[GraphicAxisCtl.Area," & CStr(EnvNo) & "," & CStr(i) & "]" & CStr(temp.Area(EnvNo, i))
            PrintLine(FileNumber, StrBuf)
        Next i


        'グリッドの有無
        StrBuf = "[GraphicAxisCtl.Grid," & CStr(EnvNo) & "]" & CStr(temp.Grid(EnvNo))
        PrintLine(FileNumber, StrBuf)


        '軸の方向
        For i = 0 To 2
            ' The key text is "Dir", while the value comes from AxisDir.
            StrBuf = "[GraphicAxisCtl.Dir," & CStr(EnvNo) & "," & CStr(i) & "]" & CStr(temp.AxisDir(EnvNo, i))
            PrintLine(FileNumber, StrBuf)
        Next i


        'グリッド間隔
        StrBuf = "[GraphicAxisCtl.GridInterval," & CStr(EnvNo) & "]" & CStr(temp.GridInterval(EnvNo))
        PrintLine(FileNumber, StrBuf)


        'スナップ
        StrBuf = "[GraphicAxisCtl.Snap," & CStr(EnvNo) & "]" & CStr(temp.Snap(EnvNo))
        PrintLine(FileNumber, StrBuf)


        'データメモリ数
        StrBuf = "[GraphicAxisCtl.MemoryNum," & CStr(EnvNo) & "]" & CStr(temp.MemoryNum(EnvNo))
        PrintLine(FileNumber, StrBuf)


        'グリッドの色
        StrBuf = "[GraphicAxisCtl.GridColor," & CStr(EnvNo) & "]" & CStr(temp.GridColor(EnvNo))
        PrintLine(FileNumber, StrBuf)

        'グリッドのジク文字色
        StrBuf = "[GraphicAxisCtl.GridJikuColor," & CStr(EnvNo) & "]" & CStr(temp.GridJikuColor(EnvNo))
        PrintLine(FileNumber, StrBuf)


        'グラフィック描画エリアの背景色
        StrBuf = "[GraphicAxisCtl.AreaBackColor," & CStr(EnvNo) & "]" & CStr(temp.AreaBackColor(EnvNo))
        PrintLine(FileNumber, StrBuf)

        ' Only the success path clears temp; the error handler below leaves it as it is.
        temp = Nothing

        Exit Function
ErrHandle:
        ' Lines printed before the error remain, so the environment's settings may be only partly
        ' saved.
        WriteGraphicAxisCtl = False
    End Function

    '**************************************************
    '       Device Listのパスを書込み
    '       Arguments     : FileNumber (ファイル番号)
    '                       DevNo      (機器リスト番号)
    '       Return        : 成功時True
    'ファンクション名称：WriteDeviceList
    '  機能：Device Listのパスを書込み
    '**************************************************
    Private Function WriteDeviceList(ByRef FileNumber As Short, ByRef DevNo As Short) As Boolean

        ' An index DevNo outside the DeviceList arrays raises an error, which makes the function
        ' return False.
        On Error GoTo ErrHandle

        Dim StrBuf As String
        Dim Temp As DevListClass

        WriteDeviceList = True

        ' Every field is read at index DevNo of the shared DeviceList object.
        Temp = DeviceList

        '機器設定を登録するか？
        StrBuf = "[DeviceList.Enable," & CStr(DevNo) & "]" & CStr(Temp.Enable(DevNo))
        PrintLine(FileNumber, StrBuf)

        '機器種別
        StrBuf = "[DeviceList.Dev_kind," & CStr(DevNo) & "]" & CStr(Temp.Dev_kind(DevNo))

        PrintLine(FileNumber, StrBuf)

        '機器マーク
        StrBuf = "[DeviceList.Dev_Mark," & CStr(DevNo) & "]" & CStr(Temp.Dev_Mark(DevNo))
        PrintLine(FileNumber, StrBuf)

        '機器名
        StrBuf = "[DeviceList.Dev_Name," & CStr(DevNo) & "]" & Temp.Dev_Name(DevNo)
        ' Dev_Name is joined without CStr, unlike the other fields.
        PrintLine(FileNumber, StrBuf)

        '通信I/F
        StrBuf = "[DeviceList.Dev_IF," & CStr(DevNo) & "]" & CStr(Temp.Dev_IF(DevNo))
        PrintLine(FileNumber, StrBuf)

        '機器番号
        StrBuf = "[DeviceList.Dev_No," & CStr(DevNo) & "]" & CStr(Temp.Dev_No(DevNo))
        PrintLine(FileNumber, StrBuf)

        '状態
        StrBuf = "[DeviceList.Dev_State," & CStr(DevNo) & "]" & CStr(Temp.Dev_State(DevNo))
        PrintLine(FileNumber, StrBuf)

        '指定環境番号
        StrBuf = "[DeviceList.Dev_Env," & CStr(DevNo) & "]" & CStr(Temp.Dev_Env(DevNo))
        PrintLine(FileNumber, StrBuf)

        'Device Alias
        StrBuf = "[DeviceList.Dev_Alias," & CStr(DevNo) & "]" & CStr(Temp.Dev_Alias(DevNo))
        PrintLine(FileNumber, StrBuf)


        'USB種別
        StrBuf = "[DeviceList.Dev_USBType," & CStr(DevNo) & "]" & CStr(Temp.Dev_USBType(DevNo))
        ' USB type is the last field written for each device entry.
        PrintLine(FileNumber, StrBuf)

        Temp = Nothing

        Exit Function
ErrHandle:
        ' The function reports failure, and any device lines already printed stay in the file.
        WriteDeviceList = False

    End Function


#End Region

End Class
