' Keeps a fixed table of up to 32 registered instruments in slots 1 to 32, each holding an enable
' flag, kind, interface, port or address, state, alias and an index into its kind's environment
' list. Callers read and write each field through properties indexed by slot number. Get_DevList
' finds a free slot to register into. Del_DevList releases a device's environment entry and shifts
' later slots down so occupied slots stay contiguous. Init_Data defines the empty slot, and the
' constructor applies it to every slot.
Option Strict Off
Option Explicit On

Friend Class DevListClass
	
	Private Structure Dev_List
		Dim d_Enable As Boolean '使用デバイス：True/未使用：False
		Dim d_Dev_kind As Short '種別(1:電圧計,2:発振器)0:未定義
		Dim d_Dev_Mark As Short 'マーク
		Dim d_Dev_Name As String '機器名称
		Dim d_Dev_IF As Short 'RS232C:1/GPIB:2/USB:3
		Dim d_Dev_No As Short 'Comポート/GPIBボードアドレス/USBナンバー
		Dim d_Dev_State As Short ' 0:未定義 1:初期化中 2:初期化完了 3:初期化失敗
		Dim d_Dev_Env As Short 'この機器からのデバイスリストの何番目にあるか
		Dim d_Dev_Alias As String 'デバイス管理上の任意の名称
        Dim d_Dev_USBType As Short 'RS232,GPIB Devices are not concerned because they are fixed.
	End Structure
	
	''' <summary>
	''' Bounds are 0 to 32, but slot 0 is never initialized or returned by Get_DevList, so entries
	''' live in 1 to 32. The accessors below do no range checks, so an index outside 0 to 32 throws
	''' IndexOutOfRangeException.
	''' </summary>
	Private Device_List(32) As Dev_List
	
	' Kinds whose environment slot Del_DevList frees, and the model whose defaults a freed
	' controller slot gets (the same as EnvControllerClass gives every free slot).
	Private Const VCI As Short = DEV_Controller
	Private Const LCR As Short = DEV_Keisoku
	Private Const VTF As Short = DEV_Seigyo
	Private Const ENV_VCI As Short = DEV_SHOT304GS
	
    ''' <summary>
    ''' Clears slots 1 to 32 through Init_Data. It is public, so calling it again later empties the
    ''' whole list.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()

        Dim Dev_num As Short
		
		For Dev_num = 1 To 32
			Init_Data(Dev_num)
		Next Dev_num
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Being the default property, list(n) reads or writes this flag. Get_DevList treats a slot
	''' whose flag is False as free.
	''' </summary>
	Default Public Property Enable(ByVal Num As Short) As Boolean
		Get 
			Enable = Device_List(Num).d_Enable
		End Get
		Set(ByVal Value As Boolean)
			Device_List(Num).d_Enable = Value
		End Set
	End Property
	Public Property Dev_kind(ByVal Num As Short) As Short
		Get 
			Dev_kind = Device_List(Num).d_Dev_kind
		End Get
		Set(ByVal Value As Short)
			Device_List(Num).d_Dev_kind = Value
		End Set
	End Property
	Public Property Dev_Mark(ByVal Num As Short) As Short
		Get 
			Dev_Mark = Device_List(Num).d_Dev_Mark
		End Get
		Set(ByVal Value As Short)
			Device_List(Num).d_Dev_Mark = Value
		End Set
	End Property
	Public Property Dev_Name(ByVal Num As Short) As String
		Get 
			Dev_Name = Device_List(Num).d_Dev_Name
		End Get
		Set(ByVal Value As String)
			Device_List(Num).d_Dev_Name = Value
		End Set
	End Property
	Public Property Dev_IF(ByVal Num As Short) As Short
		Get 
			Dev_IF = Device_List(Num).d_Dev_IF
		End Get
		Set(ByVal Value As Short)
			Device_List(Num).d_Dev_IF = Value
		End Set
	End Property
	Public Property Dev_No(ByVal Num As Short) As Short
		Get 
			Dev_No = Device_List(Num).d_Dev_No
		End Get
		Set(ByVal Value As Short)
			Device_List(Num).d_Dev_No = Value
		End Set
	End Property
	Public Property Dev_State(ByVal Num As Short) As Short
		Get 
			Dev_State = Device_List(Num).d_Dev_State
		End Get
		Set(ByVal Value As Short)
			Device_List(Num).d_Dev_State = Value
		End Set
	End Property
	Public Property Dev_Env(ByVal Num As Short) As Short
		Get 
			Dev_Env = Device_List(Num).d_Dev_Env
		End Get
		Set(ByVal Value As Short)
			Device_List(Num).d_Dev_Env = Value
		End Set
	End Property
	Public Property Dev_Alias(ByVal Num As Short) As String
		Get 
			Dev_Alias = Device_List(Num).d_Dev_Alias
		End Get
		Set(ByVal Value As String)
			Device_List(Num).d_Dev_Alias = Value
		End Set
	End Property
	''' <summary>
	''' Dev_Exist, Dev_Cnt, Dev_Flg and Dev_RegFlag are the Enable flag under the names the callers
	''' use: set when a device is registered in slot Num, cleared by Init_Data and moved by
	''' Del_DevList.
	''' </summary>
	Public ReadOnly Property Dev_Exist(ByVal Num As Short) As Boolean
		Get
			Dev_Exist = Enable(Num)
		End Get
	End Property
	Public ReadOnly Property Dev_Cnt(ByVal Num As Short) As Boolean
		Get
			Dev_Cnt = Enable(Num)
		End Get
	End Property
	Public WriteOnly Property Dev_Flg(ByVal Num As Short) As Boolean
		Set(ByVal Value As Boolean)
			Enable(Num) = Value
		End Set
	End Property
	Public WriteOnly Property Dev_RegFlag(ByVal Num As Short) As Boolean
		Set(ByVal Value As Boolean)
			Enable(Num) = Value
		End Set
	End Property
    Public Property Dev_USBType(ByVal Num As Short) As Short
        Get
            Dev_USBType = Device_List(Num).d_Dev_USBType
        End Get
        Set(ByVal Value As Short)
            Device_List(Num).d_Dev_USBType = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the lowest slot whose Enable is False, or 0 when all 32 are taken. For example, with
    ''' slots 1 to 3 enabled and 4 free, it returns 4.
    ''' </summary>
    Public Function Get_DevList() As Short

        Dim CntDev As Short
		
		For CntDev = 1 To 32
            If Enable(CntDev) = False Then
                Get_DevList = CntDev
                Exit For
            End If
        Next CntDev

        ' CntDev ends at 33 only when the loop finished without Exit For, meaning no free slot was
        ' found.
        If CntDev = 33 Then
            Get_DevList = 0
        End If

    End Function
	
    ''' <summary>
    ''' ListCnt is the last occupied slot. The environment entry is freed first, while Dev_kind and
    ''' Dev_Env still describe the deleted device, because after the shift they would describe the
    ''' next one.
    ''' </summary>
    Public Sub Del_DevList(ByRef DelNum As Short, ByRef ListCnt As Short)


		Dim i As Short
		Dim Temp As Short
		Dim Temp_Env As Short
		
		If Dev_kind(DelNum) = VCI Then
			Call EnvController.Set_Data(Dev_Env(DelNum), ENV_VCI)
		ElseIf Dev_kind(DelNum) = LCR Then 
			Call EnvKeisoku.Set_Data(Dev_Env(DelNum))
		ElseIf Dev_kind(DelNum) = VTF Then 
			Call EnvSeigyo.Set_Data(Dev_Env(DelNum))
		End If
		
		' When DelNum is the last slot, it is simply cleared. For example, with ListCnt 5 and
		' DelNum 2, slots 3, 4 and 5 move to 2, 3 and 4, and slot 5 is cleared. When DelNum is
		' above ListCnt, only the environment entry is released. ListCnt itself is left unchanged
		' here.
		If DelNum = ListCnt Then
			Call Init_Data(DelNum)
		ElseIf DelNum < ListCnt Then 
			' Every field is copied, including Dev_Env and Dev_USBType, so each moved device keeps
			' its own environment link.
			For i = DelNum To ListCnt - 1
				Enable(i) = Enable(i + 1)
				Dev_kind(i) = Dev_kind(i + 1)
				Dev_Mark(i) = Dev_Mark(i + 1)
                Dev_Name(i) = Dev_Name(i + 1)
                Dev_Alias(i) = Dev_Alias(i + 1)
                Dev_IF(i) = Dev_IF(i + 1)
                Dev_No(i) = Dev_No(i + 1)
                Dev_State(i) = Dev_State(i + 1)
                Dev_Env(i) = Dev_Env(i + 1)
                Dev_USBType(i) = Dev_USBType(i + 1)
			Next i
            Call Init_Data(ListCnt)
        Else
        End If

    End Sub

	
	''' <summary>
	''' Resets one slot to the empty state, with Dev_No and Dev_Env set to -1 rather than 0. Numbers
	''' outside 1 to 32 are ignored.
	''' </summary>
	Public Sub Init_Data(ByRef Num As Short)
		
		If (Num > 0) And (Num <= 32) Then
            Enable(Num) = False
            Dev_kind(Num) = 0
            Dev_Mark(Num) = 0
            Dev_Name(Num) = ""
            Dev_Alias(Num) = ""
            Dev_IF(Num) = 0
            Dev_No(Num) = -1
            Dev_State(Num) = 0
            Dev_Env(Num) = -1
            Dev_USBType(Num) = 0
        End If

    End Sub

	
End Class
