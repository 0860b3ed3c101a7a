''' <summary>
''' Keeps the shared communication objects for four interface kinds in fixed module-level arrays:
''' serial, GPIB, USB and LAN, each with a matching Boolean array. Init_Comm_Data must run before
''' Get_IOobj or any direct use of the arrays, because it fills every slot with a new object and
''' clears the flags. Get_IOobj picks the array by interface code and returns the slot at the given
''' number. It returns Nothing for an unknown code. The enums restate the same four codes under
''' different names, so their values can be used in place of one another.
''' </summary>
Friend Module StdCommModule

    ''' <summary>
    ''' The arrays below use these maximums as their upper bound, so each has one slot more than the
    ''' value: RSobj has indices 0 to 8.
    ''' </summary>
    Public Const RS_MAX As Short = 8

    Public Const GP_MAX As Short = 30

    Public Const USB_MAX As Short = 8

    Public Const LAN_MAX As Short = 1

    Public Const IF_RS232C As Short = 1

    Public Const IF_GPIB As Short = 2

    Public Const IF_USB As Short = 3

    Public Const IF_LAN As Short = 4

    Public Enum enDEVIF As Short
        RS232C = IF_RS232C
        GP_IB = IF_GPIB
        USB = IF_USB
        LAN_IP = IF_LAN
    End Enum

    Public Enum E_IFTYPE As Short
        RS232C = IF_RS232C
        GPIB = IF_GPIB
        USB = IF_USB
        LAN = IF_LAN
    End Enum

    Public Enum DevKind As Short
        RS232C_CONTROL = IF_RS232C
        GPIB_CONTROL = IF_GPIB
        USB_CONTROL = IF_USB
        LAN_CONTROL = IF_LAN
    End Enum

    Public Enum egDevIF As Short
        Dev_COM = IF_RS232C
        Dev_GP = IF_GPIB
        Dev_USB = IF_USB
    End Enum

    Public Const IF_EXTDEV As Short = 5

    Public Const EXTDEV_PORT As String = "External"

    Public ExtDevState As Boolean


    Public RSobj(RS_MAX) As SGRS232C

    Public GPobj(GP_MAX) As SGGPIB


    Public USBobj(USB_MAX) As Object

    Public LANobj(LAN_MAX) As SGLAN

    Public MSCommObj(RS_MAX) As Object


    Public RSTerm(RS_MAX) As Boolean
    Public GPTerm(GP_MAX) As Boolean
    Public USBTerm(USB_MAX) As Boolean
    Public LANTerm(LAN_MAX) As Boolean

    Public Term_Hwnd(46) As Integer

    Public Const USB_TYPE_SHOT As Short = 0

    Public Const USB_TYPE_HIT As Short = 1


    Public Const USB_TYPE_ECC As Short = 2



    Public Sub Init_Comm_Data()
        Dim I As Short

        For I = 0 To RS_MAX
            RSobj(I) = New SGRS232C
            RSTerm(I) = False
        Next


        ' Slots 0 and 1 share SerialPort1, so both numbers reach the same port; slots 2 to 8 use
        ' the port with the same number.
        RSobj(0).RSobj = MainForm.SerialPort1
        RSobj(1).RSobj = MainForm.SerialPort1
        RSobj(2).RSobj = MainForm.SerialPort2
        RSobj(3).RSobj = MainForm.SerialPort3
        RSobj(4).RSobj = MainForm.SerialPort4
        RSobj(5).RSobj = MainForm.SerialPort5
        RSobj(6).RSobj = MainForm.SerialPort6
        RSobj(7).RSobj = MainForm.SerialPort7
        RSobj(8).RSobj = MainForm.SerialPort8

        For I = 0 To GP_MAX
            GPobj(I) = New SGGPIB
            ' Each GPIB object's Address is set to its index, so GPobj(5) talks to address 5.
            GPobj(I).Address = I
            GPTerm(I) = False
        Next

        For I = 0 To USB_MAX
            USBobj(I) = New sigma_usb_shot_1221.USBClass
            USBTerm(I) = False
            USBobj(I).ID = I
        Next

        For I = 0 To LAN_MAX
            LANobj(I) = New SGLAN
            LANTerm(I) = False
        Next

        For I = 0 To 46

            Term_Hwnd(I) = 0
        Next
    End Sub


    ''' <summary>
    ''' CommNo is not range-checked, so a number above the chosen array's bound throws
    ''' IndexOutOfRangeException instead of returning Nothing.
    ''' </summary>
    Public Function Get_IOobj(ByRef Interface_Renamed As Short, ByRef CommNo As Short) As Object
        Get_IOobj = Nothing
        If (Interface_Renamed = IF_RS232C) Then
            Get_IOobj = RSobj(CommNo)
        ElseIf (Interface_Renamed = IF_GPIB) Then
            Get_IOobj = GPobj(CommNo)
        ElseIf (Interface_Renamed = IF_USB) Then
            Get_IOobj = USBobj(CommNo)
        ElseIf (Interface_Renamed = IF_LAN) Then
            Get_IOobj = LANobj(CommNo)
        Else
        End If

    End Function

End Module

Namespace PublicDeviceInterface
    Public Enum DeviceInterface As Short
        IFRS232C = IF_RS232C
        IFGPIB = IF_GPIB
        IFUSB = IF_USB
        IFLAN = IF_LAN
    End Enum
End Namespace
