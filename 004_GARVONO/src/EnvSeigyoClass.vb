''' <summary>
''' Keeps a fixed table of 32 settings slots, numbered 1 to 32, each holding an in-use flag, write,
''' read, test and check strings, a wait time, a check mode and a receive flag. The constructor
''' clears every slot through Set_Data. Get_Num then claims the first free slot and returns its
''' number, or 0 when all 32 are taken, and Get_Count reports how many slots are still free. Setters
''' quietly ignore numbers outside 1 to 32, but getters index the array directly, so a number above
''' 32 or below 0 raises an out-of-range error.
''' </summary>
Friend Class EnvSeigyoClass
    Private Structure Seigyo_Env
        Dim d_Enable As Boolean
        Dim d_Wrt_Str As String
        Dim d_Red_Str As String
        Dim d_Wait_Time As Short
        Dim d_Test_Str As String
        Dim d_Check_Mode As Short
        Dim d_Check_Str As String
        Dim d_Rcv_Mode As Boolean
    End Structure

    ''' <summary>
    ''' The array bounds are 0 to 32, but no code in this class uses element 0 as a slot or writes
    ''' to it.
    ''' </summary>
    Private Seigyo_Data(32) As Seigyo_Env
    Public Sub Class_Initialize_Renamed()

        Dim p_Num As Short

        'オブジェクトが作成されたときに発生
        For p_Num = 1 To 32
            Call Set_Data(p_Num)
        Next p_Num

    End Sub

    Public Sub New()
        Call Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' This is the default property, so obj(n) reads or writes Enable(n); True marks a slot as in
    ''' use.
    ''' </summary>
    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = Seigyo_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Enable = Value
        End Set
    End Property
    ''' <summary>
    ''' The in-use flag (Enable) under the name the older settings reader sets.
    ''' </summary>
    Public WriteOnly Property Env_RegFlg(ByVal Num As Short) As Boolean
        Set(ByVal Value As Boolean)
            ' Writing goes through the Enable setter, so the same 1 to 32 range rule applies.
            Enable(Num) = Value
        End Set
    End Property
    Public Property Wrt_Str(ByVal Num As Short) As String
        Get
            Wrt_Str = Seigyo_Data(Num).d_Wrt_Str
        End Get
        Set(ByVal Value As String)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Wrt_Str = Value
        End Set
    End Property
    Public Property Red_Str(ByVal Num As Short) As String
        Get
            Red_Str = Seigyo_Data(Num).d_Red_Str
        End Get
        Set(ByVal Value As String)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Red_Str = Value
        End Set
    End Property
    Public Property Wait_Time(ByVal Num As Short) As Short
        Get
            Wait_Time = Seigyo_Data(Num).d_Wait_Time
        End Get
        Set(ByVal Value As Short)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Wait_Time = Value
        End Set
    End Property
    Public Property Test_Str(ByVal Num As Short) As String
        Get
            Test_Str = Seigyo_Data(Num).d_Test_Str
        End Get
        Set(ByVal Value As String)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Test_Str = Value
        End Set
    End Property
    Public Property Check_Mode(ByVal Num As Short) As Short
        Get
            Check_Mode = Seigyo_Data(Num).d_Check_Mode
        End Get
        Set(ByVal Value As Short)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Check_Mode = Value
        End Set
    End Property
    Public Property Check_Str(ByVal Num As Short) As String
        Get
            Check_Str = Seigyo_Data(Num).d_Check_Str
        End Get
        Set(ByVal Value As String)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Check_Str = Value
        End Set
    End Property
    Public Property Rcv_Mode(ByVal Num As Short) As Boolean
        Get
            Rcv_Mode = Seigyo_Data(Num).d_Rcv_Mode
        End Get
        Set(ByVal Value As Boolean)
            If Num >= 1 And Num <= 32 Then Seigyo_Data(Num).d_Rcv_Mode = Value
        End Set
    End Property
    ''' <summary>
    ''' Scans upward from 1 and claims the first free slot by setting its flag. For example, with
    ''' slots 1 and 2 in use it marks slot 3 and returns 3, and the next call returns 4. A result of
    ''' 0 means no slot was free.
    ''' </summary>
    Public Function Get_Num() As Short

        Dim p_Num As Short

        For p_Num = 1 To 32
            If Enable(p_Num) = False Then
                Enable(p_Num) = True
                Get_Num = p_Num
                Exit Function
            End If
        Next
        Get_Num = 0

    End Function
    ''' <summary>
    ''' There is no range check here, so a number above 32 raises an error. Clearing Enable releases
    ''' the slot, so Get_Num can hand it out again.
    ''' </summary>
    Public Sub Set_Data(ByRef Num As Short)

        Seigyo_Data(Num).d_Enable = False
        Seigyo_Data(Num).d_Wrt_Str = ""
        Seigyo_Data(Num).d_Red_Str = ""
        Seigyo_Data(Num).d_Wait_Time = 0
        Seigyo_Data(Num).d_Test_Str = ""
        Seigyo_Data(Num).d_Check_Mode = 0
        Seigyo_Data(Num).d_Check_Str = ""
        Seigyo_Data(Num).d_Rcv_Mode = False

    End Sub
    ''' <summary>
    ''' This counts free slots, not used ones. For example, after three Get_Num calls on a fresh
    ''' instance it returns 29.
    ''' </summary>
    Public Function Get_Count() As Short

        Dim p_Num As Short
        Dim p_Count As Short

        p_Count = 0
        For p_Num = 1 To 32
            If Enable(p_Num) = False Then
                p_Count = p_Count + 1
            End If
        Next
        Get_Count = p_Count

    End Function
End Class
