Imports Newtone.ProtectKit
Imports System.Environment
Imports Microsoft.VisualBasic

Module ECC_Module

    ''' <summary>
    ''' Zero is the only success code.
    ''' </summary>
    Public Const NCB_Ok As Integer = 0             'OK (positive values are warning messages)
    Public Const NCB_Error As Integer = -1         'general error
    Public Const NCB_Timeout As Integer = 1        'timeout error
    Public Const NCB_NotConnected As Integer = 2   'no controller connected
    Public Const NCB_DriverError As Integer = 3    'driver version error
    Public Const NCB_DeviceLocked As Integer = 7   'owned by another process
    Public Const NCB_InvalidParam As Integer = 9   'parameter error
    Public Const NCB_FeatureNotAvailable As Integer = 10  'Feature not available with this device.

    Public Const ECC_AxisMax As Short = 3

    'boolean constants
    Public Const ECC_False As Integer = 0
    ''' <summary>
    ''' These are Integers, not VB Booleans: True converts to -1, so compare against ECC_True, not
    ''' True.
    ''' </summary>
    Public Const ECC_True As Integer = 1

    '** axis status constants
    Public Const ECC_Idle As Integer = 0
    Public Const ECC_Moving As Integer = 1
    Public Const ECC_Pending As Integer = 2

    '** actor types
    Public Const ECC_actorLinear As Integer = 0
    ''' <summary>
    ''' Actor codes differ from the positioner codes below (gonio is 1 here, 3 as ptGONIO), so the
    ''' two sets must not be mixed.
    ''' </summary>
    Public Const ECC_actorGonio As Integer = 1
    Public Const ECC_actorRot As Integer = 2

    'positioner type
    Public Const ptNONE As Short = 0
    Public Const ptPOSITIONER As Short = 1
    Public Const ptROTATOR As Short = 2
    Public Const ptGONIO As Short = 3

    ''' <summary>
    ''' Module fields exist once for the whole program, so every caller shares these flags.
    ''' </summary>
    Public WR_Doing As Boolean 'flug tren hanh waiting
    Public WR_Stp As Boolean 'gap flag Stop
    Public WR_Move_Stp As Boolean
    Public StpTimOut As System.Int32
    Public Const ECC_SLEEP As Short = 100
    Public Timer2Count As Integer
End Module
