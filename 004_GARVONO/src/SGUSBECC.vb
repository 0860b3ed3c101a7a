' Opens and closes a USB device connection through calls on ECC_Function and keeps the connection
' handle in ECC_d_Handle. Failures set IO_Error (-1 open, -2 close) and show a message box only
' when ECC_DispMsg is set. Opening runs in a fixed order: a check, a connect for ECC_DeviceNo,
' then one call for each of channels 0 to 2. SGIOClose passes the same handle field that SGIOOpen
' handed to ECC_Connect, so it relies on a prior open.
Option Strict Off
Option Explicit On


Imports System.Runtime.InteropServices
Imports System.Security

Public Class SGUSBECC

    Private ECC_infoPtr As IntPtr
    Private ECC_d_Handle As Integer
    Private ECC_d_DeviceNo As Integer
    Private ECC_d_DispMsg As Boolean
    Private IO_d_Open_State As Boolean
    Private IO_d_Error As Integer
    Private IO_d_Read_DoEvents As Boolean
    Private IO_d_Read_Stop As Boolean

    Public Property ECC_DeviceNo() As Integer
        Get
            ECC_DeviceNo = ECC_d_DeviceNo
        End Get
        Set(ByVal value As Integer)
            ECC_d_DeviceNo = value
        End Set
    End Property

    Public ReadOnly Property ECC_Handle() As Integer
        Get
            ECC_Handle = ECC_d_Handle
        End Get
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

    Public Property ECC_DispMsg() As Boolean
        Get
            ECC_DispMsg = ECC_d_DispMsg
        End Get
        Set(ByVal Value As Boolean)
            ECC_d_DispMsg = Value
        End Set
    End Property


    ''' <summary>
    ''' Error messages start switched off, unlike Msg_Show in SGRS232C.
    ''' </summary>
    Public Sub New()

        IO_d_Open_State = False
        IO_d_Error = 0
        ECC_DispMsg = False
        ECC_d_Handle = 0

    End Sub

    Public Function SGIOOpen() As Boolean
        Dim ErrCode As Integer
        Dim Count As Short

        On Error GoTo IO_ER

        IO_Error = 0

        ' ECC_Check counts as failed only on a negative result, while the later calls fail on any
        ' nonzero result.
        ErrCode = ECC_Function.ECC_Check(ECC_infoPtr)
        If ErrCode < 0 Then
            GoTo IO_ER
        End If

        ErrCode = ECC_Function.ECC_Connect(ECC_DeviceNo, ECC_d_Handle)
        If ErrCode <> 0 Then
            GoTo IO_ER
        End If

        ' The loop makes three calls, for Count 0, 1 and 2. If any of them fails, the connection
        ' is closed before the error path, and IO_Open_State is not set.
        For Count = 0 To 2
            ErrCode = ECC_Function.ECC_controlEotOutputDeactive(ECC_Handle, Count, 1, 1)
            If ErrCode <> 0 Then
                ECC_Function.ECC_Close(ECC_Handle)
                GoTo IO_ER
            End If
        Next

        IO_Open_State = True
        SGIOOpen = True
        Exit Function


' Failures of ECC_Check or ECC_Connect, and any exception, reach this point without closing
' anything.
IO_ER:
        IO_Error = -1

        If ECC_DispMsg = True Then
            MessageBox.Show("Error occured in SGIOOpen!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        SGIOOpen = False
        Exit Function

    End Function

    Public Function SGIOClose() As Boolean
        Dim ErrCode As Integer

        On Error GoTo IO_ER

        IO_Error = 0
        'Functionを呼び出し
        ErrCode = ECC_Function.ECC_Close(ECC_Handle)
        ' A nonzero result sets -2 and leaves IO_Open_State unchanged.
        If ErrCode <> 0 Then
            GoTo IO_ER
        End If

        IO_Open_State = False
        SGIOClose = True
        Exit Function

IO_ER:
        IO_Error = -2

        If ECC_DispMsg = True Then
            MessageBox.Show("Error occured in SGIOClose!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        SGIOClose = False
        Exit Function

    End Function

End Class
