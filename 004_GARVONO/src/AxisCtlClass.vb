' Holds the settings of one motion axis and turns coordinate text read from a controller into a
' current position that can be shown on a form. Setting DevListNo copies the device's mark type,
' environment number and other values from DeviceList, and this axis's unit, pulse rate and mode
' flags from EnvController. Because those lookups use AxisNo and FormObj, both should be assigned
' before DevListNo. Set_Cpos reads this axis's value through SGobj(EnvNo), picks a conversion by
' MarkType, stores the result in CurrentPosition and can write it to one of eight text boxes on
' FormObj. Set_CposAll applies the same conversions to every object held in AllAxisTbl.
Option Strict Off
Option Explicit On
Imports EVRAVIO
Partial Friend Class AxisCtlClass


    Private Const m_def_DevListNo As Short = 0
    Private Const m_def_AxisNo As Short = 1
    Private Const m_def_CurrentPosition As Short = 0
    Private Const m_def_GrpNo As Short = 1
    Private Const MARK_FC911 As Short = DEV_FC911

    Private m_DevListNo As Short
    Dim m_AxisNo As Short
    Private m_IOobj As Object
    Private m_CurrentPosition As Double
    Private m_FormObj As Object
    Private m_GrpNo As Short
    ''' <summary>
    ''' Device mark copied from DeviceList when DevListNo is set. It selects the conversion branch
    ''' in Set_Cpos and Set_CposAll and limits how many AllAxisTbl slots Set_CposAll visits.
    ''' </summary>
    Dim MarkType As Short
    Dim Interface_Renamed As Short
    Dim CommNo As Short
    Dim EnvNo As Short
    Dim State As Short
    Dim AnsMode As Boolean
    Dim Dsp_Flg As Boolean
    ''' <summary>
    ''' Divisor for the pulse path: a raw value of 1000 with the default 200 gives a position of 5.
    ''' A value of zero skips the division and keeps the raw value.
    ''' </summary>
    Dim MSHosei As Double
    ''' <summary>
    ''' Per-axis flag from EnvController.LsLev. When it is False, mark types 10, 11, 60 and 61, and
    ''' the PGC types in PGCHIT mode, take the MSHosei division path.
    ''' </summary>
    Dim OCmode As Boolean
    Dim unit As String
    Dim pRate As Double

    Dim FC911_Type As Integer


    Dim Acc_Flg As Boolean
    Dim Wait_Flg As Boolean
    ''' <summary>
    ''' Set_CposAll reads slots 1 to 8, and any slot holding Nothing is skipped. Slot 0 is not read
    ''' by the code here.
    ''' </summary>
    Dim AllAxisTbl(8) As Object

    Public Move_Stop_Flg As Boolean
    Public Dsp_Pos_FC_Stop As Boolean
    Public Dsp_Pos_FC_Doing As Boolean

    ''' <summary>
    ''' Test-and-set on Acc_Flg: returns True and sets the flag only when it was clear, so a second
    ''' caller gets False until something clears it again.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Acc_Flg = True Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If
    End Function

    ''' <summary>
    ''' Same test-and-set pattern as Check_2Acc, applied to Wait_Flg.
    ''' </summary>
    Private Function Check_Wait() As Boolean
        If Wait_Flg = True Then
            Check_Wait = False
        Else
            Wait_Flg = True
            Check_Wait = True
        End If
    End Function
    ''' <summary>
    ''' Resets every cached device value to a default, so an object without a positive DevListNo
    ''' still has a usable divisor (200), a unit and a pulse rate of 1.
    ''' </summary>
    Sub Class_Initialize_Renamed()
        m_DevListNo = m_def_DevListNo
        m_AxisNo = m_def_AxisNo
        m_CurrentPosition = m_def_CurrentPosition
        m_GrpNo = m_def_GrpNo
        m_IOobj = Nothing
        m_FormObj = Nothing
        Acc_Flg = False
        Wait_Flg = False
        MarkType = 0
        Interface_Renamed = 1
        CommNo = 1
        EnvNo = 0
        State = 0
        AnsMode = False
        Dsp_Flg = False
        Move_Stop_Flg = False
        MSHosei = 200
        OCmode = True
        If Language = True Then
            unit = "パルス"
        Else
            unit = My.Resources.str194
        End If
        pRate = 1
        m_TextCurrentPosIndex = 0
        Dim i As Short
        ' Clears only slots 1 to 4 of AllAxisTbl. Slots 5 to 8 keep the array's initial Nothing
        ' until they are assigned.
        For i = 1 To 4
            AllAxisTbl(i) = Nothing
        Next i
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Public Property DevListNo() As Short
        Get
            DevListNo = m_DevListNo
        End Get
        Set(ByVal Value As Short)
            m_DevListNo = Value
            ' Zero or a negative number is stored, but the cached device and environment values
            ' are left as they were.
            If m_DevListNo > 0 Then
                MarkType = DeviceList.Dev_Mark(DevListNo)
                Interface_Renamed = DeviceList.Dev_IF(DevListNo)
                CommNo = DeviceList.Dev_No(DevListNo)
                EnvNo = DeviceList.Dev_Env(DevListNo)
                State = DeviceList.Dev_State(DevListNo)
                AnsMode = EnvController.AnsMode(EnvNo)
                MSHosei = EnvController.Hosei(EnvNo)
                ' These per-axis lookups use the current AxisNo, so a later change of AxisNo needs
                ' DevListNo assigned again to refresh them.
                OCmode = EnvController.LsLev(EnvNo, AxisNo)
                unit = EnvController.unit(EnvNo, AxisNo)
                pRate = EnvController.PulseRate(EnvNo, AxisNo)
                FC911_Type = EnvController.FC911_Type(EnvNo, AxisNo)
                ' Dsp_Flg is only recomputed when FormObj is already set. Otherwise it keeps its
                ' previous value and Set_Cpos writes nothing to the form.
                If (FormObj Is Nothing) = False Then
                    Dsp_Flg = SGForm(DevListNo)
                End If
            End If
        End Set
    End Property


    Public Property AxisNo() As Short
        Get
            AxisNo = m_AxisNo
        End Get
        Set(ByVal Value As Short)
            ' The value is stored only when this condition holds and is otherwise ignored without
            ' error. Cached unit, pulse rate and mode flags are not reloaded here.
            If Value >= 0 And AxisNo <= 8 Then
                m_AxisNo = Value
            End If
        End Set
    End Property
    Public Property GrpNo() As Short
        Get
            GrpNo = m_GrpNo
        End Get
        Set(ByVal Value As Short)
            ' Only groups 1 and 2 are accepted. Any other value leaves the previous group
            ' unchanged.
            If Value < 1 Or Value > 2 Then Exit Property
            m_GrpNo = Value
        End Set
    End Property
    Public Property IOobj() As Object
        Get
            IOobj = m_IOobj
        End Get
        Set(ByVal Value As Object)
            m_IOobj = Value
        End Set
    End Property

    Public Property FormObj() As Object
        Get
            FormObj = m_FormObj
        End Get
        Set(ByVal Value As Object)
            m_FormObj = Value
        End Set
    End Property


    Public Property CurrentPosition() As Double
        Get
            CurrentPosition = m_CurrentPosition
        End Get
        Set(ByVal Value As Double)
            m_CurrentPosition = Value
        End Set
    End Property

    Dim m_TextCurrentPosIndex As Short
    Public Property TextCurrentPosIndex() As Short
        Get
            TextCurrentPosIndex = m_TextCurrentPosIndex
        End Get
        Set(ByVal Value As Short)
            ' Limited to 0 to 7, which matches the eight text boxes Set_Cpos can write to.
            If Value >= 0 And Value <= 7 Then
                m_TextCurrentPosIndex = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' With StrMode True, pos is passed to SGobj(EnvNo).Get_Coordinate_Value and the returned text
    ''' is converted. With StrMode False, pos itself is converted to Double, and text that is not a
    ''' number raises a cast error.
    ''' </summary>
    Public Sub Set_Cpos(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)

        Dim PP As Double
        Dim S As String
        Dim wpos2 As Double
        Dim work, work2, work3 As Object
        If StrMode = True Then
            S = SGobj(EnvNo).Get_Coordinate_Value(pos, AxisNo)
            Dim repStr As String
            ' Spaces are removed before the IsNumeric test, so padded text from the controller is
            ' still accepted as a number.
            repStr = S.Replace(" ", "")
            S = repStr
            If IsNumeric(S) = True Then
                PP = S
                ' Pulse path: Decimal division keeps the quotient exact before it is stored as
                ' Double. For example, 1000 / 200 stores 5.
                If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61) And OCmode = False Then
                    If MSHosei <> 0 Then
                        work2 = New Decimal(PP)
                        work3 = New Decimal(MSHosei)
                        work = work2 / work3
                        CurrentPosition = work
                    Else
                        CurrentPosition = PP
                    End If
                ElseIf MarkType = 62 Or MarkType = 63 Or MarkType = 64 Or MarkType = 65 Or MarkType = 66 _
                       Or MarkType = 67 Or MarkType = 68 Or MarkType = 69 Then
                    ' Mark types 62 to 69 convert through Chg_Unit2_Bio, which also receives the
                    ' axis unit text.
                    wpos2 = Chg_Unit2_Bio(PP, pRate, unit)
                    CurrentPosition = wpos2
                ElseIf MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then
                    ' In PGCHIT mode, mark types 73 to 75 follow the same pulse and
                    ' Check_PulseMicro rules as the other types. Outside that mode, a unit
                    ' containing "pulse" in any of three spellings keeps the raw value, and any
                    ' other unit uses Chg_Unit2_PGCHIT.
                    If PGCCom.Mode_PGCHIT = True Then
                        'パルス単位(PPS入力)
                        If OCmode = False Then
                            If MSHosei <> 0 Then
                                work2 = New Decimal(PP)
                                work3 = New Decimal(MSHosei)
                                work = work2 / work3
                                CurrentPosition = work
                            Else
                                CurrentPosition = PP
                            End If
                        Else
                            If Check_PulseMicro(MarkType, unit, OCmode) = False Then
                                wpos2 = Chg_Unit2(PP, pRate)
                                CurrentPosition = wpos2
                            Else
                                CurrentPosition = PP
                            End If
                        End If
                    ElseIf InStr(1, unit, "パルス") <> 0 Or InStr(1, unit, "ﾊﾟﾙｽ") <> 0 Or InStr(1, unit, "Pulse") <> 0 Then
                        CurrentPosition = PP
                    Else
                        wpos2 = Chg_Unit2_PGCHIT(PP, pRate)
                        CurrentPosition = wpos2
                    End If

                ElseIf MarkType = 78 Then
                    If unit = "μｍ" Or unit = My.Resources.str195 Then
                        ' Micrometre units scale by 0.001, so 2500 becomes 2.5. The mm and degree
                        ' branches scale by 0.000001, so 2500000 becomes 2.5. An unmatched unit
                        ' keeps the raw number.
                        CurrentPosition = PP * 0.001
                    ElseIf unit = "mm" Or unit = "Miri" Then
                        CurrentPosition = PP * 0.000001
                    ElseIf unit = "度" Or unit = My.Resources.str590 Then
                        CurrentPosition = PP * 0.000001
                    Else
                        CurrentPosition = PP
                    End If
                Else
                    ' All remaining mark types convert through Chg_Unit2 with the pulse rate,
                    ' unless Check_PulseMicro returns True, in which case the raw value is kept.
                    If Check_PulseMicro(MarkType, unit, OCmode) = False Then
                        wpos2 = Chg_Unit2(PP, pRate)
                        CurrentPosition = wpos2
                    Else
                        CurrentPosition = PP
                    End If
                End If
            Else
                ' Text that is not a number after the spaces are removed sets the position to 0
                ' instead of raising an error.
                CurrentPosition = 0
            End If
        Else
            CurrentPosition = pos
        End If
        ' Both DspMode and Dsp_Flg must be True. The text box is chosen by TextCurrentPosIndex and
        ' reached through late binding on FormObj.
        If DspMode = True Then
            If Dsp_Flg = True Then
                If TextCurrentPosIndex = 0 Then
                    FormObj._TextCurrentPos_0.Text = CStr(CurrentPosition)
                ElseIf TextCurrentPosIndex = 1 Then
                    FormObj._TextCurrentPos_1.Text = CStr(CurrentPosition)
                ElseIf TextCurrentPosIndex = 2 Then
                    FormObj._TextCurrentPos_2.Text = CStr(CurrentPosition)
                ElseIf TextCurrentPosIndex = 3 Then
                    FormObj._TextCurrentPos_3.Text = CStr(CurrentPosition)
                ElseIf TextCurrentPosIndex = 4 Then
                    FormObj._TextCurrentPos_4.Text = CStr(CurrentPosition)
                ElseIf TextCurrentPosIndex = 5 Then
                    FormObj._TextCurrentPos_5.Text = CStr(CurrentPosition)
                ElseIf TextCurrentPosIndex = 6 Then
                    FormObj._TextCurrentPos_6.Text = CStr(CurrentPosition)
                ElseIf TextCurrentPosIndex = 7 Then
                    FormObj._TextCurrentPos_7.Text = CStr(CurrentPosition)
                End If
            End If
        End If
    End Sub
    Public Sub Set_CposAll(ByRef pos As String, ByRef StrMode As Boolean, ByRef DspMode As Boolean)

        Dim PP As Double
        Dim S As String
        Dim wpos2 As Double
        Dim i As Short
        Dim work, work2, work3 As Object
        ' The loop covers 8 slots for mark type 73, 3 slots for type 75, and 4 slots for every
        ' other type. The check runs before a slot is read, so a slot outside that range is never
        ' touched even if it is filled.
        For i = 1 To 8
            If MarkType <> 73 Then If i > 4 Then Exit For
            If MarkType = 75 Then If i > 3 Then Exit For
            If AllAxisTbl(i) Is Nothing = False Then
                ' These locals hide the fields of the same names, so each entry uses its own
                ' axis's mode, rate and unit. MarkType, MSHosei and EnvNo still come from this
                ' object.
                Dim OCmode As Boolean
                Dim pRate As Double
                Dim unit As String
                OCmode = EnvController.LsLev(EnvNo, AllAxisTbl(i).AxisNo)
                pRate = EnvController.PulseRate(EnvNo, AllAxisTbl(i).AxisNo)
                unit = EnvController.unit(EnvNo, AllAxisTbl(i).AxisNo)
                If StrMode = True Then
                    ' Each entry's AxisNo selects the coordinate within the same pos text, so a
                    ' single read can fill every axis.
                    S = SGobj(EnvNo).Get_Coordinate_Value(pos, AllAxisTbl(i).AxisNo)
                    Dim repStr As String
                    repStr = S.Replace(" ", "")
                    S = repStr
                    If IsNumeric(S) = True Then
                        PP = CDbl(S)
                        If (MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61) And OCmode = False Then
                            If MSHosei <> 0 Then
                                work2 = New Decimal(PP)
                                work3 = New Decimal(MSHosei)
                                work = work2 / work3
                                AllAxisTbl(i).CurrentPosition = work
                            Else
                                AllAxisTbl(i).CurrentPosition = CDbl(PP)
                            End If
                        ElseIf MarkType = 62 Or MarkType = 63 Or MarkType = 64 Or MarkType = 65 Or MarkType = 66 _
                               Or MarkType = 67 Or MarkType = 68 Or MarkType = 69 Then
                            wpos2 = Chg_Unit2_Bio(PP, pRate, unit)
                            AllAxisTbl(i).CurrentPosition = wpos2
                        ElseIf MarkType = 74 Or MarkType = 73 Or MarkType = 75 Then
                            If PGCCom.Mode_PGCHIT = True Then
                                'パルス単位(PPS入力)
                                If OCmode = False Then
                                    If MSHosei <> 0 Then
                                        work2 = New Decimal(PP)
                                        work3 = New Decimal(MSHosei)
                                        work = work2 / work3
                                        AllAxisTbl(i).CurrentPosition = work
                                    Else
                                        AllAxisTbl(i).CurrentPosition = CDbl(PP)
                                    End If
                                Else
                                    If Check_PulseMicro(MarkType, unit, OCmode) = False Then
                                        wpos2 = Chg_Unit2(PP, pRate)
                                        AllAxisTbl(i).CurrentPosition = wpos2
                                    Else
                                        AllAxisTbl(i).CurrentPosition = CDbl(PP)
                                    End If
                                End If

                            ElseIf InStr(1, unit, "パルス") <> 0 Or InStr(1, unit, "ﾊﾟﾙｽ") <> 0 Or _
                                  InStr(1, unit, "Pulse") <> 0 Then
                                AllAxisTbl(i).CurrentPosition = CDbl(PP)
                            Else
                                wpos2 = Chg_Unit2_PGCHIT(PP, pRate)
                                AllAxisTbl(i).CurrentPosition = wpos2
                            End If
                        ElseIf MarkType = 78 Then
                            If unit = "μｍ" Or unit = My.Resources.str195 Then
                                AllAxisTbl(i).CurrentPosition = PP * 0.001
                            ElseIf unit = "mm" Or unit = "Miri" Then
                                AllAxisTbl(i).CurrentPosition = PP * 0.000001
                            ElseIf unit = "度" Or unit = My.Resources.str590 Then
                                AllAxisTbl(i).CurrentPosition = PP * 0.000001
                            Else
                                AllAxisTbl(i).CurrentPosition = CDbl(PP)
                            End If
                        Else
                            If Check_PulseMicro(MarkType, unit, OCmode) = False Then
                                wpos2 = Chg_Unit2(PP, pRate)
                                AllAxisTbl(i).CurrentPosition = wpos2
                            Else
                                AllAxisTbl(i).CurrentPosition = CDbl(PP)
                            End If
                        End If
                    Else
                        AllAxisTbl(i).CurrentPosition = 0
                    End If
                Else
                    ' Without StrMode, every visited entry receives the same value converted from
                    ' pos.
                    AllAxisTbl(i).CurrentPosition = CDbl(pos)
                End If
                If DspMode = True Then
                    If Dsp_Flg = True Then
                        ' Display depends on this object's Dsp_Flg, but writes through each
                        ' entry's own FormObj, using its TextCurrentPos array at that entry's
                        ' index.
                        AllAxisTbl(i).FormObj.TextCurrentPos(AllAxisTbl(i).TextCurrentPosIndex).Text = CStr(AllAxisTbl(i).CurrentPosition)
                    End If
                End If
            End If
        Next i
    End Sub
End Class
