' Saves the program's current settings to a text file, one value per line, under bracketed tags
' such as "[RS232C]1" or "--[TimeOut]5000". WriteSetFile first scans the device list to see which
' RS-232C, GPIB, USB and LAN port numbers are used, and later writes a port section only for those
' ports. After that it writes devices, measurement, control and controller environments, execution
' tables, plan data, display and Excel options, instruction sheets and output tables, in a fixed
' order. Section headers carry an index, fields beneath them start with "--", "," or ",,", and
' several sections are written a second time further down with extra fields. Any runtime error
' stops the write, shows a message box and closes the file.
Imports LangInt
Imports System
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Office.Interop
Imports Microsoft.Win32

Imports Excel = Microsoft.Office.Interop.Excel

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes every setting to filename, which is read but never changed despite ByRef. The file is
    ''' created or truncated and filled from the form's shared objects and tables in one pass, so a
    ''' failure part way leaves a shortened file behind.
    ''' </summary>
    Private Sub WriteSetFile(ByRef filename As String)
        Dim hFile As Short
        Dim DevNo As Short
        Dim tok() As String       ' モードラインスライス用
        Dim wucha As Boolean
        Dim i As Short
        Dim j As Short
        ' Per-interface flags indexed by port number. They are set in the first pass and read
        ' twice later: once for the full port sections and once for the trailing RS232C2 section.
        Dim WrBufRS_PortIsOpen() As Boolean
        Dim WrBufGP_PortIsOpen() As Boolean
        Dim WrBufUSB_PortIsOpen() As Boolean
        Dim WrBufLAN_PortIsOpen() As Boolean

        ' Each upper bound matches the highest index its later loop reads: RS and USB 1 to 8, GPIB
        ' 0 to 30, LAN 1 only. Element 0 of the RS, USB and LAN arrays is never written.
        ReDim WrBufRS_PortIsOpen(8)
        ReDim WrBufGP_PortIsOpen(30)
        ReDim WrBufUSB_PortIsOpen(8)
        ReDim WrBufLAN_PortIsOpen(1)

        ' Every error from here to Exit Sub, including a port number past an array bound or a
        ' failing file call, jumps to ErrExit without finishing the file.
        On Error GoTo ErrExit

        ' First pass over the 32 device slots. It only records which ports are in use and writes
        ' nothing yet, so the port sections below list each used port once, however many devices
        ' share it.
        For j = 1 To 32
            ' Slots whose DeviceList test is False are skipped entirely.
            If DeviceList(j) = False Then GoTo NextStep2

            ' A negative Dev_No is skipped here, so it never reaches the arrays below as an index.
            If DeviceList.Dev_No(j) < 0 Then GoTo NextStep2

            DevNo = DeviceList.Dev_No(j)

            ' Dev_IF selects the flag array and DevNo the element. For example, a device on GPIB
            ' with Dev_No 5 sets WrBufGP_PortIsOpen(5), and later a "[GPIB]5" section is written.
            Select Case DeviceList.Dev_IF(j)
                Case DevKind.RS232C_CONTROL
                    WrBufRS_PortIsOpen(DevNo) = True

                Case DevKind.GPIB_CONTROL
                    WrBufGP_PortIsOpen(DevNo) = True

                Case DevKind.USB_CONTROL
                    WrBufUSB_PortIsOpen(DevNo) = True

                Case DevKind.LAN_CONTROL
                    WrBufLAN_PortIsOpen(DevNo) = True

                ' Any other interface kind marks no port and produces no port section.
                Case Else
            End Select
NextStep2:
        Next

        ' FreeFile returns the next unused file number; that number ties together every PrintLine
        ' below and the FileClose calls in both exit paths.
        hFile = FreeFile()       ' 通信モードを書き込むファイルをオープン

        ' Output mode creates the file, or truncates an existing one, so nothing from an earlier
        ' save survives.
        FileOpen(hFile, filename, OpenMode.Output)

        Dim mozi As String
        ' First line of the file, built from the application title and VerStr, e.g. title T and
        ' VerStr 1.0 give "[Program]T(Ver.1.0)".
        mozi = "[Program]" & My.Application.Info.Title & "(Ver." & VerStr & ")"
        PrintLine(hFile, mozi)

        'RS-232C
        For i = 1 To 8
            ' One section per used serial port: a "[RS232C]n" header followed by the port's fields
            ' in fixed order, each prefixed with "--".
            If WrBufRS_PortIsOpen(i) = True Then
                mozi = "[RS232C]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[ComPort]" & RSobj(i).CommPort
                PrintLine(hFile, mozi)
                mozi = "--[DTREnable]" & RSobj(i).DTREnable
                PrintLine(hFile, mozi)
                mozi = "--[EOFEnable]" & CStr(RSobj(i).EOFEnable)
                PrintLine(hFile, mozi)
                mozi = "--[Handshaking]" & CStr(RSobj(i).Handshaking)
                PrintLine(hFile, mozi)
                mozi = "--[InBufferSize]" & CStr(RSobj(i).InBufferSize)
                PrintLine(hFile, mozi)
                mozi = "--[InputMode]" & RSobj(i).IO_InputMode
                PrintLine(hFile, mozi)
                mozi = "--[NullDiscard]" & CStr(RSobj(i).NullDiscard)
                PrintLine(hFile, mozi)
                mozi = "--[OutBufferSize]" & CStr(RSobj(i).OutBufferSize)
                PrintLine(hFile, mozi)
                mozi = "--[ParityReplace]" & RSobj(i).ParityReplace
                PrintLine(hFile, mozi)
                mozi = "--[RThreshold]" & CStr(RSobj(i).RThreshold)
                PrintLine(hFile, mozi)
                mozi = "--[RTSEnable]" + "True"
                PrintLine(hFile, mozi)
                mozi = "--[Baudrate]" & CStr(RSobj(i).Baudrate)
                PrintLine(hFile, mozi)
                mozi = "--[Parity]" & CStr(RSobj(i).Parity)
                PrintLine(hFile, mozi)
                mozi = "--[DataBit]" & CStr(RSobj(i).DataBit)
                PrintLine(hFile, mozi)
                mozi = "--[StopBit]" & CStr(RSobj(i).StopBit)
                PrintLine(hFile, mozi)
                ' Stores the delimiter as a name instead of the raw control characters, so CR LF
                ' is written as "CRLF" and an empty delimiter leaves the tag with nothing after
                ' it.
                Select Case RSobj(i).Delimiter
                    Case vbCrLf
                        mozi = "--[Delimiter]CRLF"
                    Case vbCr
                        mozi = "--[Delimiter]CR"
                    Case vbLf
                        mozi = "--[Delimiter]LF"
                    Case ""
                        mozi = "--[Delimiter]"
                End Select
                PrintLine(hFile, mozi)
                mozi = "--[TimeOut]" & CStr(RSobj(i).TimeOut)
                PrintLine(hFile, mozi)
                mozi = "--[BinDlm]" & RSobj(i).BinDlm
                PrintLine(hFile, mozi)

            End If
        Next

        'GPIB
        For i = 0 To 30
            ' Unlike the other interfaces, the GPIB loop starts at 0, so a device with Dev_No 0 on
            ' GPIB gets a "[GPIB]0" section.
            If WrBufGP_PortIsOpen(i) = True Then
                mozi = "[GPIB]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[Address]" & CStr(GPobj(i).Address)
                PrintLine(hFile, mozi)
                mozi = "--[Index]" & CStr(GPobj(i).Index)
                PrintLine(hFile, mozi)
                mozi = "--[Address2]" & CStr(GPobj(i).Address2)
                PrintLine(hFile, mozi)
                mozi = "--[TimeOut]" & CStr(GPobj(i).TimeOut)
                PrintLine(hFile, mozi)
                mozi = "--[EOI]" & CStr(GPobj(i).EOI)
                PrintLine(hFile, mozi)
                mozi = "--[EOS]" & CStr(GPobj(i).EOS)
                PrintLine(hFile, mozi)
                ' Same delimiter naming as the RS-232C section.
                Select Case GPobj(i).Delimiter
                    Case vbCrLf
                        mozi = "--[Delimiter]CRLF"
                    Case vbCr
                        mozi = "--[Delimiter]CR"
                    Case vbLf
                        mozi = "--[Delimiter]LF"
                    Case ""
                        mozi = "--[Delimiter]"
                End Select
                PrintLine(hFile, mozi)
            End If
        Next

        'USB
        For i = 1 To 8
            ' USB sections carry only ID, TimeOut and the named delimiter.
            If WrBufUSB_PortIsOpen(i) = True Then
                mozi = "[USB]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[ID]" & USBobj(i).ID
                PrintLine(hFile, mozi)
                mozi = "--[TimeOut]" & USBobj(i).TimeOut
                PrintLine(hFile, mozi)
                Dim Deli2
                Deli2 = USBobj(i).Delimiter
                ' An If chain that names the delimiter the same way as the Select Case in the
                ' serial and GPIB sections.
                If Deli2 = vbCrLf Then
                    mozi = "--[Delimiter]CRLF"
                ElseIf Deli2 = vbCr Then
                    mozi = "--[Delimiter]CR"
                ElseIf Deli2 = vbLf Then
                    mozi = "--[Delimiter]LF"
                ElseIf Deli2 = "" Then
                    mozi = "--[Delimiter]"
                End If
                PrintLine(hFile, mozi)
            End If
        Next


        'LAN
        For i = 1 To 1      'LANは現在1ポートのみ対応
            ' LAN is limited to port 1, the only element the loop reads.
            If WrBufLAN_PortIsOpen(i) = True Then
                mozi = "[LAN]" & CStr(i)
                PrintLine(hFile, mozi)
                ' The ID line holds the loop index i, not a value read from LANobj.
                mozi = "--[ID]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[TimeOut]" & CStr(LANobj(i).TimeOut)
                PrintLine(hFile, mozi)
                Dim Deli2 As String
                Deli2 = LANobj(i).Delimiter
                If Deli2 = vbCrLf Then
                    mozi = "--[Delimiter]CRLF"
                ElseIf Deli2 = vbCr Then
                    mozi = "--[Delimiter]CR"
                ElseIf Deli2 = vbLf Then
                    mozi = "--[Delimiter]LF"
                ElseIf Deli2 = "" Then
                    mozi = "--[Delimiter]"
                End If
                PrintLine(hFile, mozi)
                ' Host and port are appended after the delimiter line, so these two fields come
                ' last in a LAN section.
                mozi = "--[RemoteHost]" & LANobj(i).Host
                PrintLine(hFile, mozi)
                mozi = "--[RemotePort]" & CStr(LANobj(i).PortNum)
                PrintLine(hFile, mozi)
            End If
        Next
        ' Device records are written for each enabled slot 1 to 32, including slots skipped in the
        ' port pass because Dev_No was negative.
        For i = 1 To 32        ' 機器情報
            If DeviceList(i) = True Then
                mozi = "[Device]" & CStr(i)
                PrintLine(hFile, mozi)
                ' Every field goes through CStr, so enum and numeric values are stored as their
                ' text form.
                mozi = "--[Dev_kind]" & CStr(DeviceList.Dev_kind(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_Mark]" & CStr(DeviceList.Dev_Mark(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_Name]" & CStr(DeviceList.Dev_Name(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_IF]" & CStr(DeviceList.Dev_IF(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_No]" & CStr(DeviceList.Dev_No(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_State]" & CStr(DeviceList.Dev_State(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_Env]" & CStr(DeviceList.Dev_Env(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_Alias]" & CStr(DeviceList.Dev_Alias(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dev_USBType]" & CStr(DeviceList.Dev_USBType(i))
                PrintLine(hFile, mozi)
            End If
        Next

        ' Measurement environments: one "[Keisoku]n" section per enabled entry. Further fields for
        ' the same entries are written later under "[Keisoku2]n".
        For i = 1 To 32              ' 計測 Env
            If EnvKeisoku(i) = True Then
                mozi = "[Keisoku]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[Wrt_Str]" & CStr(EnvKeisoku.Wrt_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Red_Str]" & CStr(EnvKeisoku.Red_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Data_Div]" & CStr(EnvKeisoku.Data_Div(i))
                PrintLine(hFile, mozi)
                mozi = "--[Edit_Enable]" & CStr(EnvKeisoku.Edit_Enable(i))
                PrintLine(hFile, mozi)
                mozi = "--[Edit_Start]" & CStr(EnvKeisoku.Edit_Start(i))
                PrintLine(hFile, mozi)
                mozi = "--[Edit_Length]" & CStr(EnvKeisoku.Edit_Length(i))
                PrintLine(hFile, mozi)
                mozi = "--[Retry_Num]" & CStr(EnvKeisoku.Retry_Num(i))
                PrintLine(hFile, mozi)
                mozi = "--[Retry_Interval]" & CStr(EnvKeisoku.Retry_Interval(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dummy_Num]" & CStr(EnvKeisoku.Dummy_Num(i))
                PrintLine(hFile, mozi)
                mozi = "--[Test_Str]" & CStr(EnvKeisoku.Test_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Check_Mode]" & CStr(EnvKeisoku.Check_Mode(i))
                PrintLine(hFile, mozi)
                mozi = "--[Check_Str]" & CStr(EnvKeisoku.Check_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Sep_Str]" & CStr(EnvKeisoku.Sep_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Read_Wait]" & CStr(EnvKeisoku.Read_Wait(i))
                PrintLine(hFile, mozi)
                mozi = "--[ReadEndStr]" & CStr(EnvKeisoku.ReadEndStr(i))
                PrintLine(hFile, mozi)
            End If
        Next
        ' Control environments: one "[Seigyo]n" section per enabled entry; Rcv_Mode for the same
        ' entries is written later under "[Seigyo2]n".
        For i = 1 To 32
            If EnvSeigyo(i) = True Then
                mozi = "[Seigyo]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[Wrt_Str]" & CStr(EnvSeigyo.Wrt_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Red_Str]" & CStr(EnvSeigyo.Red_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Wait_Time]" & CStr(EnvSeigyo.Wait_Time(i))
                PrintLine(hFile, mozi)
                mozi = "--[Test_Str]" & CStr(EnvSeigyo.Test_Str(i))
                PrintLine(hFile, mozi)
                mozi = "--[Check_Mode]" & CStr(EnvSeigyo.Check_Mode(i))
                PrintLine(hFile, mozi)
                mozi = "--[Check_Str]" & CStr(EnvSeigyo.Check_Str(i))
                PrintLine(hFile, mozi)
            End If
        Next

        ' DevNo is reused as the controller index; the port pass that needed it as a port number
        ' has already finished.
        For DevNo = 1 To 32              ' コントローラ Env
            If EnvController(DevNo) = True Then
                mozi = "[Controller]" & CStr(DevNo)
                PrintLine(hFile, mozi)
                mozi = "--[ControllerType]" & CStr(EnvController.ControllerType(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[AxisNum]" & CStr(EnvController.AxisNum(DevNo))
                PrintLine(hFile, mozi)
                ' Per-axis values go on one line, joined by commas. The If inside the loop leaves
                ' out the comma after axis 8, so values 1 to 8 give "--[Connect]1,2,3,4,5,6,7,8".
                mozi = "--[Connect]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.Connect(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)

                ' Axis names are the exception: one line per axis, each starting with the axis
                ' number and a comma, e.g. "--[AxisName]3,name".
                For i = 1 To 8
                    mozi = "--[AxisName]" & CStr(i) & "," & CStr(EnvController.AxisName(DevNo, i))
                    PrintLine(hFile, mozi)
                Next
                mozi = "--[MaxSpeed]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.MaxSpeed(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[MinSpeed]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.MinSpeed(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[RateSpeed]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.RateSpeed(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Range]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.Range(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[PulseRate]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.PulseRate(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Unit]"
                For i = 1 To 8
                    ' Unit and the four Speed lists are appended without CStr, so they are joined
                    ' by plain string concatenation.
                    mozi = mozi & EnvController.unit(DevNo, i)
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[DefaultPulse]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.DefaultPulse(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Speed1]"
                For i = 1 To 8
                    mozi = mozi & EnvController.Speed1(DevNo, i)
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Speed2]"
                For i = 1 To 8
                    mozi = mozi & EnvController.Speed2(DevNo, i)
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Speed3]"
                For i = 1 To 8
                    mozi = mozi & EnvController.Speed3(DevNo, i)
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Speed4]"
                For i = 1 To 8
                    mozi = mozi & EnvController.Speed4(DevNo, i)
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[RevDiv]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.RevDiv(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Resolution]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.Resolution(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[LsLev]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.LsLev(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[RevOrigin]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.RevOrigin(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                ' Single per-controller values sit between the 8-axis lists, so fields stay in a
                ' fixed order within the section.
                mozi = "--[Hosei]" & CStr(EnvController.Hosei(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[AnsMode]" & CStr(EnvController.AnsMode(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[StopTimeOut]" & CStr(EnvController.StopTimeOut(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[CmdTimeOut]" & CStr(EnvController.CmdTimeOut(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[Test_Str]" & CStr(EnvController.Test_Str(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[Check_Mode]" & CStr(EnvController.Check_Mode(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[Check_Str]" & CStr(EnvController.Check_Str(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[Pitch]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.Pitch(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Dist]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.Dist(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Turn]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.Turn(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[SetPos]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.SetPos(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Sync]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.Sync(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Trigger]" & CStr(EnvController.Trigger(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[IOsign]" & CStr(EnvController.IOsign(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[IOmode]" & CStr(EnvController.IOmode(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[ExePoint]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ExePoint(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[ExeCurrent]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ExeCurrent(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[ExeTurn]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ExeTurn(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[ExeDir]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ExeDir(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[ExeBit]" & CStr(EnvController.ExeBit(DevNo))
                PrintLine(hFile, mozi)
                mozi = "--[ExeIniPos]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ExeIniPos(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[ExeCPos]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ExeCPos(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Hokan]" & CStr(EnvController.Hokan(DevNo))
                PrintLine(hFile, mozi)
                ' Opens a second header for the same controller number. It is written only inside
                ' the EnvController test, so it always follows its own "[Controller]n" block
                ' directly.
                mozi = "[Controller2]" & CStr(DevNo)
                PrintLine(hFile, mozi)
                mozi = "--[ECC_ActorType]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ECC_ActorType(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[ECC_AxisHz]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ECC_AxisHz(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[ECC_AxisVolt]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.ECC_AxisVolt(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                ' A third header for the same controller, holding the FC911_Type list.
                mozi = "[Controller3]" & CStr(DevNo)
                PrintLine(hFile, mozi)
                mozi = "--[FC911_Type]"
                For i = 1 To 8
                    mozi = mozi & CStr(EnvController.FC911_Type(DevNo, i))
                    If i <> 8 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
            End If
        Next

        ' 制御 Exe
        For j = 1 To 3      ' コントローラプロセス数
            ' All three execution processes are written every time, with no enable test. Each has
            ' a count and two 32-entry comma lists.
            PrintLine(hFile, "[ExeProc]" & CStr(j))
            PrintLine(hFile, "--[Exe_Cnt]" & CStr(ExeProc(j).Exe_Cnt))
            mozi = "--[Exe_Tbl]"
            For i = 1 To 32
                mozi = mozi & CStr(ExeProc(j).Exe_Tbl(i))
                If i <> 32 Then mozi = mozi & ","
            Next
            PrintLine(hFile, mozi)
            mozi = "--[Exe_Wait]"
            For i = 1 To 32
                mozi = mozi & CStr(ExeProc(j).Exe_Wait(i))
                If i <> 32 Then mozi = mozi & ","
            Next
            PrintLine(hFile, mozi)
        Next

        ' 動作マーク
        PrintLine(hFile, "[Mark_Cnt]" & CStr(ExeMark.Mark_Cnt))
        ' The mark table and mark status are 32-entry comma lists, like the execution tables,
        ' under a single "[Mark_Cnt]" line.
        mozi = "[Mark_Tbl]"
        For i = 1 To 32
            mozi = mozi & CStr(ExeMark.Mark_Tbl(i))
            If i <> 32 Then mozi = mozi & ","
        Next
        PrintLine(hFile, mozi)
        mozi = "[Mark_Stat]"
        For i = 1 To 32
            mozi = mozi & CStr(ExeMark.Mark_Stat(i))
            If i <> 32 Then mozi = mozi & ","
        Next
        PrintLine(hFile, mozi)

        ' From here on, single settings are written one per line as tag plus value, with no "--"
        ' field prefix.
        PrintLine(hFile, "[OutputFormat]" & CStr(OutputFormat))
        PrintLine(hFile, "[OutputFile]" & CStr(OutputFile))

        ' メッセージモードの書き込み
        PrintLine(hFile, "[Mes_Mode]" & CStr(Mes_Mode))
        PrintLine(hFile, "[Mes_Cnt]" & CStr(Mes_Cnt))

        '24.09.27 Plan Save追加
        '---[Plan]---
        PrintLine(hFile, "[Plan]")
        ' Plan block: type and counts come first, then one indexed sub-section per MT and per axis
        ' entry.
        PrintLine(hFile, "[Plan.Type]" & CStr(Plan.type))
        PrintLine(hFile, "[Plan.MTsCount]" & CStr(Plan.MTsCount))
        ' The loop runs from 0 to count minus 1, so a count of 0 writes only the count line. With
        ' MTsCount 2, it writes "[Plan.MT]0" and "[Plan.MT]1", each followed by DevIx and EnvIx.
        For i = 0 To Plan.MTsCount - 1
            PrintLine(hFile, "[Plan.MT]" & CStr(i))
            PrintLine(hFile, "--[Plan.MT.DevIx]" & CStr(Plan.MT(i).DevIx))
            PrintLine(hFile, "--[Plan.MT.EnvIx]" & CStr(Plan.MT(i).EnvIx))
        Next
        PrintLine(hFile, "[Plan.AxesCount]" & CStr(Plan.AxesCount))
        For i = 0 To Plan.AxesCount - 1
            PrintLine(hFile, "[Plan.Axis]" & CStr(i))
            PrintLine(hFile, "--[Plan.Axis.DevIx]" & CStr(Plan.Axis(i).DevIx))
            PrintLine(hFile, "--[Plan.Axis.EnvIx]" & CStr(Plan.Axis(i).EnvIx))
            PrintLine(hFile, "--[Plan.Axis.AxisIx]" & CStr(Plan.Axis(i).AxisIx))
        Next
        PrintLine(hFile, "[Plan.ExcelFileName]" & CStr(Plan.ExcelFileName))
        PrintLine(hFile, "[Plan.CsvFileName]" & CStr(Plan.CsvFileName))

        ' A multi-line comment is split on CR LF so each line gets its own "[Plan.Comment]" line,
        ' e.g. "a" CR LF "b" gives two lines, "[Plan.Comment]a" and "[Plan.Comment]b". A comment
        ' with no CR LF is written as one line.
        tok = Split(Plan.Comment, vbCrLf)    ' [/n]毎にスライス
        For i = 0 To UBound(tok)
            PrintLine(hFile, "[Plan.Comment]" & tok(i))
        Next

        PrintLine(hFile, "[Plan.InstructionFileName]" & CStr(Plan.InstructionFileName))
        PrintLine(hFile, "[Plan.MultiSheet]" & CStr(Plan.MultiSheet))
        PrintLine(hFile, "[Plan.ReturnToStartPosition]" & CStr(Plan.ReturnToStartPosition))
        PrintLine(hFile, "[Plan.MarkDevice]" & CStr(Plan.MarkDevice))
        PrintLine(hFile, "[Plan.MarkString]" & CStr(Plan.MarkString))
        PrintLine(hFile, "[Plan.NoMarkString]" & CStr(Plan.NoMarkString))
        PrintLine(hFile, "[Plan.MarkRead]" & CStr(Plan.MarkRead))

        ' These flags sit after the Plan fields. Some are form-level variables and some are Plan
        ' members, but all use the same one-line format.
        PrintLine(hFile, "[PlanDispErrFlg]" & CStr(PlanDispErrFlg))
        PrintLine(hFile, "[PlanInstStartMsgFlg]" & CStr(PlanInstStartMsgFlg))
        PrintLine(hFile, "[Plan.ClearStartPosFlg]" & CStr(Plan.ClearStartPosFlg))
        PrintLine(hFile, "[PlanEndStrFlg]" & CStr(PlanEndStrFlg))
        PrintLine(hFile, "[PlanEndCellStr]" & CStr(PlanEndCellStr))

        ' Excel SG設定
        PrintLine(hFile, "[Excel_Close]" & CStr(Excel_Close))
        PrintLine(hFile, "[Excel_CloseMsg]" & CStr(Excel_CloseMsg))
        ' Text_SEPARATOR is appended as it is, without CStr, so its characters follow the tag
        ' exactly.
        PrintLine(hFile, "[Text_Separator]" & Text_SEPARATOR)      ' 27.11.08
        PrintLine(hFile, "[Text_SpaceNum]" & CStr(Text_SpaceNum))   ' 26.02.10 ADD スペーススルー測定関連

        ' 表示モード Excel表示（[Initialize]セクションから[Setting]セクションに移動)
        PrintLine(hFile, "[ExcelDisplayMode]" & CStr(ExcelDisplayMode))

        ' テスト計測終了後、原点へ戻る処理
        PrintLine(hFile, "[Return_Org]" & CStr(Return_Org))
        ' 計測時間を書き込む設定
        PrintLine(hFile, "[Time_Write]" & CStr(Time_Write))

        '測定タイプ 23.02.21
        PrintLine(hFile, "[KeisokuType]" & CStr(KeisokuType))

        '自動判定
        PrintLine(hFile, "[Auto_Test]" & CStr(Auto_Test))

        'ビープ音
        PrintLine(hFile, "[BeepSound]" & CStr(BeepSound))      '19.02.06

        PrintLine(hFile, "[Mes_MarkLink]" & CStr(Mes_MarkLink)) ' 計測と動作マークのリンク    20.01.13

        ' Display settings per enabled axis-control entry. Axis, Area and Dir each hold three
        ' values, indexes 0 to 2, joined by commas, e.g. "--[Axis]x,y,z".
        For i = 1 To 32         ' グラフィック
            If GraphicAxisCtl(i) = True Then
                mozi = "[GraphicAxisCtl]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[AxisCtlType]" & CStr(GraphicAxisCtl.AxisCtlType(i))
                PrintLine(hFile, mozi)
                mozi = "--[Axis]"
                For j = 0 To 2
                    mozi = mozi & CStr(GraphicAxisCtl.Axis(i, j))
                    If j <> 2 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Area]"
                For j = 0 To 2
                    mozi = mozi & CStr(GraphicAxisCtl.Area(i, j))
                    If j <> 2 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[Grid]" & CStr(GraphicAxisCtl.Grid(i))
                PrintLine(hFile, mozi)
                mozi = "--[Dir]"
                For j = 0 To 2
                    mozi = mozi & CStr(GraphicAxisCtl.AxisDir(i, j))
                    If j <> 2 Then mozi = mozi & ","
                Next
                PrintLine(hFile, mozi)
                mozi = "--[GridInterval]" & CStr(GraphicAxisCtl.GridInterval(i))
                PrintLine(hFile, mozi)
                mozi = "--[Snap]" & CStr(GraphicAxisCtl.Snap(i))
                PrintLine(hFile, mozi)
                mozi = "--[MemoryNum]" & CStr(GraphicAxisCtl.MemoryNum(i))
                PrintLine(hFile, mozi)
                mozi = "--[GridColor]" & CStr(GraphicAxisCtl.GridColor(i))
                PrintLine(hFile, mozi)
                mozi = "--[GridJikuColor]" & CStr(GraphicAxisCtl.GridJikuColor(i))
                PrintLine(hFile, mozi)
                mozi = "--[AreaBackColor]" & CStr(GraphicAxisCtl.AreaBackColor(i))
                PrintLine(hFile, mozi)
            End If
        Next


        '---[Global]---
        PrintLine(hFile, "[Dir_Flg]" & CStr(EnvModule.Dir_Flg))
        ' Global options from EnvModule and stdDefine, one tag per line. The format strings are
        ' appended without CStr.
        PrintLine(hFile, "[SpaceCell_Flg]" & CStr(EnvModule.SpaceCell_Flg))
        PrintLine(hFile, "[EndStr_Flg]" & CStr(EnvModule.EndStr_Flg))
        PrintLine(hFile, "[EndCell_Str]" & EnvModule.EndCell_Str)
        PrintLine(hFile, "[EndType]" & CStr(EnvModule.EndType))
        PrintLine(hFile, "[CurPos_Flg]" & CStr(EnvModule.CurPos_Flg))
        PrintLine(hFile, "[CurPos_Color]" & CStr(EnvModule.CurPos_Color))
        PrintLine(hFile, "[ExlClose]" & CStr(stdDefine.ExlClose))
        PrintLine(hFile, "[ExlCloseMsg]" & CStr(stdDefine.ExlCloseMsg))      ' 17.03.07
        PrintLine(hFile, "[Scroll_Flg]" & CStr(EnvModule.Scroll_Flg))
        PrintLine(hFile, "[WindowSize]" & CStr(EnvModule.WindowSize))
        PrintLine(hFile, "[WaitFormat]" & EnvModule.WaitFormat)
        PrintLine(hFile, "[CommFormat]" & EnvModule.CommFormat)     ' 19.07.13
        PrintLine(hFile, "[WaitUntilFormat]" & EnvModule.WaitUntilFormat)
        ' Of the ten wait-until entries, only those with a non-empty SendStr are written. Their
        ' fields use a "," prefix, and the entry index stays in the header so gaps between entries
        ' are preserved.
        For i = 0 To 9
            If stdDefine.WaitUntilTbl(i).SendStr <> "" Then
                PrintLine(hFile, "[WaitUntilTbl]" & CStr(i))
                PrintLine(hFile, ",[SendStr]" & stdDefine.WaitUntilTbl(i).SendStr)
                PrintLine(hFile, ",[RecvStr]" & stdDefine.WaitUntilTbl(i).RecvStr)
                PrintLine(hFile, ",[StartPosition]" & CStr(stdDefine.WaitUntilTbl(i).StartPosition))
                PrintLine(hFile, ",[GetLength]" & CStr(stdDefine.WaitUntilTbl(i).GetLength))
                PrintLine(hFile, ",[TimeOut]" & CStr(stdDefine.WaitUntilTbl(i).TimeOut))
            End If
        Next
        '---[InstSheets]---
        PrintLine(hFile, "[InstBook]" & stdDefine.InstBook)
        ' The instruction book comes first, then each of the 128 sheet slots whose Name is
        ' non-empty. A slot with an empty name writes nothing at all.
        For i = 0 To 127        '19.05.10 64->128 変更
            If stdDefine.InstSheet(i).Name <> "" Then
                PrintLine(hFile, "[InstSheet]" & CStr(i))
                PrintLine(hFile, ",[Name]" & stdDefine.InstSheet(i).Name)
                PrintLine(hFile, ",[Format]" & CStr(stdDefine.InstSheet(i).Format_Renamed))
                PrintLine(hFile, ",[DeviceNo]" & CStr(stdDefine.InstSheet(i).DeviceNo))
                PrintLine(hFile, ",[IOType]" & CStr(stdDefine.InstSheet(i).IOType))
                PrintLine(hFile, ",[ResultBook]" & stdDefine.InstSheet(i).ResultBook)
                PrintLine(hFile, ",[ResultSheet]" & stdDefine.InstSheet(i).ResultSheet)
                ' wucha records whether any of the sheet's 256 SelectTbl entries was written. It
                ' is reset for each sheet so one sheet's entries do not affect the next.
                wucha = False
                For j = 0 To 255
                    ' Only SelectTbl entries with a non-empty Range are written, under
                    ' ",[SelectTbl]j" with ",," field prefixes, one level deeper than the sheet's
                    ' own fields.
                    If stdDefine.InstSheet(i).SelectTbl(j).Range <> "" Then
                        wucha = True
                        PrintLine(hFile, ",[SelectTbl]" & CStr(j))
                        PrintLine(hFile, ",,[Range]" & stdDefine.InstSheet(i).SelectTbl(j).Range)
                        PrintLine(hFile, ",,[Color]" & CStr(stdDefine.InstSheet(i).SelectTbl(j).Color))
                        PrintLine(hFile, ",,[DeviceNo]" & CStr(stdDefine.InstSheet(i).SelectTbl(j).DeviceNo))
                        PrintLine(hFile, ",,[ResultBook]" & stdDefine.InstSheet(i).SelectTbl(j).ResultBook)
                        PrintLine(hFile, ",,[ResultSheet]" & stdDefine.InstSheet(i).SelectTbl(j).ResultSheet)
                        PrintLine(hFile, ",,[IOType]" & CStr(stdDefine.InstSheet(i).SelectTbl(j).IOType))
                    End If
                Next
                ' A sheet with no selection entries still gets an explicit ",[SelectTbl]None"
                ' line, so every sheet block contains at least one SelectTbl line.
                If wucha = False Then
                    PrintLine(hFile, ",[SelectTbl]None")
                End If
                ' Each sheet block ends with "[InstSheetEnd]", which separates its nested entries
                ' from the next sheet.
                PrintLine(hFile, "[InstSheetEnd]")
            End If
        Next
        '---[OutputTbl]---
        For i = 0 To 128
            ' Output table slots 0 to 128 are written when either Book or Sheet is non-empty, so
            ' an entry with only a sheet name is kept too.
            If stdDefine.OutputTbl(i).Book <> "" Or stdDefine.OutputTbl(i).Sheet <> "" Then
                PrintLine(hFile, "[OutputTbl]" & CStr(i))
                PrintLine(hFile, ",[Book]" & stdDefine.OutputTbl(i).Book)
                PrintLine(hFile, ",[Sheet]" & stdDefine.OutputTbl(i).Sheet)
            End If
        Next
        ' Second control section: the same enabled entries as "[Seigyo]n" above, carrying
        ' Rcv_Mode.
        For i = 1 To 32              ' 制御 Env
            If EnvSeigyo(i) = True Then
                mozi = "[Seigyo2]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[Rcv_Mode]" & CStr(EnvSeigyo.Rcv_Mode(i))
                PrintLine(hFile, mozi)
            End If
        Next
        ' Second measurement section: the same enabled entries as "[Keisoku]n", carrying read-end
        ' count, repeat type and write wait.
        For i = 1 To 32              ' 計測 Env
            If EnvKeisoku(i) = True Then
                mozi = "[Keisoku2]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[Read_End_Kaisu]" & CStr(EnvKeisoku.Read_End_Kaisu(i))
                PrintLine(hFile, mozi)
                mozi = "--[Repeat_Type]" & CStr(EnvKeisoku.Repeat_Type(i))
                PrintLine(hFile, mozi)
                mozi = "--[Write_Wait]" & CStr(EnvKeisoku.Write_Wait(i))
                PrintLine(hFile, mozi)
            End If
        Next
        For i = 1 To 32
            ' Only enabled external devices are written. The Enable line repeats the value that
            ' was just tested.
            If EnvExtDev(i) = True Then
                mozi = "[EnvExtDev]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[Enable]" & CStr(EnvExtDev(i))
                PrintLine(hFile, mozi)
            End If
        Next

        ' BeepSound is written again here, so the file holds the same value under two
        ' "[BeepSound]" lines.
        PrintLine(hFile, "[BeepSound]" & CStr(BeepSound))     ' 19.02.06

        ' RS-232C
        For i = 1 To 8
            ' Reuses the port flags from the first pass, so each serial port written above gets a
            ' matching "[RS232C2]n" section with its BinDlmVal.
            If WrBufRS_PortIsOpen(i) = True Then
                mozi = "[RS232C2]" & CStr(i)
                PrintLine(hFile, mozi)
                mozi = "--[BinDlmVal]" & CStr(RSobj(i).BinDlmVal)
                PrintLine(hFile, mozi)
            End If
        Next

        ' Normal end: closes the file and leaves before the error handler, which would otherwise
        ' run and show a message.
        FileClose(hFile)
        Exit Sub

' Reached only through On Error. The file already holds every line written before the failure.
ErrExit:
        ' Language picks the message source: True shows the built-in Japanese text, which says
        ' saving the settings file failed, and False uses the resource string. Both append the
        ' method name, error number and description.
        If [Language] = True Then
            MsgBox("設定ファイルの保存でエラーが発生しました。" & vbCrLf & vbCrLf & "(WriteSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.Resources.str1059 & vbCrLf & vbCrLf & "(WriteSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)

        End If
        ' Closes the handle opened above, so the partly written file is not left open after the
        ' error.
        FileClose(hFile)

    End Sub

End Class
