' Wraps one GPIB instrument, reached through the NI-488.2 Device class, behind open, write, read
' and close calls that return a Boolean and leave IO_Error at 0 on success or at -1, -2, -3 or -4
' for a failed open, close, write or read. SGIOOpen must run first, since it creates the Device
' the other calls use, and SGIOClose disposes that Device and sets it to Nothing. A failed open,
' write or read goes through GPIBCleanup, which can show the driver's status and error code and
' then resets the device. Msg_Show decides whether any message box appears.
Imports NationalInstruments.NI4882
Imports Microsoft.VisualBasic
Public Class SGGPIB

#Region "Internal Variables"
    ''' <summary>
    ''' Read only in GPIBCleanup, for the driver's ibsta and iberr values after a failure.
    ''' </summary>
    Dim NIGP As New LangInt
    ''' <summary>
    ''' Nothing until SGIOOpen creates it and again after SGIOClose; SGIOWrite and SGIORead use it
    ''' directly, so a call while it is Nothing lands in their error handlers.
    ''' </summary>
    Private NIGPIB As NationalInstruments.NI4882.Device
    ''' <summary>
    ''' Supplies the timeout constants and the END and TIMO status bits tested in SGIORead.
    ''' </summary>
    Dim GPCONST As New GpibConstants
    ''' <summary>
    ''' Start_Timer, Stop_Timer and Check_Timer drive this timer; its Tick only sets Timer_Flag,
    ''' which Start_Timer clears.
    ''' </summary>
    Dim WithEvents TimerTrack As New System.Windows.Forms.Timer

    Dim Timer_Flag As Boolean
#End Region

#Region "Member Variables"
    ''' <summary>
    ''' Primary address; the setter ignores values outside 0 to 30 and keeps the previous one, and
    ''' Address2 does the same for the secondary address.
    ''' </summary>
    Dim d_Address As Integer = 8
    Dim d_Index As Integer = 0
    Dim d_Address2 As Integer = 0
    Dim d_EOI As Boolean = False
    Dim d_EOS As Integer = 0
    Dim d_Delimiter As String = vbCrLf
    ''' <summary>
    ''' Starts at the driver's 300 ms constant; the setter accepts 0 up to GPCONST.T1000s, and
    ''' SGIOOpen casts the value to TimeoutValue when it builds the Device.
    ''' </summary>
    Dim d_TimeOut As Integer = GPCONST.T300ms
    ''' <summary>
    ''' Set to the Device handle by SGIOOpen and back to 0 by SGIOClose; Descriptor returns it.
    ''' </summary>
    Dim d_ud As Integer = 0               '装置記述子を格納する。

    Dim IO_d_WrtAddDelimiter As Boolean = True
    Dim IO_d_Read_DoEvents As Boolean = True
    ''' <summary>
    ''' SGIORead checks it on every pass and returns False once it is set; nothing here clears it,
    ''' so the caller must reset it before the next read or that read stops on its first pass.
    ''' </summary>
    Dim IO_d_Read_Stop As Boolean = False
    Dim IO_d_Open_State As Boolean = False

    Dim IO_d_Error As Integer = 0           '0はエラーなし
    Dim IO_d_Busy As Boolean = False
#End Region

#Region "Properties"
    ''' <summary>
    ''' When False, no message box is shown; IO_Error and the return values are set the same way.
    ''' </summary>
    Public Msg_Show As Boolean = True

    Public Sub New()
        TimerTrack.Enabled = False
    End Sub

    Public Property Address() As Integer
        Get
            Return d_Address
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value <= 30 Then
                d_Address = Value
            End If
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return d_Index
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 Then
                d_Index = Value
            End If
        End Set
    End Property

    Public Property Address2() As Integer
        Get
            Return d_Address2
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value <= 30 Then
                d_Address2 = Value
            End If
        End Set
    End Property

    Public Property EOI() As Boolean      ' GPIBの終了条件の指定の設定を行う
        Get
            Return d_EOI
        End Get
        Set(ByVal Value As Boolean)
            d_EOI = Value
        End Set
    End Property

    Public Property EOS() As Integer      'GPIBの終了条件の指定を行う
        Get
            Return d_EOS
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 Then
                d_EOS = Value
            End If
        End Set
    End Property

    Public Property Delimiter() As String        'デリミタ文字の取得設定を行う
        Get
            Return d_Delimiter
        End Get
        Set(ByVal Value As String)
            d_Delimiter = Value
        End Set
    End Property

    Public Property TimeOut() As Integer       'タイムアウトの設定を行う
        Get
            Return d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value <= GPCONST.T1000s Then
                d_TimeOut = Value
            End If
        End Set
    End Property

    Public ReadOnly Property Descriptor() As Integer       'GPIB装置記述子を格納する。
        Get
            Return d_ud
        End Get
    End Property

    Public Property IO_WrtAddDelimiter() As Boolean            '書き込み時のデリミタの自動付加の取得設定を行う
        Get
            Return IO_d_WrtAddDelimiter
        End Get
        Set(ByVal Value As Boolean)
            IO_d_WrtAddDelimiter = Value
        End Set
    End Property

    Public Property IO_Read_DoEvents() As Boolean               'Doevents文の実行の取得設定を行う
        Get
            Return IO_d_Read_DoEvents
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_DoEvents = Value
        End Set
    End Property

    Public Property IO_Read_Stop() As Boolean                   'RWS関数実行中の停止の取得設定を行う
        Get
            Return IO_d_Read_Stop
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_Stop = Value
        End Set
    End Property

    Public Property IO_Open_State() As Boolean                      '装置のオープンの状態を取得または設定する
        Get
            Return IO_d_Open_State
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Open_State = Value
        End Set
    End Property

    Public Property IO_Error() As Integer                          '関数実行結果の取得および設定を行う
        Get
            Return IO_d_Error
        End Get
        Set(ByVal Value As Integer)
            IO_d_Error = Value
        End Set
    End Property


    Public Property IO_Busy() As Boolean                            'RWS関数の状態を取得または設定する
        Get
            Return IO_d_Busy
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Busy = Value
        End Set
    End Property

    Public ReadOnly Property NI_GPIB() As NationalInstruments.NI4882.Device
        Get
            If NIGPIB Is Nothing Then
                Return Nothing
            Else
                Return NIGPIB
            End If
        End Get
    End Property

