' Declares the entry points of the native ecc.dll so that callers such as ECC_Class can invoke
' them as ECC_Function.Name without creating an instance. Every function returns an Integer, which
' ECC_Class treats as success when 0 and as failure otherwise. The control calls share one shape:
' device handle, axis, a ByRef value and an ECCset argument. The Get methods of ECC_Class pass 0
' in ECCset and read the result from the ByRef variable, while its Set methods pass 1. ECC_Connect
' delivers a device handle through its ByRef argument.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' The class holds no state, and every member is a Declare, which VB treats as Shared. Integer
''' parameters map to 32-bit values, and ByRef ones pass a pointer the DLL can write through.
''' </summary>
Public Class ECC_Function
	
	'-------------------------------------------------------------------------------------
	' General device functions
	'-------------------------------------------------------------------------------------
	
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_Check Lib "ecc.dll" (ByRef ECCinfoPtr As IntPtr) As Integer


	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getDeviceInfo Lib "ecc.dll" (ByVal deviceNo As Integer, ByRef devId As Integer, ByRef locked As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Sub ECC_ReleaseInfo Lib "ecc.dll" ()
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_Connect Lib "ecc.dll" (ByVal deviceNo As Integer, ByRef deviceHandle As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_Close Lib "ecc.dll" (ByVal deviceHandle As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlOutput Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlAmplitude Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef amplitude As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlFrequency Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef frequency As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlActorSelection Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef actor As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getActorName Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByVal name As System.Text.StringBuilder) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getActorType Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef type As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_setSaveParams Lib "ecc.dll" (ByVal deviceHandle As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusFlash Lib "ecc.dll" (ByVal deviceHandle As Integer, ByRef writing As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_setReset Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlMove Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_setSingleStep Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByVal backward As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlContinousFwd Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlContinousBkwd Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlTargetPosition Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef target As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusReference Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef valid As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusMoving Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef moving As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusError Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef ECCerror As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusConnected Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef connected As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getReferencePosition Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef reference As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getPosition Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef position As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlReferenceAutoUpdate Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlAutoReset Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlTargetRange Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef range As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusTargetRange Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef range As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getFirmwareVersion Lib "ecc.dll" (ByVal deviceHandle As Integer, ByRef version As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlDeviceId Lib "ecc.dll" (ByVal deviceHandle As Integer, ByRef id As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusEotFwd Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef EotDetected As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_getStatusEotBkwd Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef EotDetected As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlEotOutputDeactive Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlFixOutputVoltage Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef voltage As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlExtTrigger Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlAQuadBIn Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlAQuadBInResolution Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef resolution As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlAQuadBOut Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef enable As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlAQuadBOutResolution Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef resolution As Integer, ByVal ECCset As Integer) As Integer
	
    'UPGRADE_DECLARE: Declare ステートメントは、Microsoft.Win32.DLL プラットフォームでは、異なったアーキテクチャになり得ます。 " ' 0F1C98E9-D7AE-4C8B-983B-8A9899F8AF62"をクリックしてください。
    Public Declare Function ECC_controlAQuadBOutClock Lib "ecc.dll" (ByVal deviceHandle As Integer, ByVal axis As Integer, ByRef clock As Integer, ByVal ECCset As Integer) As Integer
	
End Class
