''' <summary>
''' Keeps settings for up to 32 numbered slots, each a record of strings and short values plus an
''' in-use flag, all held in one private array. A caller claims a slot with Get_Num, which marks the
''' lowest free one in use and returns its number, then fills that slot's fields through the indexed
''' properties. Set_Data frees a slot and puts every field back to its default in one step.
''' Get_Count tells how many slots are still free. The constructor resets slots 1 to 32 before any
''' use.
''' </summary>
Friend Class EnvKeisokuClass

    Private Structure Keisoku_Env
        Dim d_Enable As Boolean         '設定されたかのフラグ設定=True
        Dim d_Wrt_Str As String
        Dim d_Red_Str As String
        Dim d_Data_Div As Short
        Dim d_Edit_Enable As Boolean    'データ編集の使用有無True=使用
        Dim d_Edit_Start As Short
        Dim d_Edit_Length As Short
        Dim d_Retry_Num As Short
        Dim d_Retry_Interval As Short
        Dim d_Dummy_Num As Short
        Dim d_Test_Str As String
        Dim d_Check_Mode As Short
        Dim d_Check_Str As String
        Dim d_Sep_Str As String
        Dim d_Read_Wait As Short
        Dim d_ReadEndStr As String
        Dim d_Read_End_Kaisu As Short
        Dim d_Repeat_Type As Short
        Dim d_Write_Wait As Short
    End Structure

    ''' <summary>
    ''' Declared with upper bound 32, so it has 33 records; every loop uses 1 to 32, and slot 0 is
    ''' reached only when 0 is passed directly.
    ''' </summary>
    Private Keisoku_Data(32) As Keisoku_Env

    ''' <summary>
    ''' Public, so calling it again later frees all 32 slots at once and discards every stored
    ''' setting; slot 0 is not touched here and keeps the runtime defaults, with Nothing rather than
    ''' empty strings.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        Dim i As Short

        For i = 1 To (32)
            Set_Data(i)
        Next
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Default member, so obj(5) reads or writes slot 5's in-use flag. Reads have no range check,
    ''' so a number outside 0 to 32 raises an index exception, while a write outside 1 to 32 is
    ''' silently dropped.
    ''' </summary>
    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = Keisoku_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Enable = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The in-use flag (Enable) under the name the older settings reader sets.
    ''' </summary>
    Public WriteOnly Property Env_RegFlg(ByVal Num As Short) As Boolean
        Set(ByVal Value As Boolean)
            ' Goes through Enable, so the same 1-to-32 guard applies and out-of-range numbers are
            ' ignored.
            Enable(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' Each indexed property below follows one pattern: the getter reads the slot directly and
    ''' throws on an index outside 0 to 32, and the setter changes the slot only for 1 to 32. None
    ''' checks the in-use flag, so a freed slot can still be read or written.
    ''' </summary>
    Public Property Wrt_Str(ByVal Num As Short) As String
        Get
            Wrt_Str = Keisoku_Data(Num).d_Wrt_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Wrt_Str = Value
            End If
        End Set
    End Property

    Public Property Red_Str(ByVal Num As Short) As String
        Get
            Red_Str = Keisoku_Data(Num).d_Red_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Red_Str = Value
            End If
        End Set
    End Property


    Public Property Data_Div(ByVal Num As Short) As Short
        Get
            Data_Div = Keisoku_Data(Num).d_Data_Div
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Data_Div = Value
            End If
        End Set
    End Property

    Public Property Edit_Enable(ByVal Num As Short) As Boolean
        Get
            Edit_Enable = Keisoku_Data(Num).d_Edit_Enable
        End Get
        Set(ByVal Value As Boolean)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Edit_Enable = Value
            End If
        End Set
    End Property

    Public Property Edit_Start(ByVal Num As Short) As Short
        Get
            Edit_Start = Keisoku_Data(Num).d_Edit_Start
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Edit_Start = Value
            End If
        End Set
    End Property

    Public Property Edit_Length(ByVal Num As Short) As Short
        Get
            Edit_Length = Keisoku_Data(Num).d_Edit_Length
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Edit_Length = Value
            End If
        End Set
    End Property

    Public Property Retry_Num(ByVal Num As Short) As Short
        Get
            Retry_Num = Keisoku_Data(Num).d_Retry_Num
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Retry_Num = Value
            End If
        End Set
    End Property

    Public Property Retry_Interval(ByVal Num As Short) As Short
        Get
            Retry_Interval = Keisoku_Data(Num).d_Retry_Interval
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Retry_Interval = Value
            End If
        End Set
    End Property

    Public Property Dummy_Num(ByVal Num As Short) As Short
        Get
            Dummy_Num = Keisoku_Data(Num).d_Dummy_Num
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Dummy_Num = Value
            End If
        End Set
    End Property

    Public Property Test_Str(ByVal Num As Short) As String
        Get
            Test_Str = Keisoku_Data(Num).d_Test_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Test_Str = Value
            End If
        End Set
    End Property

    Public Property Check_Mode(ByVal Num As Short) As Short
        Get
            Check_Mode = Keisoku_Data(Num).d_Check_Mode
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Check_Mode = Value
            End If
        End Set
    End Property

    Public Property Check_Str(ByVal Num As Short) As String
        Get
            Check_Str = Keisoku_Data(Num).d_Check_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Check_Str = Value
            End If
        End Set
    End Property

    Public Property Sep_Str(ByVal Num As Short) As String
        Get
            Sep_Str = Keisoku_Data(Num).d_Sep_Str
        End Get
        Set(ByVal Value As String)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Sep_Str = Value
            End If
        End Set
    End Property

    Public Property Read_Wait(ByVal Num As Short) As Short
        Get
            Read_Wait = Keisoku_Data(Num).d_Read_Wait
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Read_Wait = Value
            End If
        End Set
    End Property

    Public Property ReadEndStr(ByVal Num As Short) As String
        Get
            ReadEndStr = Keisoku_Data(Num).d_ReadEndStr
        End Get
        Set(ByVal Value As String)
            ' Unlike the other setters, this one has no 1-to-32 guard, so slot 0 can be written
            ' and a number outside 0 to 32 raises an index exception instead of being ignored.
            Keisoku_Data(Num).d_ReadEndStr = Value
        End Set
    End Property

    Public Property Read_End_Kaisu(ByVal Num As Short) As Short
        Get
            Read_End_Kaisu = Keisoku_Data(Num).d_Read_End_Kaisu
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Read_End_Kaisu = Value
            End If
        End Set
    End Property

    Public Property Repeat_Type(ByVal Num As Short) As Short
        Get
            Repeat_Type = Keisoku_Data(Num).d_Repeat_Type
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Repeat_Type = Value
            End If
        End Set
    End Property

    Public Property Write_Wait(ByVal Num As Short) As Short
        Get
            Write_Wait = Keisoku_Data(Num).d_Write_Wait
        End Get
        Set(ByVal Value As Short)
            If (Num >= 1) And (Num <= 32) Then
                Keisoku_Data(Num).d_Write_Wait = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Scans from slot 1 upward and claims the first free one, so numbers are reused lowest-first:
    ''' with slots 1 and 3 in use it returns 2 and marks it taken, and a second call then returns 4.
    ''' </summary>
    Public Function Get_Num() As Short
        Dim i As Short
        For i = 1 To 32

            If Not Enable(i) Then
                Enable(i) = True
                Get_Num = i
                Exit Function
            End If
        Next i

        ' Reached only when all 32 slots are in use; 0 is never a claimed slot number, so it marks
        ' that nothing was free.
        Get_Num = 0

        Exit Function

    End Function

    ''' <summary>
    ''' Freeing and resetting happen together, so a slot claimed again later never keeps settings
    ''' from its previous use. Num is not range-checked here: 0 is accepted, and a number above 32
    ''' raises an index exception.
    ''' </summary>
    Public Sub Set_Data(ByRef Num As Short)

        Keisoku_Data(Num).d_Enable = False
        Keisoku_Data(Num).d_Edit_Enable = False
        Keisoku_Data(Num).d_Wrt_Str = ""
        Keisoku_Data(Num).d_Red_Str = ""
        Keisoku_Data(Num).d_Data_Div = 0
        ' Besides this start and length of 1, the only defaults that are not zero, False or empty
        ' are the retry interval of 10 and the comma separator.
        Keisoku_Data(Num).d_Edit_Start = 1
        Keisoku_Data(Num).d_Edit_Length = 1
        Keisoku_Data(Num).d_Retry_Num = 0
        Keisoku_Data(Num).d_Retry_Interval = 10
        Keisoku_Data(Num).d_Dummy_Num = 0
        Keisoku_Data(Num).d_Test_Str = ""
        Keisoku_Data(Num).d_Check_Mode = 0
        Keisoku_Data(Num).d_Check_Str = ""
        Keisoku_Data(Num).d_Sep_Str = ","
        Keisoku_Data(Num).d_Read_Wait = 0
        Keisoku_Data(Num).d_ReadEndStr = ""
        Keisoku_Data(Num).d_Read_End_Kaisu = 0
        Keisoku_Data(Num).d_Repeat_Type = 0
        Keisoku_Data(Num).d_Write_Wait = 0
    End Sub

    ''' <summary>
    ''' Counts free slots, not used ones: a new instance returns 32, and after three Get_Num calls
    ''' it returns 29.
    ''' </summary>
    Public Function Get_Count() As Short
        Dim i, Count As Short

        Count = 0

        For i = 1 To 32
            If Not Enable(i) Then
                Count = Count + 1
            End If
        Next

        Get_Count = Count
    End Function

End Class