#End Region

#Region "Methods"
    ''' <summary>
    ''' An existing Device is reused, so new Address, Address2 or TimeOut values apply only after
    ''' SGIOClose has set it to Nothing; board index 0 is fixed. Clear is sent to the instrument
    ''' before the object is marked open, and the Return True keeps the success path out of L0.
    ''' </summary>
    Public Function SGIOOpen() As Boolean             'オブジェクトの初期化
        On Error GoTo L0
        IO_Error = 0
        If NIGPIB Is Nothing Then
            NIGPIB = New Device(0, CType(d_Address, Byte), CType(d_Address2, Byte), CType(d_TimeOut, TimeoutValue))
        End If
        d_ud = NIGPIB.Handle
        NIGPIB.Clear()
        IO_Open_State = True
        Return True
L0:
        IO_Error = -1
        IO_Open_State = False
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIOOpen(GPIB) !", "GPIB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        GPIBCleanup("Unable to open device")
        Return False
    End Function

    ''' <summary>
    ''' Called before any open, NIGPIB is Nothing, so GoToLocal jumps to L0 and the call reports -2.
    ''' </summary>
    Public Function SGIOClose() As Boolean                  'オブジェクトの解放
        On Error GoTo L0
        NIGPIB.GoToLocal()
        d_ud = 0
        IO_Error = 0
        NIGPIB.Dispose()
        IO_Open_State = False
        NIGPIB = Nothing

        Return True

