''' <summary>
''' Stores display settings for up to 32 numbered graphic axis slots: on/off state, per-axis number,
''' area and direction, grid, colors, snap and a memory count. Each slot is one element of a
''' 33-element structure array, and slots 1 to 32 are used. The constructor first allocates each
''' slot's three-element axis arrays, then resets every slot to defaults through Set_Data. Getters
''' read a slot directly. Setters drop, without error, any slot number outside 1 to 32 and any axis
''' index outside 0 to 2. Enable is the default property, so obj(n) reads or writes it.
''' </summary>
Friend Class GraphicAxisCtlClass
    ''' <summary>
    ''' Settings for one slot; the three arrays are indexed 0 to 2, one element per axis.
    ''' </summary>
    Private Structure GraphicCtl_Env
        Public d_Enable As Boolean
        Public d_AxisCtlType As Boolean
        ''' <summary>
        ''' VBFixedArray only records the size for VB file I/O; the arrays stay Nothing until
        ''' Initialize allocates them.
        ''' </summary>
        <VBFixedArray(2)> Public d_Axis() As Short
        <VBFixedArray(2)> Public d_Area() As Double
        Public d_Grid As Boolean
        <VBFixedArray(2)> Public d_Dir() As Boolean
        Public d_GridInterval As Double
        Public d_GridColor As Integer
        Public d_GridJikuColor As Integer
        Public d_AreaBackColor As Integer
        Public d_Snap As Boolean
        Public d_MemoryNum As Short

        Public Sub Initialize()
            ' ReDim with upper bound 2 gives indexes 0, 1 and 2, matching VBFixedArray(2).
            ReDim d_Axis(2)
            ReDim d_Area(2)
            ReDim d_Dir(2)
        End Sub
    End Structure

    ''' <summary>
    ''' Upper bound 32 gives elements 0 to 32; the constructor and every setter use only 1 to 32.
    ''' </summary>
    Private GraphicCtl_Data(32) As GraphicCtl_Env

    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            Enable = GraphicCtl_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            ' An out-of-range slot, such as 0 or 33, leaves every slot unchanged and raises
            ' nothing.
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_Enable = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The in-use flag (Enable) under the name the older settings reader sets.
    ''' </summary>
    Public WriteOnly Property Env_RegFlg(ByVal Num As Short) As Boolean
        Set(ByVal Value As Boolean)
            ' Goes through the Enable setter, so the same 1-to-32 check applies.
            Enable(Num) = Value
        End Set
    End Property

    Public Property AxisCtlType(ByVal Num As Short) As Boolean
        Get
            AxisCtlType = GraphicCtl_Data(Num).d_AxisCtlType
        End Get
        Set(ByVal Value As Boolean)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_AxisCtlType = Value
            End If
        End Set
    End Property

    Public Property Axis(ByVal Num As Short, ByVal XYZ As Short) As Short
        Get
            Axis = GraphicCtl_Data(Num).d_Axis(XYZ)
        End Get
        Set(ByVal Value As Short)
            ' Both indexes are checked: Axis(5, 3) = 1 does nothing, while Axis(5, 2) = 1 stores 1
            ' in slot 5's third axis.
            If Num >= 1 And Num <= 32 And XYZ >= 0 And XYZ <= 2 Then
                GraphicCtl_Data(Num).d_Axis(XYZ) = Value
            End If
        End Set
    End Property

    Public Property Area(ByVal Num As Short, ByVal XYZ As Short) As Double
        Get
            Area = GraphicCtl_Data(Num).d_Area(XYZ)
        End Get
        Set(ByVal Value As Double)
            If Num >= 1 And Num <= 32 And XYZ >= 0 And XYZ <= 2 Then
                GraphicCtl_Data(Num).d_Area(XYZ) = Value
            End If
        End Set
    End Property

    Public Property AxisDir(ByVal Num As Short, ByVal XYZ As Short) As Boolean
        Get
            AxisDir = GraphicCtl_Data(Num).d_Dir(XYZ)
        End Get
        Set(ByVal Value As Boolean)
            If Num >= 1 And Num <= 32 And XYZ >= 0 And XYZ <= 2 Then
                GraphicCtl_Data(Num).d_Dir(XYZ) = Value
            End If
        End Set
    End Property

    Public Property Grid(ByVal Num As Short) As Boolean
        Get
            Grid = GraphicCtl_Data(Num).d_Grid
        End Get
        Set(ByVal Value As Boolean)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_Grid = Value
            End If
        End Set
    End Property

    Public Property GridInterval(ByVal Num As Short) As Double
        Get
            GridInterval = GraphicCtl_Data(Num).d_GridInterval
        End Get
        Set(ByVal Value As Double)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_GridInterval = Value
            End If
        End Set
    End Property

    Public Property GridColor(ByVal Num As Short) As Integer
        Get
            GridColor = GraphicCtl_Data(Num).d_GridColor
        End Get
        Set(ByVal Value As Integer)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_GridColor = Value
            End If
        End Set
    End Property

    Public Property GridJikuColor(ByVal Num As Short) As Integer
        Get
            GridJikuColor = GraphicCtl_Data(Num).d_GridJikuColor
        End Get
        Set(ByVal Value As Integer)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_GridJikuColor = Value
            End If
        End Set
    End Property

    Public Property AreaBackColor(ByVal Num As Short) As Integer
        Get
            AreaBackColor = GraphicCtl_Data(Num).d_AreaBackColor
        End Get
        Set(ByVal Value As Integer)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_AreaBackColor = Value
            End If
        End Set
    End Property

    Public Property Snap(ByVal Num As Short) As Boolean
        Get
            Snap = GraphicCtl_Data(Num).d_Snap
        End Get
        Set(ByVal Value As Boolean)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_Snap = Value
            End If
        End Set
    End Property

    Public Property MemoryNum(ByVal Num As Short) As Short
        Get
            MemoryNum = GraphicCtl_Data(Num).d_MemoryNum
        End Get
        Set(ByVal Value As Short)
            If Num >= 1 And Num <= 32 Then
                GraphicCtl_Data(Num).d_MemoryNum = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Resets one slot to defaults: disabled, axis numbers 0, area 10000 and direction True on all
    ''' three axes, grid off with interval 1000, snap off, memory count 10, and fixed colors. It
    ''' does no range check, so Num must be a slot whose arrays are already allocated.
    ''' </summary>
    Public Sub Set_Data(ByRef Num As Short)

        GraphicCtl_Data(Num).d_Enable = False
        GraphicCtl_Data(Num).d_AxisCtlType = False
        GraphicCtl_Data(Num).d_Axis(0) = 0
        GraphicCtl_Data(Num).d_Axis(1) = 0
        GraphicCtl_Data(Num).d_Axis(2) = 0
        For Index As Short = 0 To 2
            GraphicCtl_Data(Num).d_Area(Index) = 10000
            GraphicCtl_Data(Num).d_Dir(Index) = True
        Next
        GraphicCtl_Data(Num).d_Grid = False
        GraphicCtl_Data(Num).d_GridInterval = 1000
        GraphicCtl_Data(Num).d_Snap = False
        GraphicCtl_Data(Num).d_MemoryNum = 10
        GraphicCtl_Data(Num).d_GridColor = &HFF0000
        GraphicCtl_Data(Num).d_GridJikuColor = &H0
        GraphicCtl_Data(Num).d_AreaBackColor = &HFFFFFF

    End Sub

    ''' <summary>
    ''' Resets slots 1 to 32 through Set_Data; it must run after the arrays are allocated.
    ''' </summary>
    Sub Class_Initialize_Renamed()
        Dim Index As Short

        For Index = 1 To 32
            Call Set_Data(Index)
        Next Index

    End Sub

    ''' <summary>
    ''' The order matters: Set_Data writes into d_Axis, d_Area and d_Dir, so Initialize must
    ''' allocate them first.
    ''' </summary>
    Public Sub New()
        Dim Index As Short

        For Index = 1 To 32
            GraphicCtl_Data(Index).Initialize()
        Next Index

        Call Class_Initialize_Renamed()
    End Sub

End Class
