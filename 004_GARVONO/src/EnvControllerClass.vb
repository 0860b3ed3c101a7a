' Holds settings and run-time working values for up to 32 motion controller slots, each with up to
' eight axes, in one fixed array of structures indexed by slot number. The constructor first
' allocates every slot's per-axis arrays and then fills each slot with the defaults that Set_Data
' produces for type code 61, so allocation must come before any property is used. Get_Num claims
' the first slot whose Enable flag is False, and Set_Data can later reset any slot to the defaults
' of another type code. Writing an axis Turn value rebuilds that slot's ExeTurn order table
' through Set_SetExeTurn and Get_Aki.
Option Strict Off
Option Explicit On
Friend Class EnvControllerClass
    ''' <summary>
    ''' One element of Controller_Data, holding everything about one controller slot. The per-axis
    ''' arrays are indexed by axis number 1 to 8. Element 0 is allocated, but the setters with an
    ''' Axis 0 broadcast never write it, because they treat Axis 0 as "all axes".
    ''' </summary>
    Private Structure Controller_Env
        Dim d_Enable As Boolean
        Dim d_ControllerType As Short
        Dim d_ControllerName As String
        Dim d_AxisNum As Short
        ''' <summary>
        ''' VBFixedArray(8) gives bounds 0 to 8 but does not allocate the array inside a structure.
        ''' Initialize must run before any element is read or written, or the access fails on an
        ''' array that is still Nothing.
        ''' </summary>
        <VBFixedArray(8)> Dim d_Connect() As Boolean
        <VBFixedArray(8)> Dim d_AxisName() As String
        <VBFixedArray(8)> Dim d_MaxSpeed() As Integer
        <VBFixedArray(8)> Dim d_MinSpeed() As Integer
        <VBFixedArray(8)> Dim d_RateSpeed() As Integer
        <VBFixedArray(8)> Dim d_Range() As Short
        <VBFixedArray(8)> Dim d_PulseRate() As Double
        <VBFixedArray(8)> Dim d_Unit() As String
        <VBFixedArray(8)> Dim d_DefaultPulse() As Double
        <VBFixedArray(8)> Dim d_Speed1() As String
        <VBFixedArray(8)> Dim d_Speed2() As String
        <VBFixedArray(8)> Dim d_Speed3() As String
        <VBFixedArray(8)> Dim d_Speed4() As String
        <VBFixedArray(8)> Dim d_RevDiv() As Short
        <VBFixedArray(8)> Dim d_Resolution() As Single
        <VBFixedArray(8)> Dim d_LsLev() As Boolean
        <VBFixedArray(8)> Dim d_RevOrigin() As Boolean
        Dim d_Hosei As Double '3軸制御のホーセー係数
        Dim d_AnsMode As Boolean
        Dim d_StopTimeOut As Short
        Dim d_CmdTimeOut As Short
        Dim d_Test_Str As String '接続テスト通信
        Dim d_Check_Mode As Short '実行時確認
        Dim d_Check_Str As String '実行時確認
        <VBFixedArray(8)> Dim d_Pitch() As Double
        <VBFixedArray(8)> Dim d_Dist() As Double
        <VBFixedArray(8)> Dim d_Turn() As Short
        <VBFixedArray(8)> Dim d_SetPos() As Boolean
        <VBFixedArray(8)> Dim d_Sync() As Boolean
        Dim d_Trigger As Boolean
        Dim d_IOsign As Short       'Input=1  output=2
        Dim d_IOmode As Boolean     '1:ON 0:OFF
        ''' <summary>
        ''' Execution working values. Set_Data seeds them from Dist, Pitch and the axis number, and
        ''' they are read and written through the Exe properties with no Axis 0 broadcast.
        ''' </summary>
        <VBFixedArray(8)> Dim d_ExePoint() As Integer
        <VBFixedArray(8)> Dim d_ExeCurrent() As Integer
        ''' <summary>
        ''' Axis numbers listed in execution order. Set_SetExeTurn rebuilds this table whenever Turn
        ''' is written, and 0 marks a position not yet filled.
        ''' </summary>
        <VBFixedArray(8)> Dim d_ExeTurn() As Short

        <VBFixedArray(8)> Dim d_ExeDir() As Boolean

        Dim d_ExeBit As Short

        <VBFixedArray(8)> Dim d_ExeIniPos() As Double
        <VBFixedArray(8)> Dim d_ExeCPos() As Double
        Dim d_Hokan As Boolean

        <VBFixedArray(8)> Dim d_ECC_ActorType() As Integer
        <VBFixedArray(8)> Dim d_ECC_AxisHz() As Integer
        <VBFixedArray(8)> Dim d_ECC_AxisVolt() As Integer
        Dim d_ECC_WaitStopType As Short
        Dim d_ECC_InPosition As Integer

        Dim d_GIP101Mode As Boolean

        <VBFixedArray(8)> Dim d_FC911_Type() As Integer

        ''' <summary>
        ''' Allocates every per-axis array with bounds 0 to 8. ReDim without Preserve discards
        ''' earlier contents, so calling this on a filled slot resets its axis data to zeros, False
        ''' and Nothing strings.
        ''' </summary>
        Sub Initialize()
            ReDim d_Connect(8)
            ReDim d_AxisName(8)
            ReDim d_MaxSpeed(8)
            ReDim d_MinSpeed(8)
            ReDim d_RateSpeed(8)
            ReDim d_Range(8)
            ReDim d_PulseRate(8)
            ReDim d_Unit(8)
            ReDim d_DefaultPulse(8)
            ReDim d_Speed1(8)
            ReDim d_Speed2(8)
            ReDim d_Speed3(8)
            ReDim d_Speed4(8)
            ReDim d_RevDiv(8)
            ReDim d_Resolution(8)
            ReDim d_LsLev(8)
            ReDim d_RevOrigin(8)
            ReDim d_Pitch(8)
            ReDim d_Dist(8)
            ReDim d_Turn(8)
            ReDim d_SetPos(8)
            ReDim d_Sync(8)
            ReDim d_ExePoint(8)
            ReDim d_ExeCurrent(8)
            ReDim d_ExeTurn(8)
            ReDim d_ExeDir(8)
            ReDim d_ExeIniPos(8)
            ReDim d_ExeCPos(8)
            ReDim d_ECC_ActorType(8)
            ReDim d_ECC_AxisHz(8)
            ReDim d_ECC_AxisVolt(8)
            ReDim d_FC911_Type(8)
        End Sub
    End Structure

    ''' <summary>
    ''' Has 33 elements, 0 to 32, and the class works with slots 1 to 32. Element 0 is never passed
    ''' to Initialize or Set_Data, so its per-axis arrays stay Nothing.
    ''' </summary>
    Private Controller_Data(32) As Controller_Env


    ''' <summary>
    ''' Resets all 32 slots to the type 61 defaults. Set_Data maps that code to four connected axes,
    ''' AnsMode True, the general S/F/R speed strings, limits 10000/3000/200 and pulse units. Every
    ''' slot ends with Enable False, so afterwards Get_Count returns 32. The per-axis arrays must
    ''' already exist.
    ''' </summary>
    Public Sub Class_Initialize_Renamed()
        Dim Num As Short

        For Num = 1 To 32
            Call Set_Data(Num, 61)
        Next
    End Sub

    ''' <summary>
    ''' The per-axis arrays are allocated before Class_Initialize_Renamed runs because Set_Data
    ''' writes into every one of them. Reversing the two steps would write into arrays that are
    ''' still Nothing.
    ''' </summary>
    Public Sub New()
        Dim Num As Short

        For Num = 1 To 32
            Controller_Data(Num).Initialize()
        Next
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Default member, so obj(n) reads or writes the Enable flag of slot n. False marks the slot as
    ''' free for Get_Num and is what Get_Count counts.
    ''' </summary>
    Default Public Property Enable(ByVal Num As Short) As Boolean
        Get
            ' The read has no range check, so Num outside 0 to 32 raises IndexOutOfRangeException.
            Enable = Controller_Data(Num).d_Enable
        End Get
        Set(ByVal Value As Boolean)
            ' Writes outside slots 1 to 32 are ignored without error. ControllerName,
            ' ControllerType, AxisNum, Test_Str, Check_Mode and Check_Str use the same guard.
            If Num >= 1 And Num <= 32 Then
                Controller_Data(Num).d_Enable = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The in-use flag (Enable) under the name the older settings reader sets.
    ''' </summary>
    Public WriteOnly Property Env_RegFlg(ByVal Num As Short) As Boolean
        Set(ByVal Value As Boolean)
            ' Routed through Enable so the 1 to 32 slot guard also applies here.
            Enable(Num) = Value
        End Set
    End Property

    ''' <summary>
    ''' Set_Data never assigns this field, so a name survives a reset of the slot to another type's
    ''' defaults.
    ''' </summary>
    Public Property ControllerName(ByVal Num As Short) As String
        Get
            ControllerName = Controller_Data(Num).d_ControllerName
        End Get
        Set(ByVal Value As String)
            If Num >= 1 And Num <= 32 Then
                Controller_Data(Num).d_ControllerName = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data stores its type code here. Changing the value through this property does not
    ''' reapply any type defaults.
    ''' </summary>
    Public Property ControllerType(ByVal Num As Short) As Short
        Get
            ControllerType = Controller_Data(Num).d_ControllerType
        End Get
        Set(ByVal Value As Short)
            If Num >= 1 And Num <= 32 Then
                Controller_Data(Num).d_ControllerType = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Axis count for the slot. Set_Data derives it from the type code and marks axes 1 to AxisNum
    ''' as connected. Set_SetExeTurn and Get_Aki loop only up to this value, so it must stay within
    ''' 0 to 8 for those loops to stay inside the arrays, and 0 makes both loops empty.
    ''' </summary>
    Public Property AxisNum(ByVal Num As Short) As Short
        Get
            AxisNum = Controller_Data(Num).d_AxisNum
        End Get
        Set(ByVal Value As Short)
            If Num >= 1 And Num <= 32 Then
                Controller_Data(Num).d_AxisNum = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' On write, Axis 0 means every axis 1 to 8, and any other axis number outside 1 to 8 is
    ''' ignored. All per-axis settings from here to RevOrigin, and Pitch, Dist, SetPos and Sync,
    ''' follow the same pattern.
    ''' </summary>
    Public Property Connect(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            ' Reads index the array directly. Axis 0 therefore returns element 0, which the
            ' broadcast never writes, rather than any combined value.
            Connect = Controller_Data(Num).d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Connect(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Connect(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data fills the names from the type code and the Language flag. A value written here
    ''' persists until the next Set_Data on the slot.
    ''' </summary>
    Public Property AxisName(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            AxisName = Controller_Data(Num).d_AxisName(Axis)
        End Get
        Set(ByVal Value As String)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_AxisName(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_AxisName(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' No ordering between MaxSpeed, MinSpeed and RateSpeed is enforced here. In Set_Data's
    ''' defaults MinSpeed is at or below MaxSpeed, for example 3000 and 10000 for most codes.
    ''' </summary>
    Public Property MaxSpeed(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            MaxSpeed = Controller_Data(Num).d_MaxSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_MaxSpeed(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_MaxSpeed(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property MinSpeed(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            MinSpeed = Controller_Data(Num).d_MinSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_MinSpeed(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_MinSpeed(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property RateSpeed(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            RateSpeed = Controller_Data(Num).d_RateSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_RateSpeed(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_RateSpeed(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property Range(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            Range = Controller_Data(Num).d_Range(Axis)
        End Get
        Set(ByVal Value As Short)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Range(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Range(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data's default depends on the type code. For example, type 4 gets 0.25, types 74 and 75
    ''' get 100, and any code not listed there gets 0.05.
    ''' </summary>
    Public Property PulseRate(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            PulseRate = Controller_Data(Num).d_PulseRate(Axis)
        End Get
        Set(ByVal Value As Double)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_PulseRate(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_PulseRate(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data chooses between mm, a micrometre text, nm or a pulse text by type code. The non-mm
    ''' choices also depend on Language.
    ''' </summary>
    Public Property unit(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            unit = Controller_Data(Num).d_Unit(Axis)
        End Get
        Set(ByVal Value As String)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Unit(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Unit(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property DefaultPulse(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            DefaultPulse = Controller_Data(Num).d_DefaultPulse(Axis)
        End Get
        Set(ByVal Value As Double)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_DefaultPulse(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_DefaultPulse(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Speed1 to Speed4 are kept as text whose format depends on the type code. Set_Data writes
    ''' strings such as S100F1000R200, plain numbers such as 120, or colon pairs such as
    ''' 1000000:1000. Nothing in this class parses or checks them.
    ''' </summary>
    Public Property Speed1(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed1 = Controller_Data(Num).d_Speed1(Axis)
        End Get
        Set(ByVal Value As String)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Speed1(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Speed1(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property Speed2(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed2 = Controller_Data(Num).d_Speed2(Axis)
        End Get
        Set(ByVal Value As String)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Speed2(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Speed2(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property Speed3(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed3 = Controller_Data(Num).d_Speed3(Axis)
        End Get
        Set(ByVal Value As String)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Speed3(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Speed3(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property Speed4(ByVal Num As Short, ByVal Axis As Short) As String
        Get
            Speed4 = Controller_Data(Num).d_Speed4(Axis)
        End Get
        Set(ByVal Value As String)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Speed4(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Speed4(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data sets 2 for every axis of every type code.
    ''' </summary>
    Public Property RevDiv(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            RevDiv = Controller_Data(Num).d_RevDiv(Axis)
        End Get
        Set(ByVal Value As Short)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_RevDiv(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_RevDiv(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data sets 80 for every axis of every type code.
    ''' </summary>
    Public Property Resolution(ByVal Num As Short, ByVal Axis As Short) As Single
        Get
            Resolution = Controller_Data(Num).d_Resolution(Axis)
        End Get
        Set(ByVal Value As Single)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Resolution(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Resolution(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data sets True for every axis, except type 78, which gets False.
    ''' </summary>
    Public Property LsLev(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            LsLev = Controller_Data(Num).d_LsLev(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_LsLev(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_LsLev(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data sets True for every axis of every type code.
    ''' </summary>
    Public Property RevOrigin(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            RevOrigin = Controller_Data(Num).d_RevOrigin(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_RevOrigin(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_RevOrigin(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter writes straight to Controller_Data(Num) without the 1 to 32 guard. So do the
    ''' setters of CmdTimeOut, Hosei, AnsMode, Trigger, IOsign, IOmode and all the Exe, ECC,
    ''' GIP101Mode and FC911_Type properties, so Num above 32 raises IndexOutOfRangeException. The
    ''' Set_Data default is 30 for every type.
    ''' </summary>
    Public Property StopTimeOut(ByVal Num As Short) As Short
        Get
            StopTimeOut = Controller_Data(Num).d_StopTimeOut
        End Get

        Set(ByVal Value As Short)
            Controller_Data(Num).d_StopTimeOut = Value
        End Set
    End Property

    ''' <summary>
    ''' The Set_Data default is 60 for type 77 and 20 for every other code.
    ''' </summary>
    Public Property CmdTimeOut(ByVal Num As Short) As Short
        Get
            CmdTimeOut = Controller_Data(Num).d_CmdTimeOut
        End Get

        Set(ByVal Value As Short)
            Controller_Data(Num).d_CmdTimeOut = Value
        End Set
    End Property

    ''' <summary>
    ''' The Set_Data default is 100 for every type code.
    ''' </summary>
    Public Property Hosei(ByVal Num As Short) As Double
        Get
            Hosei = Controller_Data(Num).d_Hosei
        End Get
        Set(ByVal Value As Double)

            Controller_Data(Num).d_Hosei = Value

        End Set
    End Property

    ''' <summary>
    ''' Set_Data sets False for types 1 to 4, 50 to 53, 62 to 69 and 78, and True for every other
    ''' code. Set_Data also reads this value inside its axis loop when choosing type 5's speed
    ''' strings.
    ''' </summary>
    Public Property AnsMode(ByVal Num As Short) As Boolean
        Get
            AnsMode = Controller_Data(Num).d_AnsMode
        End Get
        Set(ByVal Value As Boolean)

            Controller_Data(Num).d_AnsMode = Value

        End Set
    End Property

    ''' <summary>
    ''' Set_Data resets Test_Str and Check_Str to empty strings.
    ''' </summary>
    Public Property Test_Str(ByVal Num As Short) As String
        Get
            Test_Str = Controller_Data(Num).d_Test_Str
        End Get
        Set(ByVal Value As String)
            If Num >= 1 And Num <= 32 Then
                Controller_Data(Num).d_Test_Str = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Set_Data does not assign Check_Mode, so it keeps its earlier value, which is 0 in a freshly
    ''' constructed object.
    ''' </summary>
    Public Property Check_Mode(ByVal Num As Short) As Short
        Get
            Check_Mode = Controller_Data(Num).d_Check_Mode
        End Get
        Set(ByVal Value As Short)
            If Num >= 1 And Num <= 32 Then
                Controller_Data(Num).d_Check_Mode = Value
            End If
        End Set
    End Property
    Public Property Check_Str(ByVal Num As Short) As String
        Get
            Check_Str = Controller_Data(Num).d_Check_Str
        End Get
        Set(ByVal Value As String)
            If Num >= 1 And Num <= 32 Then
                Controller_Data(Num).d_Check_Str = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pitch and Dist together fix the starting ExePoint in Set_Data. Changing either one through
    ''' its property does not recompute ExePoint.
    ''' </summary>
    Public Property Pitch(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            Pitch = Controller_Data(Num).d_Pitch(Axis)
        End Get
        Set(ByVal Value As Double)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Pitch(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Pitch(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property Dist(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            Dist = Controller_Data(Num).d_Dist(Axis)
        End Get
        Set(ByVal Value As Double)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    ' Stored as a magnitude, so writing -20 keeps 20. The single-axis branch below
                    ' does the same.
                    Controller_Data(Num).d_Dist(LP) = Math.Abs(Value)
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Dist(Axis) = Math.Abs(Value)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Position of the axis in the execution order. Every accepted write rebuilds ExeTurn for the
    ''' whole slot.
    ''' </summary>
    Public Property Turn(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            Turn = Controller_Data(Num).d_Turn(Axis)
        End Get
        Set(ByVal Value As Short)
            Dim LP As Short
            ' The broadcast path stores any value, not just 1 to 8. Writing 1 to all axes puts
            ' every axis at the first position, and ExeTurn becomes 1, 2, ..., AxisNum. Writing 9
            ' matches no position, and ExeTurn stays all 0.
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Turn(LP) = Value
                Next
                Set_SetExeTurn(Num)
            Else
                If Axis >= 1 And Axis <= 8 Then
                    ' A single-axis value outside 1 to 8 is dropped, and ExeTurn is not rebuilt.
                    If Value >= 1 And Value <= 8 Then
                        Controller_Data(Num).d_Turn(Axis) = Value
                        Call Set_SetExeTurn(Num)
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data defaults SetPos to True and Sync to False on every axis.
    ''' </summary>
    Public Property SetPos(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            SetPos = Controller_Data(Num).d_SetPos(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_SetPos(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_SetPos(Axis) = Value
                End If
            End If
        End Set
    End Property

    Public Property Sync(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            Sync = Controller_Data(Num).d_Sync(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Dim LP As Short
            If Axis = 0 Then
                For LP = 1 To 8
                    Controller_Data(Num).d_Sync(LP) = Value
                Next
            Else
                If Axis >= 1 And Axis <= 8 Then
                    Controller_Data(Num).d_Sync(Axis) = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set_Data resets Trigger to False, IOsign to 0, IOmode to False, ExeBit to 0 and Hokan to
    ''' False.
    ''' </summary>
    Public Property Trigger(ByVal Num As Short) As Boolean
        Get
            Trigger = Controller_Data(Num).d_Trigger
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_Trigger = Value
        End Set
    End Property

    Public Property IOsign(ByVal Num As Short) As Short
        Get
            IOsign = Controller_Data(Num).d_IOsign
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_IOsign = Value
        End Set
    End Property

    Public Property IOmode(ByVal Num As Short) As Boolean
        Get
            IOmode = Controller_Data(Num).d_IOmode
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_IOmode = Value
        End Set
    End Property


    ''' <summary>
    ''' Unlike the settings above, the Exe properties have no Axis 0 broadcast and no range check,
    ''' so Axis 0 reads and writes element 0 itself. ExePoint starts at |Dist / Pitch| from
    ''' Set_Data.
    ''' </summary>
    Public Property ExePoint(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            ExePoint = Controller_Data(Num).d_ExePoint(Axis)
        End Get
        Set(ByVal Value As Integer)
            Controller_Data(Num).d_ExePoint(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' Set_Data starts every axis at 1.
    ''' </summary>
    Public Property ExeCurrent(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            ExeCurrent = Controller_Data(Num).d_ExeCurrent(Axis)
        End Get
        Set(ByVal Value As Integer)
            Controller_Data(Num).d_ExeCurrent(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' Set_SetExeTurn writes this table. A value written directly here is overwritten the next time
    ''' Turn is written for the slot.
    ''' </summary>
    Public Property ExeTurn(ByVal Num As Short, ByVal Axis As Short) As Short
        Get
            ExeTurn = Controller_Data(Num).d_ExeTurn(Axis)
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_ExeTurn(Axis) = Value
        End Set
    End Property


    ''' <summary>
    ''' Set_Data starts every axis at True.
    ''' </summary>
    Public Property ExeDir(ByVal Num As Short, ByVal Axis As Short) As Boolean
        Get
            ExeDir = Controller_Data(Num).d_ExeDir(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_ExeDir(Axis) = Value
        End Set
    End Property


    Public Property ExeBit(ByVal Num As Short) As Short
        Get
            ExeBit = Controller_Data(Num).d_ExeBit
        End Get
        Set(ByVal Value As Short)
            Controller_Data(Num).d_ExeBit = Value
        End Set
    End Property


    ''' <summary>
    ''' Set_Data starts ExeIniPos and ExeCPos at 0 on every axis.
    ''' </summary>
    Public Property ExeIniPos(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            ExeIniPos = Controller_Data(Num).d_ExeIniPos(Axis)
        End Get
        Set(ByVal Value As Double)
            Controller_Data(Num).d_ExeIniPos(Axis) = Value
        End Set
    End Property

    Public Property ExeCPos(ByVal Num As Short, ByVal Axis As Short) As Double
        Get
            ExeCPos = Controller_Data(Num).d_ExeCPos(Axis)
        End Get
        Set(ByVal Value As Double)
            Controller_Data(Num).d_ExeCPos(Axis) = Value
        End Set
    End Property

    Public Property Hokan(ByVal Num As Short) As Boolean
        Get
            Hokan = Controller_Data(Num).d_Hokan
        End Get
        Set(ByVal Value As Boolean)
            Controller_Data(Num).d_Hokan = Value
        End Set
    End Property

    ''' <summary>
    ''' The Set_Data defaults are ActorType 1, AxisHz 1000 and AxisVolt 40 per axis, plus InPosition
    ''' 100 and WaitStopType 0 for the slot.
    ''' </summary>
    Public Property ECC_ActorType(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            ECC_ActorType = Controller_Data(Num).d_ECC_ActorType(Axis)
        End Get
        Set(ByVal Value As Integer)

            Controller_Data(Num).d_ECC_ActorType(Axis) = Value

        End Set
    End Property

    Public Property ECC_InPosition(ByVal Num As Short) As Integer
        Get
            ECC_InPosition = Controller_Data(Num).d_ECC_InPosition
        End Get
        Set(ByVal Value As Integer)

            Controller_Data(Num).d_ECC_InPosition = Value

        End Set
    End Property

    ''' <summary>
    ''' The property is declared Integer while the field is Short. With Option Strict Off the value
    ''' is narrowed on store, and anything outside -32768 to 32767 raises OverflowException.
    ''' </summary>
    Public Property ECC_WaitStopType(ByVal Num As Short) As Integer
        Get
            ECC_WaitStopType = Controller_Data(Num).d_ECC_WaitStopType
        End Get
        Set(ByVal Value As Integer)

            Controller_Data(Num).d_ECC_WaitStopType = Value

        End Set
    End Property
    Public Property ECC_AxisHz(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            ECC_AxisHz = Controller_Data(Num).d_ECC_AxisHz(Axis)
        End Get
        Set(ByVal Value As Integer)

            Controller_Data(Num).d_ECC_AxisHz(Axis) = Value

        End Set
    End Property
    Public Property ECC_AxisVolt(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            ECC_AxisVolt = Controller_Data(Num).d_ECC_AxisVolt(Axis)
        End Get
        Set(ByVal Value As Integer)

            Controller_Data(Num).d_ECC_AxisVolt(Axis) = Value

        End Set
    End Property

    ''' <summary>
    ''' Set_Data sets True for every type code.
    ''' </summary>
    Public Property GIP101Mode(ByVal Num As Short) As Boolean
        Get
            GIP101Mode = Controller_Data(Num).d_GIP101Mode
        End Get
        Set(ByVal Value As Boolean)

            Controller_Data(Num).d_GIP101Mode = Value

        End Set
    End Property

    ''' <summary>
    ''' Set_Data writes 1 only for type 78. For other codes the element keeps its earlier value,
    ''' which is 0 right after allocation.
    ''' </summary>
    Public Property FC911_Type(ByVal Num As Short, ByVal Axis As Short) As Integer
        Get
            FC911_Type = Controller_Data(Num).d_FC911_Type(Axis)
        End Get
        Set(ByVal Value As Integer)
            Controller_Data(Num).d_FC911_Type(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' Claims a slot. It scans 1 to 32, marks the first slot with Enable False as in use and
    ''' returns that slot's number. It returns 0 when all 32 are enabled. Claiming does not reset
    ''' the slot's settings, and Set_Data itself sets Enable back to False, so running Set_Data
    ''' after Get_Num frees the slot again unless Enable is set True afterwards.
    ''' </summary>
    Public Function Get_Num() As Short
        Dim Num As Short

        For Num = 1 To 32
            If Enable(Num) = False Then
                Enable(Num) = True
                Get_Num = Num
                Exit Function
            End If
        Next
        Get_Num = 0
    End Function


    ''' <summary>
    ''' Resets slot Num to the defaults for type code Mark_Type, covering the slot-level values and
    ''' axes 1 to 8 of each per-axis array. ControllerName and Check_Mode are left as they are. Some
    ''' per-axis values are set only for certain codes. Num and Mark_Type are ByRef but only read,
    ''' and Num is not range checked.
    ''' </summary>
    Public Sub Set_Data(ByRef Num As Short, ByRef Mark_Type As Short)
        Dim LP As Short

        ' Clears the in-use flag. See Get_Num for how this interacts with claiming.
        Controller_Data(Num).d_Enable = False
        Controller_Data(Num).d_ControllerType = Mark_Type

        ' Axis count by type code. The listed codes get four, three or one axis. Type 73 gets 4
        ' when Mode_PGCHIT is True and 8 otherwise, type 76 gets 3, and any other code gets 2. For
        ' example, type 61 gives 4 and type 5 gives 2.
        If Mark_Type = 24 Or Mark_Type = 9 Or Mark_Type = 10 Or Mark_Type = 11 Or Mark_Type = 52 Or Mark_Type = 53 _
                Or Mark_Type = 61 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Or Mark_Type = 74 Then
            Controller_Data(Num).d_AxisNum = 4
        ElseIf Mark_Type = 12 Or Mark_Type = 33 Or Mark_Type = 75 Then
            Controller_Data(Num).d_AxisNum = 3
        ElseIf Mark_Type = 13 Or Mark_Type = 15 Or Mark_Type = 31 Or Mark_Type = 34 Or Mark_Type = 72 Then
            Controller_Data(Num).d_AxisNum = 1
        ElseIf Mark_Type = 73 Then
            If Mode_PGCHIT = True Then
                Controller_Data(Num).d_AxisNum = 4
            Else
                Controller_Data(Num).d_AxisNum = 8
            End If
        ElseIf Mark_Type = 76 Then
            Controller_Data(Num).d_AxisNum = 3
        Else
            Controller_Data(Num).d_AxisNum = 2
        End If

        Controller_Data(Num).d_StopTimeOut = 30
        ' Only type 77 gets the longer command timeout of 60, and every other code gets 20.
        If Mark_Type = 77 Then
            Controller_Data(Num).d_CmdTimeOut = 60
        Else
            Controller_Data(Num).d_CmdTimeOut = 20
        End If

        Controller_Data(Num).d_Test_Str = ""
        Controller_Data(Num).d_Check_Str = ""
        ' AnsMode must be set before the axis loop below, because that loop reads AnsMode(Num) for
        ' type 5.
        If Mark_Type = 3 Or Mark_Type = 1 Or Mark_Type = 2 Then
            Controller_Data(Num).d_AnsMode = False
        ElseIf Mark_Type = 4 Then
            Controller_Data(Num).d_AnsMode = False
        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
            Controller_Data(Num).d_AnsMode = False
        ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
            Controller_Data(Num).d_AnsMode = False
        ElseIf Mark_Type = 78 Then
            Controller_Data(Num).d_AnsMode = False
        Else
            Controller_Data(Num).d_AnsMode = True
        End If

        Controller_Data(Num).d_Hosei = 100
        Controller_Data(Num).d_Trigger = False
        Controller_Data(Num).d_IOsign = 0                   '(Input = 1 Output =2)
        Controller_Data(Num).d_IOmode = 0                   '(ON = 1 OFF = 0)
        Controller_Data(Num).d_ExeBit = 0
        Controller_Data(Num).d_Hokan = 0

        ' Per-axis defaults for axes 1 to 8. Element 0 of each array is left untouched.
        For LP = 1 To 8
            ' For type 5, the branch above has just set AnsMode True, so Not AnsMode(Num) is
            ' False. Type 5 therefore falls through to the final Else strings, S100F1000R200 and
            ' the rest, and only types 1, 2 and 3 take this branch here.
            If Mark_Type = 3 Or Mark_Type = 1 Or Mark_Type = 2 Or (Mark_Type = 5 And Not AnsMode(Num)) Then
                Controller_Data(Num).d_Speed1(LP) = "2S100F1000R200S100F1000R200"
                Controller_Data(Num).d_Speed2(LP) = "2S500F5000R200S500F5000R200"
                Controller_Data(Num).d_Speed3(LP) = "2S750F7500R200S750F7500R200"
                Controller_Data(Num).d_Speed4(LP) = "2S1000F10000R200S1000F10000R200"
            ElseIf Mark_Type = 4 Then
                Controller_Data(Num).d_Speed1(LP) = "120"
                Controller_Data(Num).d_Speed2(LP) = "2000"
                Controller_Data(Num).d_Speed3(LP) = "4000"
                Controller_Data(Num).d_Speed4(LP) = "6000"
            ElseIf Mark_Type = 15 Then
                Controller_Data(Num).d_Speed1(LP) = "S100F1000R200"
                Controller_Data(Num).d_Speed2(LP) = "S500F5000R200"
                Controller_Data(Num).d_Speed3(LP) = "S700F7000R200"
                Controller_Data(Num).d_Speed4(LP) = "S1000F10000R200"
            ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
                Controller_Data(Num).d_Speed1(LP) = "0"
                Controller_Data(Num).d_Speed2(LP) = "10"
                Controller_Data(Num).d_Speed3(LP) = "20"
                Controller_Data(Num).d_Speed4(LP) = "31"
            ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
                Controller_Data(Num).d_Speed1(LP) = "S0F100R100"
                Controller_Data(Num).d_Speed2(LP) = "S0F5000R100"
                Controller_Data(Num).d_Speed3(LP) = "S0F30000R100"
                Controller_Data(Num).d_Speed4(LP) = "S0F100000R100"
            ElseIf Mark_Type = 72 Then
                Controller_Data(Num).d_Speed1(LP) = "S100F1000R200"
                Controller_Data(Num).d_Speed2(LP) = "S500F5000R200"
                Controller_Data(Num).d_Speed3(LP) = "S750F7500R200"
                Controller_Data(Num).d_Speed4(LP) = "S1000F10000R200"
            ElseIf Mark_Type = 74 Or Mark_Type = 73 Or Mark_Type = 75 Then
                ' Mode_PGCHIT switches types 73, 74 and 75 between two speed tables. The same flag
                ' selects their speed limits and, for type 73, the pulse rate and axis count.
                If Mode_PGCHIT <> True Then
                    Controller_Data(Num).d_Speed1(LP) = "S10000F100000R200"
                    Controller_Data(Num).d_Speed2(LP) = "S30000F300000R200"
                    Controller_Data(Num).d_Speed3(LP) = "S70000F700000R200"
                    Controller_Data(Num).d_Speed4(LP) = "S100000F1000000R200"
                Else
                    Controller_Data(Num).d_Speed1(LP) = "S1000F10000R200"
                    Controller_Data(Num).d_Speed2(LP) = "S3000F30000R200"
                    Controller_Data(Num).d_Speed3(LP) = "S7000F70000R200"
                    Controller_Data(Num).d_Speed4(LP) = "S10000F100000R200"
                End If
            ElseIf Mark_Type = 76 Then
                Controller_Data(Num).d_Speed1(LP) = "1000"
                Controller_Data(Num).d_Speed2(LP) = "2000"
                Controller_Data(Num).d_Speed3(LP) = "3000"
                Controller_Data(Num).d_Speed4(LP) = "4000"
            ElseIf Mark_Type = 77 Then
                Controller_Data(Num).d_Speed1(LP) = "1"
                Controller_Data(Num).d_Speed2(LP) = "3"
                Controller_Data(Num).d_Speed3(LP) = "5"
                Controller_Data(Num).d_Speed4(LP) = "8"
            ElseIf Mark_Type = 78 Then
                Controller_Data(Num).d_Speed1(LP) = "1000000:1000"
                Controller_Data(Num).d_Speed2(LP) = "2000000:1200"
                Controller_Data(Num).d_Speed3(LP) = "3000000:1500"
                Controller_Data(Num).d_Speed4(LP) = "5000000:2000"
            Else
                Controller_Data(Num).d_Speed1(LP) = "S100F1000R200"
                Controller_Data(Num).d_Speed2(LP) = "S500F5000R200"
                Controller_Data(Num).d_Speed3(LP) = "S750F7500R200"
                Controller_Data(Num).d_Speed4(LP) = "S1000F10000R200"
            End If
            ' Axes up to AxisNum are connected. With AxisNum 4, axes 1 to 4 become True and 5 to 8
            ' False, and type 73 with 8 axes connects all of them.
            If LP > Controller_Data(Num).d_AxisNum Then
                Controller_Data(Num).d_Connect(LP) = False
            Else
                Controller_Data(Num).d_Connect(LP) = True
            End If
            ' Types 52 and 53 split the axes into two groups. Axes 1 and 2 are numbered 1 and 2 in
            ' Group1, and axes 3 to 8 are renumbered from 1 in Group2, so axis 5 gets 3. In LP - 2
            ' & text the subtraction binds before &, so the number is computed first.
            If Mark_Type = 52 Or Mark_Type = 53 Then
                If LP < 3 Then
                    ' Language True selects the Japanese literal text, and otherwise the axis
                    ' prefix comes from the str200 resource.
                    If Language = True Then
                        Controller_Data(Num).d_AxisName(LP) = LP & "軸(Group1)"
                    Else
                        Controller_Data(Num).d_AxisName(LP) = My.Resources.str200 & LP & "(Group1)"
                    End If

                Else
                    If Language = True Then
                        Controller_Data(Num).d_AxisName(LP) = LP - 2 & "軸(Group2)"
                    Else
                        Controller_Data(Num).d_AxisName(LP) = My.Resources.str200 & LP - 2 & "(Group2)"
                    End If

                End If
            Else
                If Language = True Then
                    Controller_Data(Num).d_AxisName(LP) = LP & "軸"
                Else
                    Controller_Data(Num).d_AxisName(LP) = My.Resources.str200 & LP
                End If

            End If
            ' Speed limits by type code. Type 77 sets only MaxSpeed to 8 and leaves MinSpeed,
            ' RateSpeed and Range at the slot's earlier values, which are 0 right after
            ' allocation.
            If Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
                Controller_Data(Num).d_MaxSpeed(LP) = 31
                Controller_Data(Num).d_MinSpeed(LP) = 31
                Controller_Data(Num).d_RateSpeed(LP) = 31
                Controller_Data(Num).d_Range(LP) = 2

            ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
                Controller_Data(Num).d_MaxSpeed(LP) = 30000
                Controller_Data(Num).d_MinSpeed(LP) = 0
                Controller_Data(Num).d_RateSpeed(LP) = 100
                Controller_Data(Num).d_Range(LP) = 2
            ElseIf Mark_Type = 72 Then
                Controller_Data(Num).d_MaxSpeed(LP) = 25000
                Controller_Data(Num).d_MinSpeed(LP) = 10000
                Controller_Data(Num).d_RateSpeed(LP) = 200
                Controller_Data(Num).d_Range(LP) = 2
            ElseIf Mark_Type = 74 Or Mark_Type = 73 Or Mark_Type = 75 Then
                If Mode_PGCHIT <> True Then
                    Controller_Data(Num).d_MaxSpeed(LP) = 100000
                    Controller_Data(Num).d_MinSpeed(LP) = 10000
                    Controller_Data(Num).d_RateSpeed(LP) = 200
                    Controller_Data(Num).d_Range(LP) = 2
                Else
                    Controller_Data(Num).d_MaxSpeed(LP) = 10000
                    Controller_Data(Num).d_MinSpeed(LP) = 1000
                    Controller_Data(Num).d_RateSpeed(LP) = 200
                    Controller_Data(Num).d_Range(LP) = 2
                End If
            ElseIf Mark_Type = 77 Then
                Controller_Data(Num).d_MaxSpeed(LP) = 8
            ElseIf Mark_Type = 78 Then
                Controller_Data(Num).d_MaxSpeed(LP) = 5000000
                Controller_Data(Num).d_MinSpeed(LP) = 0
                Controller_Data(Num).d_RateSpeed(LP) = 2000
                Controller_Data(Num).d_Range(LP) = 2
            Else
                Controller_Data(Num).d_MaxSpeed(LP) = 10000
                Controller_Data(Num).d_MinSpeed(LP) = 3000
                Controller_Data(Num).d_RateSpeed(LP) = 200
                Controller_Data(Num).d_Range(LP) = 2
            End If
            ' Pulse rate by type code. Codes 62 to 69 map in pairs: 62 and 66 get 0.01, 63 and 67
            ' get 0.02, 64 and 68 get 0.05, and 65 and 69 get 0.1.
            If Mark_Type = 4 Then
                Controller_Data(Num).d_PulseRate(LP) = 0.25
            ElseIf Mark_Type = 5 Then
                Controller_Data(Num).d_PulseRate(LP) = 0.5
            ElseIf Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Then
                Controller_Data(Num).d_PulseRate(LP) = 0.001
            ElseIf Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then
                Controller_Data(Num).d_PulseRate(LP) = 1
            ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
                Controller_Data(Num).d_PulseRate(LP) = 1
            ElseIf Mark_Type = 65 Or Mark_Type = 69 Then
                Controller_Data(Num).d_PulseRate(LP) = 0.1
            ElseIf Mark_Type = 64 Or Mark_Type = 68 Then
                Controller_Data(Num).d_PulseRate(LP) = 0.05
            ElseIf Mark_Type = 63 Or Mark_Type = 67 Then
                Controller_Data(Num).d_PulseRate(LP) = 0.02
            ElseIf Mark_Type = 62 Or Mark_Type = 66 Then
                Controller_Data(Num).d_PulseRate(LP) = 0.01
            ElseIf Mark_Type = 74 Or Mark_Type = 75 Then
                Controller_Data(Num).d_PulseRate(LP) = 100
            ElseIf Mark_Type = 73 Then
                If Mode_PGCHIT <> True Then
                    Controller_Data(Num).d_PulseRate(LP) = 100
                Else
                    Controller_Data(Num).d_PulseRate(LP) = 0.05
                End If
            ElseIf Mark_Type = 78 Then
                Controller_Data(Num).d_PulseRate(LP) = 1
            Else
                Controller_Data(Num).d_PulseRate(LP) = 0.05
            End If
            ' Units: types 62 to 69 get mm regardless of Language. The other choices use a literal
            ' when Language is True and a resource string otherwise, except type 78, which uses
            ' literals in both cases.
            If Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
                Controller_Data(Num).d_Unit(LP) = "mm"
            ElseIf Mark_Type = 74 Or Mark_Type = 73 Or Mark_Type = 75 Or Mark_Type = 77 Then
                If Language = True Then
                    Controller_Data(Num).d_Unit(LP) = "μｍ"
                Else
                    Controller_Data(Num).d_Unit(LP) = My.Resources.str195
                End If
            ElseIf Mark_Type = 78 Then
                If Language = True Then
                    Controller_Data(Num).d_Unit(LP) = "nm"
                Else
                    Controller_Data(Num).d_Unit(LP) = "Nano"
                End If
            Else
                If Language = True Then
                    Controller_Data(Num).d_Unit(LP) = "パルス"
                Else
                    Controller_Data(Num).d_Unit(LP) = My.Resources.str194
                End If
            End If
            ' DefaultPulse, Pitch and Dist are set together, and Dist is always twice Pitch. That
            ' makes the ExePoint computed below come out as 2 for every type code.
            If Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 _
               Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then
                Controller_Data(Num).d_DefaultPulse(LP) = 10
                Controller_Data(Num).d_Pitch(LP) = 10
                Controller_Data(Num).d_Dist(LP) = 20
            ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
                Controller_Data(Num).d_DefaultPulse(LP) = 100
                Controller_Data(Num).d_Pitch(LP) = 100
                Controller_Data(Num).d_Dist(LP) = 200
            ElseIf Mark_Type = 78 Then
                Controller_Data(Num).d_DefaultPulse(LP) = 100
                Controller_Data(Num).d_Pitch(LP) = 100
                Controller_Data(Num).d_Dist(LP) = 200
            Else
                Controller_Data(Num).d_DefaultPulse(LP) = 1000
                Controller_Data(Num).d_Pitch(LP) = 1000
                Controller_Data(Num).d_Dist(LP) = 2000
            End If

            ' These defaults are common to every type code. Type 78 overrides LsLev just after.
            Controller_Data(Num).d_RevDiv(LP) = 2
            Controller_Data(Num).d_Resolution(LP) = 80
            Controller_Data(Num).d_LsLev(LP) = True

            If Mark_Type = 78 Then
                Controller_Data(Num).d_LsLev(LP) = False
                Controller_Data(Num).d_FC911_Type(LP) = 1
            End If

            Controller_Data(Num).d_RevOrigin(LP) = True

            ' Turn and ExeTurn start as the identity order, with axis n at position n. For axes 1
            ' to AxisNum this matches what Set_SetExeTurn would build from these Turn values.
            Controller_Data(Num).d_Turn(LP) = LP
            Controller_Data(Num).d_SetPos(LP) = True
            Controller_Data(Num).d_Sync(LP) = False

            ' ExePoint = |Dist / Pitch|, divided as Decimal and then converted to Integer with
            ' rounding to the nearest value, ties to even. With the defaults this is 2000 / 1000 =
            ' 2. The Pitch check keeps the division from dividing by zero.
            If Controller_Data(Num).d_Pitch(LP) <> 0 Then
                Controller_Data(Num).d_ExePoint(LP) = Math.Abs(CDbl(CObj(CDec(Controller_Data(Num).d_Dist(LP))) / CObj(CDec(Controller_Data(Num).d_Pitch(LP)))))
            Else
                Controller_Data(Num).d_ExePoint(LP) = 0
            End If

            Controller_Data(Num).d_ExeCurrent(LP) = 1

            Controller_Data(Num).d_ExeTurn(LP) = LP
            Controller_Data(Num).d_ExeDir(LP) = True

            Controller_Data(Num).d_ExeIniPos(LP) = 0
            Controller_Data(Num).d_ExeCPos(LP) = 0
            Controller_Data(Num).d_ECC_ActorType(LP) = 1
            Controller_Data(Num).d_ECC_AxisHz(LP) = 1000
            Controller_Data(Num).d_ECC_AxisVolt(LP) = 40
        Next

        ' These slot-level values are set once after the axis loop and do not depend on the type
        ' code.
        Controller_Data(Num).d_ECC_WaitStopType = 0
        Controller_Data(Num).d_ECC_InPosition = 100
        Controller_Data(Num).d_GIP101Mode = True
    End Sub

    ''' <summary>
    ''' Counts the slots with Enable False, which are the slots Get_Num could still hand out. It
    ''' returns 32 right after construction and 0 when every slot is claimed.
    ''' </summary>
    Public Function Get_Count() As Short
        Dim Num As Short, Count As Short
        Count = 0
        For Num = 1 To 32
            If Enable(Num) = False Then
                Count = Count + 1
            End If
        Next
        Get_Count = Count
    End Function

    ''' <summary>
    ''' Rebuilds ExeTurn so it lists axis numbers sorted by their Turn value. Positions 1 to AxisNum
    ''' are cleared first. Then, for each order value from 1 to AxisNum, every axis with that Turn
    ''' is placed in the first empty position found by Get_Aki. Axes with equal Turn keep axis
    ''' order, and axes whose Turn exceeds AxisNum are left out. For example, AxisNum 3 with Turn 2,
    ''' 1, 2 gives ExeTurn 2, 1, 3.
    ''' </summary>
    Private Sub Set_SetExeTurn(ByRef Num As Short)
        Dim LP As Short, LP2 As Short
        Dim Aki_Axis As Short
        ' Clearing first is required because Get_Aki treats 0 as an empty position, so stale
        ' entries would otherwise look occupied.
        For LP = 1 To AxisNum(Num)
            ExeTurn(Num, LP) = 0
        Next

        For LP = 1 To AxisNum(Num)
            For LP2 = 1 To AxisNum(Num)
                ' Each axis has one Turn value, so it matches at most once over the whole outer
                ' loop and is placed at most once.
                If Turn(Num, LP2) = LP Then
                    Aki_Axis = Get_Aki(Num)
                    ' Get_Aki returns 0 only when all positions 1 to AxisNum already hold an axis
                    ' number.
                    If Aki_Axis = 0 Then
                        Exit Sub
                    End If
                    ExeTurn(Num, Aki_Axis) = LP2
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns the first position in 1 to AxisNum whose ExeTurn is 0. It returns 0 when none is
    ''' free or when AxisNum is 0.
    ''' </summary>
    Private Function Get_Aki(ByRef Num As Short) As Short
        Dim LP As Short
        Get_Aki = 0
        For LP = 1 To AxisNum(Num)
            If ExeTurn(Num, LP) = 0 Then
                Get_Aki = LP
                Exit Function
            End If
        Next
    End Function
End Class