L0:
        IO_Error = -2
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIOClose(GPIB) !", "GPIB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Even on failure the Device is disposed and dropped, so the next SGIOOpen builds a new
        ' one.
        If Not NIGPIB Is Nothing Then NIGPIB.Dispose()
        IO_Open_State = False
        NIGPIB = Nothing
        Return False
    End Function

    ''' <summary>
    ''' With a String command the + joins text, so "*IDN?" goes out as "*IDN?" &amp; vbCrLf under
    ''' the default settings. A driver exception goes to L0, where GPIBCleanup also resets the
    ''' device.
    ''' </summary>
    Public Function SGIOWrite(ByVal Wcmd As Object) As Boolean               '文字列の送信
        On Error GoTo L0
        Dim sendStr As Object
        IO_Error = 0
        'デリミタ文字付加指定
        If IO_WrtAddDelimiter Then
            sendStr = Wcmd + d_Delimiter
        Else
            sendStr = Wcmd
        End If
        '文字列を送信する
        NIGPIB.Write(sendStr)
        Return True

L0:
        IO_Error = -3
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIOWrite(GPIB) !", "GPIB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        GPIBCleanup("Unable to write device")
        Return False

    End Function

    Public Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean        '文字列の受信
        On Error GoTo L0
        ' Marker of 64 Chr(0) characters; LenComp is set to it before and after each read, and a
        ' reply equal to it adds nothing to RecvBuffer.
        Dim InxINITIAL_VALUE As String = Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        InxINITIAL_VALUE += Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        InxINITIAL_VALUE += Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        InxINITIAL_VALUE += Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        InxINITIAL_VALUE += Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        InxINITIAL_VALUE += Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        InxINITIAL_VALUE += Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        InxINITIAL_VALUE += Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)
        Dim RecvBuffer As String
        Dim strComp As String
        Dim loc As Integer
        Dim LenComp As String
        
        ' IO_Busy stays True for the whole read and is cleared on every return path, the error
        ' handler included.
        IO_Busy = True
        IO_Error = 0

        Dim iStatus As Boolean = False

        LenComp = Space(1024)
        RecvBuffer = ""
        ' Delimiter is copied once per call; an empty one turns the delimiter test off.
        strComp = Delimiter
        Dim TempBuf As String
        ' Each pass pauses 10 ms, reads once, then tests in order the delimiter, the END bit when
        ' EOI is on, the Rnum count and the timeout bit; the first test that passes ends the loop,
        ' and with none met the loop reads again.
        Do
            If IO_Read_DoEvents Then Application.DoEvents()
            LenComp = InxINITIAL_VALUE
            Threading.Thread.Sleep(10)

            LenComp = NIGPIB.ReadString()

            ' A reply equal to the marker counts as empty. IO_Read_Stop is checked on every pass,
            ' so a read that keeps receiving without the delimiter can still be stopped; a
            ' stopped read returns False, as at the end, and leaves Rcmd unchanged.
            If LenComp = InxINITIAL_VALUE Or IO_Read_Stop Then
                If IO_Read_Stop Then
                    IO_Busy = False
                    Return False
                End If
            Else

                ' Trailing Chr(0) characters are stripped before appending, so a reply of "1.5"
                ' padded with NULs adds only "1.5".
                TempBuf = DelLastNull(LenComp)
                LenComp = TempBuf
                RecvBuffer = RecvBuffer + LenComp
                LenComp = InxINITIAL_VALUE
            End If

            If strComp <> "" Then
                ' Rcmd gets the text up to and including the first delimiter, and anything after
                ' it is dropped with the local buffer. For "1.23" & vbCrLf & "X", loc is 5 and Mid
                ' takes 5 - 1 + 2 = 6 characters.
                loc = InStr(1, RecvBuffer, strComp, CompareMethod.Binary)
                If loc <> 0 Then
                    Rcmd = Mid(RecvBuffer, 1, loc - 1 + Len(strComp))
                    Exit Do
                End If
            End If

            If d_EOI Then
                ' END is tested as a bit of the status from the last driver call, and the whole
                ' buffer is returned without delimiter trimming.
                If (NIGPIB.LastStatus And GPCONST.[END]) Then
                    Rcmd = RecvBuffer
                    Exit Do
                End If
            End If

            If Rnum <> 0 Then
                ' Rnum is a minimum: with Rnum 4, a 10-character buffer is returned whole.
                If Len(RecvBuffer) >= Rnum Then
                    Rcmd = RecvBuffer
                    Exit Do
                End If
            End If

            ' TimeOut is an Integer tested as a Boolean, so any nonzero value enables the check of
            ' the TIMO bit in the last status.
            If TimeOut Then
                If (NIGPIB.LastStatus And GPCONST.TIMO) Then
                    iStatus = True
                End If

                If iStatus = True Then
                    If (Msg_Show) Then
                        MessageBox.Show("Comunnication is TimeOut in SGIORead(GPIB) !", "SGNETX", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Rcmd = RecvBuffer
                    ' With no delimiter set, a timeout after some text exits the loop and returns
                    ' True; otherwise the partial text stays in Rcmd and False is returned.
                    If strComp = "" Then
                        If Rcmd <> "" Then Exit Do
                    End If

                    IO_Busy = False
                    Return False
                End If
            End If

        Loop

        IO_Busy = False

        If IO_Read_Stop Then
            Return False
        Else
            Return True
        End If
        

' Any exception in the loop, ReadString included, ends here with -4, and GPIBCleanup then resets
' the device.
L0:
        IO_Busy = False
        IO_Error = -4
        If (Msg_Show) Then
            MessageBox.Show("Error occured in SGIORead(GPIB) !", "SGNETX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        GPIBCleanup("Unable to read device")
        Return False
    End Function

#End Region

#Region "Internal Methods"
    ''' <summary>
    ''' Interval is scaled by 100 into milliseconds, so 10 becomes 1000 ms; Timer_Flag is cleared
    ''' first so a flag set earlier does not count.
    ''' </summary>
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False
        TimerTrack.Interval = CInt(Interval * 100)
        TimerTrack.Enabled = True

    End Sub

    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub

    Private Function Check_Timer() As Boolean
        Return Timer_Flag
    End Function


    ''' <summary>
    ''' A Windows Forms timer raises Tick through the message loop, so the flag changes only while
    ''' messages are pumped, such as during Application.DoEvents.
    ''' </summary>
    Private Sub TimerTrack_Tick(ByVal Sender As Object, ByVal e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True

    End Sub

    ''' <summary>
    ''' Walks back from the last character to the last non-NUL one and returns the prefix ending
    ''' there, and an empty or all-NUL string gives "". For "AB" &amp; Chr(0) &amp; Chr(0) the scan
    ''' stops at 2 and returns "AB".
    ''' </summary>
    Private Function DelLastNull(ByRef Buf As String) As String
        Dim NullLen As Short = Len(Buf)
        Dim iCnt As Short

        For iCnt = NullLen To 1 Step -1
            If Mid(Buf, iCnt, 1) <> Chr(0) Then
                Exit For
            End If
        Next iCnt

        If iCnt > 0 Then
            Return Mid(Buf, 1, iCnt)
        Else
            Return ""
        End If
    End Function

    Private Sub GPIBCleanup(ByRef msg As String)           'GPIBクリアする
        ' Indexed by the driver's iberr value from 0 to 20 to name the error in the message; empty
        ' entries are codes this table leaves unnamed, and ibsta is shown in hexadecimal.
        Dim iBerr() As String = {"EDVR", "ECIC", "ENOL", "EADR", _
                                        "EARG", "ESAC", "EABO", _
                                        "ENEB", "EDMA", "", "EOIP", _
                                        "ECAP", "EFSO", "", "EBUS", _
                                        "ESTB", "ESRQ", "", "", "", "ETAB"}

        If (Msg_Show) Then
            MsgBox(msg & vbCr & "ibsta: 0x" & Hex(NIGP.ibsta) & vbCr & _
                    "ERR: " & NIGP.iberr & " <" & iBerr(NIGP.iberr) & ">", _
                    MsgBoxStyle.Critical, "Error")
        End If

        ' The device, when one was created, is reset whether or not the message was shown.
        If Not NIGPIB Is Nothing Then NIGPIB.Reset()
    End Sub

#End Region

End Class
