' Wraps a System.IO.Ports.SerialPort that the caller supplies through RSobj. Most port settings
' are exposed as properties that change only while the port is closed. Open, close, write and read
' calls report failure through IO_Error and, when Msg_Show is set, through a message box. Reads
' and writes run in one of two modes chosen by IO_InputMode. In mode 0 they carry text framed by
' Delimiter. Any other mode sends hex text as bytes and returns received bytes as hex text framed
' by the byte in BinDlmVal. SGIORead keeps unconsumed data between calls and polls in a loop,
' using a WinForms timer that flags when TimeOut has elapsed.
Option Strict Off
Option Explicit On

Imports System.IO.Ports

Public Class SGRS232C
    ''' <summary>
    ''' RSPort is assigned only by the RSobj setter, so RSobj must be set before any property or
    ''' method that touches the port is used.
    ''' </summary>
    Private RSPort As SerialPort
    Private d_BaudRate As Integer
    Private d_BreakState As Boolean
    Private d_DataBits As Integer
    Private d_DiscardNull As Boolean
    Private d_DtrEnable As Boolean
    Private d_Handshake As System.IO.Ports.Handshake
    Private d_NewLine As String
    Private d_Parity As System.IO.Ports.Parity
    Private d_ParityReplace As Byte
    Private d_PortName As String
    Private d_ReadBufferSize As Integer
    Private d_ReadTimeout As Integer
    Private d_ReceiveBytesThreshold As Integer
    Private d_RtsEnable As Boolean
    Private d_StopBits As System.IO.Ports.StopBits
    Private d_WriteBufferSize As Integer
    Private d_WriteTimeout As Integer

    Private d_Delimiter As String
    Private d_TimeOut As Integer
    Private d_BinDlm As String
    Private d_BinDlmVal As Byte

    Private IO_d_WrtAddDelimiter As Boolean
    Private IO_d_Read_DoEvents As Boolean
    Private IO_d_Read_Stop As Boolean
    Private IO_d_Open_State As Boolean
    Private IO_d_Error As Integer
    Private IO_d_Busy As Boolean
    Private IO_d_InputMode As Integer

    Public Msg_Show As Boolean
    ''' <summary>
    ''' A WinForms timer raises Tick through the UI message loop, so Timer_Flag turns true only
    ''' while that loop runs, for example during the DoEvents calls in SGIORead.
    ''' </summary>
    Private WithEvents TimerTrack As New System.Windows.Forms.Timer
    Private Timer_Flag As Boolean

    Public Sub New()
        If RSPort IsNot Nothing Then RSPort.PortName = "COM1"

        ' By default reads and writes are framed by CR LF, and a read times out after ten seconds
        ' (see Start_Timer).
        Delimiter = vbCrLf
        TimeOut = 10
        ' The port's defaults, which NullDiscard, ParityReplace and RThreshold start from: False,
        ' "?" and 1.
        d_ParityReplace = 63
        d_ReceiveBytesThreshold = 1

        ' By default text writes append Delimiter, reads yield to the UI on each pass, and mode 0
        ' (text) is used.
        IO_d_WrtAddDelimiter = True
        IO_d_Read_DoEvents = True
        IO_d_Read_Stop = False
        IO_d_Open_State = False
        IO_d_Error = 0
        IO_d_Busy = False
        IO_d_InputMode = 0

        Msg_Show = True

        TimerTrack.Enabled = False
    End Sub

    ''' <summary>
    ''' The property is typed as Object, so under Option Strict Off the value is converted to
    ''' SerialPort late; a value of any other type fails at this assignment.
    ''' </summary>
    Public Property RSobj() As Object
        Get
            RSobj = RSPort
        End Get

        Set(ByVal value As Object)
            RSPort = value
        End Set
    End Property

    ''' <summary>
    ''' When the name contains COM anywhere, the getter converts everything after the first three
    ''' characters. "COM3" has length 4, so Mid from position 4 for 1 gives "3" and then 3, and
    ''' "COM12" gives 12. A name without COM, or just "COM", gives 0. The setter ignores values of 0
    ''' or less, and any change while the port is open.
    ''' </summary>
    Public Property CommPort() As Integer
        Get
            Dim Comm As Integer
            Dim Commstr As String
            Dim Sp_Pos As Integer
            Dim Str_Len As Integer
            Str_Len = Len(RSPort.PortName)
            Sp_Pos = InStr(UCase(RSPort.PortName), "COM")
            If Sp_Pos <> 0 And Str_Len > 3 Then
                Commstr = Mid(RSPort.PortName, 4, Str_Len - 3)
                Comm = CInt(Commstr)
            Else
                Comm = 0
            End If
            CommPort = Comm
        End Get

        Set(ByVal value As Integer)
            If value > 0 And Not RSPort.IsOpen Then
                RSPort.PortName = "COM" & value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The line settings from here on share one rule: a set made while the port is open is silently
    ''' dropped, and reads pass straight through to the port.
    ''' </summary>
    Public Property DTREnable() As Boolean
        Get
            DTREnable = RSPort.DtrEnable
        End Get
        Set(ByVal value As Boolean)
            If Not RSPort.IsOpen Then
                RSPort.DtrEnable = value
            End If
        End Set
    End Property
    Public Property EOFEnable() As Boolean
        Get
            EOFEnable = False
        End Get
        Set(ByVal value As Boolean)
            If Not RSPort.IsOpen Then
            End If
        End Set
    End Property

    Public Property Handshaking() As System.IO.Ports.Handshake
        Get
            Handshaking = RSPort.Handshake
        End Get
        Set(ByVal value As System.IO.Ports.Handshake)
            If Not RSPort.IsOpen Then
                RSPort.Handshake = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Negative sizes are dropped, as are sets made while the port is open.
    ''' </summary>
    Public Property InBufferSize() As Integer
        Get
            InBufferSize = RSPort.ReadBufferSize
        End Get
        Set(ByVal value As Integer)
            If value >= 0 And Not RSPort.IsOpen Then
                RSPort.ReadBufferSize = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept in d_DiscardNull and handed to the port only when it changes: Mono's SerialPort has no
    ''' DiscardNull (reading or setting it throws). ParityReplace and RThreshold are kept the same
    ''' way, for the same reason.
    ''' </summary>
    Public Property NullDiscard() As Boolean
        Get
            NullDiscard = d_DiscardNull
        End Get
        Set(ByVal value As Boolean)
            If Not RSPort.IsOpen And value <> d_DiscardNull Then
                RSPort.DiscardNull = value
                d_DiscardNull = value
            End If
        End Set
    End Property

    Public Property OutBufferSize() As Integer
        Get
            OutBufferSize = RSPort.WriteBufferSize
        End Get
        Set(ByVal value As Integer)
            If value >= 0 And Not RSPort.IsOpen Then
                RSPort.WriteBufferSize = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as a Byte but exposed as a String, so under Option Strict Off both
    ''' directions convert implicitly. The comparison with d_ParityReplace decides whether the port
    ''' is touched at all.
    ''' </summary>
    Public Property ParityReplace() As String
        Get
            ParityReplace = d_ParityReplace

        End Get
        Set(ByVal value As String)
            If Not RSPort.IsOpen And value <> d_ParityReplace Then
                RSPort.ParityReplace = value
                d_ParityReplace = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The stored value, and the port's threshold, change only while the stored value is 0 and the
    ''' new value isn't negative; the constructor starts it at 1.
    ''' </summary>
    Public Property RThreshold() As Integer
        Get
            RThreshold = d_ReceiveBytesThreshold
        End Get
        Set(ByVal value As Integer)
            If value >= 0 And d_ReceiveBytesThreshold = 0 Then
                RSPort.ReceivedBytesThreshold = value
                d_ReceiveBytesThreshold = value
            End If
        End Set
    End Property

    Public Property RTSEnable() As Boolean
        Get
            RTSEnable = RSPort.RtsEnable
        End Get
        Set(ByVal value As Boolean)
            If Not RSPort.IsOpen Then
                RSPort.RtsEnable = value
            End If
        End Set
    End Property

    Public Property Baudrate() As Integer
        Get
            Baudrate = RSPort.BaudRate
        End Get
        Set(ByVal Value As Integer)
            If Not RSPort.IsOpen Then
                RSPort.BaudRate = Value
            End If
        End Set
    End Property

    Public Property Parity() As System.IO.Ports.Parity
        Get
            Parity = RSPort.Parity
        End Get
        Set(ByVal Value As System.IO.Ports.Parity)
            If Not RSPort.IsOpen Then
                RSPort.Parity = Value
            End If
        End Set
    End Property

    Public Property DataBit() As Integer
        Get
            DataBit = RSPort.DataBits
        End Get
        Set(ByVal Value As Integer)
            If Not RSPort.IsOpen Then
                RSPort.DataBits = Value
            End If
        End Set
    End Property

    Public Property StopBit() As System.IO.Ports.StopBits
        Get
            StopBit = RSPort.StopBits
        End Get
        Set(ByVal Value As System.IO.Ports.StopBits)
            If Not RSPort.IsOpen Then
                RSPort.StopBits = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Delimiter is used only in text mode (IO_InputMode 0). SGIOWrite appends it and SGIORead
    ''' searches for it; an empty value turns off delimiter framing in reads.
    ''' </summary>
    Public Property Delimiter() As String
        Get
            Delimiter = d_Delimiter
        End Get
        Set(ByVal value As String)
            d_Delimiter = value
        End Set
    End Property

    ''' <summary>
    ''' Values outside 0 to 600 are dropped and the old value stays. The value counts seconds:
    ''' Start_Timer receives TimeOut * 10 and multiplies by 100, so 10 becomes 10000 ms. A value of
    ''' 0 lets a text read wait with no time limit.
    ''' </summary>
    Public Property TimeOut() As Integer
        Get
            TimeOut = d_TimeOut
        End Get
        Set(ByVal value As Integer)
            If value >= 0 And value <= 600 Then d_TimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' Only whether BinDlm is empty matters. A non-empty BinDlm turns on framing by the BinDlmVal
    ''' byte in binary reads and changes what a binary timeout returns.
    ''' </summary>
    Public Property BinDlm() As String
        Get
            BinDlm = d_BinDlm
        End Get
        Set(ByVal value As String)
            d_BinDlm = value
        End Set
    End Property

    Public Property BinDlmVal() As Byte
        Get
            BinDlmVal = d_BinDlmVal
        End Get
        Set(ByVal value As Byte)
            d_BinDlmVal = value
        End Set
    End Property

    Public ReadOnly Property PortOpen() As Boolean
        Get
            If RSPort.IsOpen Then
                PortOpen = True
            Else
                PortOpen = False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns whatever the port has buffered, with no framing, or Nothing while the port is
    ''' closed; the data SGIORead keeps between calls is left untouched.
    ''' </summary>
    Public ReadOnly Property Input() As String
        Get
            If RSPort.IsOpen = True Then
                Input = RSPort.ReadExisting()
            Else
                Input = Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Sends the string as is, with no Delimiter and no hex conversion, and does nothing while the
    ''' port is closed.
    ''' </summary>
    Public WriteOnly Property Output() As String
        Set(ByVal value As String)
            If RSPort.IsOpen = True Then
                RSPort.Write(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The I/O flags below are read by the I/O methods. IO_Error holds the last method's code: 0
    ''' success, -1 open, -2 close, -3 write, -4 read or timeout.
    ''' </summary>
    Public Property IO_WrtAddDelimiter() As Boolean
        Get
            IO_WrtAddDelimiter = IO_d_WrtAddDelimiter
        End Get
        Set(ByVal Value As Boolean)
            IO_d_WrtAddDelimiter = Value
        End Set
    End Property

    Public Property IO_Read_DoEvents() As Boolean
        Get
            IO_Read_DoEvents = IO_d_Read_DoEvents
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_DoEvents = Value
        End Set
    End Property

    Public Property IO_Read_Stop() As Boolean
        Get
            IO_Read_Stop = IO_d_Read_Stop
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_Stop = Value
        End Set
    End Property

    Public Property IO_Open_State() As Boolean
        Get
            IO_Open_State = IO_d_Open_State
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Open_State = Value
        End Set
    End Property

    Public Property IO_Error() As Integer
        Get
            IO_Error = IO_d_Error
        End Get
        Set(ByVal Value As Integer)
            IO_d_Error = Value
        End Set
    End Property

    Public Property IO_Busy() As Boolean
        Get
            IO_Busy = IO_d_Busy
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Busy = Value
        End Set
    End Property

    Public Property IO_InputMode() As Integer
        Get
            IO_InputMode = IO_d_InputMode
        End Get
        Set(ByVal Value As Integer)
            IO_d_InputMode = Value
        End Set
    End Property

    ''' <summary>
    ''' IO_Open_State changes only on success; any exception from Open is caught at IO_ER, which
    ''' sets -1.
    ''' </summary>
    Public Function SGIOOpen() As Boolean
        On Error GoTo IO_ER
        IO_Error = 0
        RSPort.Open()
        IO_Open_State = True
        SGIOOpen = True
        Exit Function

IO_ER:
        IO_Error = -1
        If Msg_Show = True Then
            MessageBox.Show("Error occured in SGIOOpen(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        SGIOOpen = False
    End Function

    Public Function SGIOClose() As Boolean

        On Error GoTo IO_ER

        IO_Error = 0
        RSPort.Close()
        IO_Open_State = False
        SGIOClose = True
        Exit Function

IO_ER:
        IO_Error = -2
        If Msg_Show = True Then
            MessageBox.Show("Error occured in SGIOClose(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        SGIOClose = False
    End Function

    Public Function SGIOWrite(ByVal Wcmd As Object) As Boolean
        Dim Delmtr As String
        Dim BinTbl() As Byte

        On Error GoTo IO_ER

        IO_Error = 0

        ' Text mode sends Wcmd as a string, with Delimiter concatenated when IO_WrtAddDelimiter is
        ' set.
        If IO_InputMode = 0 Then
            Delmtr = Delimiter
            If IO_WrtAddDelimiter = True Then
                RSPort.Write(Wcmd + Delmtr)
            Else
                RSPort.Write(Wcmd)
            End If
        Else
            ' Other modes treat Wcmd as hex digits. "0A1" is padded to "0A10" and sent as the two
            ' bytes 0x0A and 0x10. An empty string sends a single zero byte from the one-element
            ' array.
            If Wcmd = "" Then
                ReDim BinTbl(0)
            Else
                BinTbl = TextToBinary(Wcmd)
            End If
            RSPort.Write(BinTbl, 0, BinTbl.Length)
        End If

        SGIOWrite = True
        Exit Function

IO_ER:
        IO_Error = -3

        If Msg_Show = True Then
            MessageBox.Show("Error occured in SGIOWrite(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        SGIOWrite = False
    End Function

    Public Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean
        Dim Delmtr As String
        Dim Pos As Long
        Dim ReadNum As Integer
        Dim BinTbl1() As Byte
        Dim ReadData As Object
        Dim ReadData2() As Byte
        Dim ReadLen As Short
        Dim BuffLen As Short
        Dim i, Topos As Short
        Dim BinWork As Short
        ' TempStr, BinPos and BinTable are Static, so each instance keeps any data received after
        ' a completed frame and hands it out on the next call before reading more.
        Static TempStr As Object
        Static BinPos As Short
        Dim Timeout_Ctrl As Boolean
        Dim BinTemp() As Byte
        Static BinTable() As Byte = New Byte() {}


        On Error GoTo IO_ER

        IO_Busy = True
        IO_Error = 0
        Timeout_Ctrl = False

        If IO_InputMode = 0 Then
            Delmtr = Delimiter

            ' The timer restarts on every call. With TimeOut 0 the timeout check is skipped, so
            ' only a delimiter, Rnum or IO_Read_Stop ends a text read.
            Start_Timer(TimeOut * 10)

            ' Leftover data is checked first, so a frame already received returns without reading
            ' the port.
            If Len(TempStr) <> 0 Then GoTo Rd_Chk

Rd_Txt:
            If IO_Read_DoEvents = True Then
                System.Windows.Forms.Application.DoEvents()
            End If
            ReadData = ""
            ' Mono's ReadExisting waits for data when none has come; asked only when some has.
            If RSPort.BytesToRead > 0 Then ReadData = RSPort.ReadExisting()
            If ReadData <> "" Then
                TempStr = TempStr + ReadData
                ReadData = ""
            Else
                ' IO_Read_Stop is checked only on a pass that brought nothing new; this return
                ' leaves TempStr intact for a later call.
                If IO_Read_Stop = True Then
                    IO_Busy = False
                    Stop_Timer()
                    Return False
                End If
            End If

Rd_Chk:
            If Delmtr <> "" Then
                ' Take Delimiter vbCrLf and TempStr "OK" CR LF "NEXT", 8 characters in all. Pos is
                ' 3, and Rcmd takes 3 - 1 + 2 = 4 characters, ending with the delimiter. ReadNum
                ' is then 4, which keeps "NEXT" for the next call.
                Pos = InStr(1, TempStr, Delmtr)
                If Pos <> 0 Then
                    Rcmd = Mid(TempStr, 1, Pos - 1 + Len(Delmtr))
                    ReadNum = Len(TempStr) - Len(Rcmd)
                    If ReadNum >= 1 Then
                        TempStr = Mid(TempStr, Len(Rcmd) + 1, ReadNum)
                    Else
                        TempStr = ""
                    End If
                    GoTo RD_Complete
                End If
            End If

            ' When no delimiter matches and Rnum is set, all gathered text is returned once at
            ' least Rnum characters are held, so the result can be longer than Rnum.
            If Rnum <> 0 Then
                If Len(TempStr) >= Rnum Then
                    Rcmd = TempStr
                    TempStr = ""
                    GoTo RD_Complete
                End If
            End If

            If TimeOut <> 0 Then
                If Check_Timer() = True Then
                    Stop_Timer()
                    Timeout_Ctrl = True
                End If

                If Timeout_Ctrl = True Then
                    If Msg_Show = True Then
                        MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                    ' On timeout the held text is handed out and cleared. This counts as success
                    ' only when Delimiter is empty and some text arrived; otherwise IO_Error
                    ' becomes -4 and the call returns False.
                    Rcmd = TempStr
                    TempStr = ""

                    If Delmtr = "" Then
                        If Rcmd <> "" Then
                            GoTo RD_Complete
                        Else
                            IO_Busy = False
                            IO_Error = -4
                            Return False
                        End If
                    Else
                        IO_Busy = False
                        IO_Error = -4
                        Return False
                    End If
                End If
            End If

            GoTo Rd_Txt

        Else
            ' Binary mode covers any IO_InputMode other than 0. BinPos counts the bytes held in
            ' BinTable from earlier passes and calls.
            Start_Timer(TimeOut * 10)

            If BinPos <> 0 Then GoTo Rd_Dlm

Rd_Bin:
            If IO_Read_DoEvents = True Then
                System.Windows.Forms.Application.DoEvents()
            End If

            ' The array is sized to what the port holds now. With nothing waiting, ReDim to -1
            ' gives an empty array and Read is asked for zero bytes.
            ReDim ReadData2(RSPort.BytesToRead - 1)

            RSPort.Read(ReadData2, 0, ReadData2.GetLength(0))

            If ReadData2.GetLength(0) <> 0 Then
                ReadLen = ReadData2.GetLength(0)
                ' New bytes are appended after the BinPos bytes already held, and BinPos becomes
                ' the new total.
                BuffLen = BinPos + ReadLen

                ReDim Preserve BinTable(BuffLen - 1)

                BinWork = 0
                For i = BinPos To BuffLen - 1

                    BinTable(i) = ReadData2(BinWork)
                    BinWork = BinWork + 1
                Next

                BinPos = BuffLen
                ReDim ReadData2(0)
            Else
                If IO_Read_Stop = True Then
                    IO_Busy = False
                    Stop_Timer()
                    Return False
                End If
            End If

Rd_Dlm:
            If BinPos <> 0 Then
                If BinDlm <> "" Then
                    ' Take BinDlmVal 0x0D and BinTable 02 41 0D 05. Pos 2 matches, and Rcmd
                    ' becomes "02410D", including the delimiter byte. Topos is 3 - 2 = 1, so the
                    ' single byte 05 moves to a new BinTable and BinPos becomes 1.
                    For Pos = 0 To UBound(BinTable)
                        If BinTable(Pos) = BinDlmVal Then
                            ReDim BinTbl1(Pos)
                            For i = 0 To Pos
                                BinTbl1(i) = BinTable(i)
                            Next
                            Rcmd = BinaryToText(BinTbl1)

                            Topos = UBound(BinTable) - Pos
                            If Topos >= 1 Then
                                ReDim BinTemp(Topos - 1)
                                BinWork = 0

                                For i = Pos + 1 To UBound(BinTable)
                                    BinTemp(BinWork) = BinTable(i)
                                    BinWork = BinWork + 1
                                Next
                                BinTable = BinTemp
                                BinPos = BinTable.GetLength(0)
                            Else
                                ' The one-element array left here does no harm: BinPos 0 skips the
                                ' scan, and the next append fills from index 0.
                                ReDim BinTable(0)
                                BinPos = 0
                            End If
                            GoTo RD_Complete2
                        End If
                    Next
                End If
            End If

            If TimeOut <> 0 Then
                If Check_Timer() = True Then
                    Stop_Timer()
                    Timeout_Ctrl = True
                End If

                If Timeout_Ctrl = True Then
                    ' When BinDlm is set, a timeout returns the held bytes as hex but reports
                    ' failure with -4. Without BinDlm, a timeout is how a binary read ends, and it
                    ' succeeds even with an empty result. With TimeOut 0, only IO_Read_Stop ends
                    ' the loop.
                    If BinDlm <> "" Then
                        If Msg_Show = True Then
                            MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If

                        If BinPos <> 0 Then
                            Rcmd = BinaryToText(BinTable)
                        Else
                            Rcmd = ""
                        End If

                        ReDim BinTable(0)
                        BinPos = 0

                        IO_Busy = False
                        IO_Error = -4
                        Return False
                    End If

                    If BinPos <> 0 Then
                        Rcmd = BinaryToText(BinTable)
                    Else
                        Rcmd = ""
                    End If
                    ReDim BinTable(0)
                    BinPos = 0
                    GoTo RD_Complete2
                End If
            End If

            GoTo Rd_Bin

        End If

RD_Complete:

        IO_Busy = False
        Stop_Timer()

        ' Both completion paths return False when IO_Read_Stop is set, even though Rcmd already
        ' holds the frame and it has been removed from the kept data.
        If IO_Read_Stop = True Then
            Return False
        End If

        SGIORead = True
        Exit Function

RD_Complete2:

        IO_Busy = False
        Stop_Timer()

        If IO_Read_Stop = True Then
            Return False
        End If

        SGIORead = True
        Exit Function

' Exceptions share code -4 with timeouts, so IO_Error alone doesn't tell them apart.
IO_ER:
        Stop_Timer()
        IO_Busy = False
        IO_Error = -4

        If Msg_Show = True Then
            MessageBox.Show("Error occured in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        SGIORead = False
    End Function

    ''' <summary>
    ''' Interval counts tenths of a second. Clearing the flag first keeps a tick from an earlier
    ''' read from ending this one at once.
    ''' </summary>
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False
        ' The largest TimeOut, 600, gives 600 * 10 * 100 = 600000 ms. 0 leaves the timer off.
        If Interval <= 0 Then Return
        TimerTrack.Interval = CInt(Interval * 100)
        TimerTrack.Enabled = True
    End Sub
    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub
    Private Function Check_Timer() As Boolean
        Check_Timer = Timer_Flag
    End Function
    ''' <summary>
    ''' This handler only sets the flag; the timer keeps ticking until Stop_Timer, and SGIORead
    ''' polls the flag through Check_Timer.
    ''' </summary>
    Private Sub TimerTrack_Tick(ByVal Sender As Object, ByVal e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub

    ''' <summary>
    ''' Each pair of hex digits becomes one byte, and odd-length text gets a trailing "0"; "FF01"
    ''' gives 255 and 1. Txt is ByRef, so the padding also reaches the variable passed in.
    ''' </summary>
    Private Function TextToBinary(ByRef Txt As Object) As Byte()

        Dim WkVar As Short
        Dim wVar As Short
        Dim wLen As Short
        Dim wPos As Short
        Dim wTxt As String
        Dim wBin() As Byte
        Dim wCnt As Short

        If Len(Txt) Mod 2 <> 0 Then
            Txt = Txt & "0"
        End If

        wPos = 1
        WkVar = 0
        wLen = CShort(Len(Txt) / 2)
        ReDim wBin(wLen - 1)
        For wCnt = 1 To wLen
            wTxt = Mid(Txt, wPos, 2)
            wVar = Val("&H" + wTxt)
            wBin(WkVar) = CByte(wVar)
            wPos = wPos + 2
            WkVar = WkVar + 1
        Next

        TextToBinary = CType(wBin, Byte())

    End Function

    ''' <summary>
    ''' Writes two uppercase hex digits per byte, zero-padded, so the bytes 10 and 255 give "0AFF".
    ''' </summary>
    Private Function BinaryToText(ByRef BinTbl() As Byte) As Object

        Dim wWk As String
        Dim wVar As Short
        Dim wWk1 As String
        Dim wTxt As String

        wTxt = ""
        For wVar = 0 To UBound(BinTbl)
            wWk1 = Hex(BinTbl(wVar))
            If Len(wWk1) = 1 Then
                wWk = "0" + UCase(wWk1)
            Else
                wWk = UCase(wWk1)
            End If
            wTxt = wTxt + wWk
        Next
        BinaryToText = CType(wTxt, Object)

    End Function
End Class
