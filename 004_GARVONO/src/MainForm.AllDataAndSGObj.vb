Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    '******************************************************************
    '//    装置リストコントロール変数
    '******************************************************************

    '******************************************************************
    '//    カンマ区切り文字列から指定番目の項目を取得
    '******************************************************************
    Public Function Div_Setting_Str(ByVal Settings As String, ByVal Div As Integer) As String
        ' Returns field Div of a comma list by walking the commas from the left. Fields 1 to 3 end
        ' at the next comma. Field 4 is everything after the third comma, so "A,B,C,D,E" gives
        ' "D,E" for Div 4 (length 9, third comma at 6, Mid(7, 3)).
        Dim Pos1, Pos2, Pos3, Pos4 As Integer
        Dim Len_Data As Integer
        Dim Div_Data, Work4, Work3, Work2, Work1 As String

        Len_Data = Len(Settings)

        Pos1 = 1
        Pos2 = InStr(Pos1, Settings, ",")
        ' Settings must hold a comma at this point. InStr returns 0 when there is none, and the
        ' length Pos2 - Pos1 would then be negative. Reaching field N needs at least N commas for
        ' N up to 3.
        Work1 = Mid(Settings, Pos1, Pos2 - Pos1)
        If Div = 1 Then
            Div_Setting_Str = Work1
            Exit Function
        End If

        Pos1 = Pos2 + 1
        Pos2 = InStr(Pos1, Settings, ",")
        Work2 = Mid(Settings, Pos1, Pos2 - Pos1)
        If Div = 2 Then
            Div_Setting_Str = Work2
            Exit Function
        End If

        Pos1 = Pos2 + 1
        Pos2 = InStr(Pos1, Settings, ",")
        Work3 = Mid(Settings, Pos1, Pos2 - Pos1)
        If Div = 3 Then
            Div_Setting_Str = Work3
            Exit Function
        End If

        Pos1 = Pos2 + 1
        ' Pos2 becomes the length of the remainder. For "A,B,C,D" the third comma is at 6 and the
        ' length is 7, so field 4 is Mid(7, 1) = "D".
        Pos2 = Len_Data - Pos2
        Work4 = Mid(Settings, Pos1, Pos2)
        If Div = 4 Then
            Div_Setting_Str = Work4
            Exit Function
        Else
            ' A Div outside 1 to 4 returns an empty string, but only after the first three commas
            ' have been located.
            Div_Setting_Str = ""
        End If
    End Function

    '******************************************************************
    '//    文字列 設定項目と設定値を分離
    '******************************************************************
    Public Sub SeparateReadStr(ByRef WkStr As String, ByRef ItemStr As String, ByRef ValStr As String)
        ' Splits a line of the form "[Item]Value" into the bracketed item name and the text that
        ' follows it. Both results are passed back through the ByRef arguments.
        Dim Pos0, Pos1, Pos2 As Short

        ' Both outputs are cleared first, so a line with no "[" or no later "]" gives back two
        ' empty strings.
        ItemStr = ""
        ValStr = ""
        Pos0 = InStr(WkStr, "[")
        If Pos0 <> 0 Then
            Pos1 = InStr(Pos0, WkStr, "]")
            If Pos1 <> 0 Then
                ' The item keeps its brackets, and any text before "[" is dropped. For
                ' "x[Speed]100", Pos0 is 2 and Pos1 is 8, so ItemStr is "[Speed]" and ValStr is
                ' the 3 characters after position 8, "100".
                ItemStr = Mid(WkStr, Pos0, Pos1 - Pos0 + 1)
                ValStr = Mid(WkStr, Pos1 + 1, Len(WkStr) - Pos1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes every port and then restores all settings to their measurement defaults. Ports are
    ''' closed before the setting classes are reinitialised.
    ''' </summary>
    Public Sub InitAllData()
        Dim i As Short

        For i = 1 To 8
            RSobj(i).SGIOClose()
            RSobj(i).IO_Read_DoEvents = True
        Next i

        ' GPIB slots 0 to 30 are closed only when open. Serial slots 1 to 8 are closed
        ' unconditionally.
        For i = 0 To 30
            If GPobj(i).IO_Open_State Then
                GPobj(i).SGIOClose()
            End If
            GPobj(i).IO_Read_DoEvents = True
        Next i

        ' Only LAN slot 1 is handled here.
        For i = 1 To 1
            LANobj(i).SGIOClose()
            ' The LAN port is replaced by a fresh object after closing, so no state carries over
            ' from the old connection.
            LANobj(i) = New SGLAN
            LANobj(i).IO_Read_DoEvents = True
        Next i

        ' The count is read once when the loop starts, so removing item 0 that many times empties
        ' the list.
        For i = 1 To ListView1.Items.Count
            ListView1.Items.RemoveAt(0)
        Next i
        ' Both selection indexes go back to 0 once their lists are emptied.
        SelItem = 0

        ' The setting classes are reinitialised first. Init_Data and Init_Comm_Data run
        ' afterwards, so they see freshly cleared classes.
        Call DeviceList.Class_Initialize_Renamed()
        Call EnvController.Class_Initialize_Renamed()
        Call EnvSeigyo.Class_Initialize_Renamed()
        Call EnvKeisoku.Class_Initialize_Renamed()
        Call GraphicAxisCtl.Class_Initialize_Renamed()
        Call EnvExtDev.Class_Initialize_Renamed()
        Call Init_Data()
        Call Init_Comm_Data()

        For i = 1 To ListViewUse.Items.Count
            ListViewUse.Items.RemoveAt(0)
        Next i
        SelItem2 = 0

        Call Set_ExeProc(0, 0)
        Call Set_ExeMark(0, False)

        ' The output and run options are reset only after both lists and the setting classes.
        ' InitPlan and stdSetting.SetDefault run last of all.
        OutputFormat = 0
        OutputFile = ""
        Mes_Mode = 1
        Mes_Cnt = 1
        Mes_MarkLink = False
        Excel_Close = False
        Excel_CloseMsg = True
        Text_SEPARATOR = ","
        Text_SpaceNum = 15
        ExcelDisplayMode = 0
        Time_Write = False
        Return_Org = True
        Auto_Test = False
        BeepSound = False

        Call InitPlan()
        Call stdSetting.SetDefault()
    End Sub

    ''' <summary>
    ''' Pushes the loaded settings into the form. It first selects the measurement type, then loads
    ''' the device data and the run data through Load_MainData and Load_ProcData. Finally it sets
    ''' the output option, the file name, the measurement mode and the count from the shared fields.
    ''' </summary>
    Private Sub DispAllData()
        Dim KeepOutFile As String

        ' OutputFile is restored after the loading calls, so the file name shown is the one in
        ' effect before this routine ran.
        KeepOutFile = OutputFile

        '測定種類の初期化
        Select Case KeisokuType
            ' The combo order is the reverse of KeisokuType: 0 shows item 2 and 2 shows item 0.
            ' Any other value leaves the selection unchanged.
            Case 0
                ComboFuncMain.SelectedIndex = 2
            Case 1
                ComboFuncMain.SelectedIndex = 1
            Case 2
                ComboFuncMain.SelectedIndex = 0
        End Select
        '装置・測定
        Call Load_MainData()

        ' DspDevCnt and Init_Info run after Load_MainData, so they work on the device data that
        ' was just loaded.
        Call DspDevCnt()

        Call Init_Info()
        '情報
        _FrameInfo_3.Visible = True

        '測定ファイルの設定
        If OutputFormat = 0 Then
            ' OutputFormat 0, 1 or 2 checks one of the three option buttons. Any other value
            ' leaves all three as they were.
            _OptionForm_0.Checked = True
        Else
            If OutputFormat = 1 Then
                _OptionForm_1.Checked = True
            ElseIf OutputFormat = 2 Then
                _OptionForm_2.Checked = True
            End If
        End If

        OutputFile = KeepOutFile
        TextFile.Text = OutputFile

        '測定制御設定
        Sv_Interval = 0
        Sv_ExePosition = 2
        Call Load_ProcData()

        '測定種類
        If Mes_Mode <> 1 And Mes_Mode <> 2 Then
            ' Any mode other than 1 or 2 is forced to 1, so the combo below always receives an
            ' index.
            Mes_Mode = 1
        End If

        ' Item 0 is mode 1 without mark link, item 1 is mode 1 with mark link, and item 2 is mode
        ' 2.
        If Mes_Mode = 1 Then
            If Not Mes_MarkLink Then
                ComboFunc.SelectedIndex = 0
            Else
                ComboFunc.SelectedIndex = 1
            End If
        ElseIf Mes_Mode = 2 Then
            ComboFunc.SelectedIndex = 2
        End If

        ' The count is clamped to at least 1 before it is shown.
        If Mes_Cnt < 1 Then Mes_Cnt = 1
        Call Set_MesCnt()

        ' The Excel measurement tab is prepared here only when it is the tab already showing.
        If SSTab1.SelectedIndex = 2 Then
            Call ReadyExcelMeasTab()
        End If

        CommandEnd.Focus()

    End Sub

    '//    装置に対する計測オブジェクトの割り当て
    '******************************************************************
    Private Sub Set_SGObj(ByRef SetNo As Short)

        ' Builds the driver object for device-list entry SetNo and stores it in SGobj at the
        ' entry's Dev_Env slot. It then fills axis slots 0 to 8 of MarkCtl for that slot and links
        ' each one to the entry's I/O object. Entries whose Dev_kind is not SG are left untouched.
        Dim SGno, i As Short

        With DeviceList
            'デバイスがSGであるか
            If .Dev_kind(SetNo) = SG Then
                'まずPATかの判定を行う
                If .Dev_Mark(SetNo) = PAT Then
                    ' Dev_Mark chooses the driver class. The same Dev_Env index is used for SGobj,
                    ' for MarkCtl and for the EnvController lookup.
                    SGobj(.Dev_Env(SetNo)) = New PAT001
                ElseIf .Dev_Mark(SetNo) = MARK102 Then
                    SGobj(.Dev_Env(SetNo)) = New Mark102
                    'MOD START MARCH/26/2003
                    If EnvController.AnsMode(.Dev_Env(SetNo)) = False Then
                        SGobj(.Dev_Env(SetNo)).MarkType = MARK100
                    Else
                        SGobj(.Dev_Env(SetNo)).MarkType = MARK102
                    End If
                    'MOD END   MARCH/26/2003
                ElseIf .Dev_Mark(SetNo) = CSG600R_TYPE_NO Then
                    SGobj(.Dev_Env(SetNo)) = New CSG600R
                ElseIf .Dev_Mark(SetNo) = MARK202 Then
                    SGobj(.Dev_Env(SetNo)) = New Mark202
                ElseIf .Dev_Mark(SetNo) = SHOT302GS Then
                    SGobj(.Dev_Env(SetNo)) = New SHOT302GS
                ElseIf .Dev_Mark(SetNo) = SHOT304GS Then
                    SGobj(.Dev_Env(SetNo)) = New SHOT304GS
                ElseIf .Dev_Mark(SetNo) = GIP101 Then
                    SGobj(.Dev_Env(SetNo)) = New GIP101
                ElseIf .Dev_Mark(SetNo) = OMEC2 Then
                    SGobj(.Dev_Env(SetNo)) = New OMEC2
                ElseIf .Dev_Mark(SetNo) = OMEC4 Then
                    SGobj(.Dev_Env(SetNo)) = New OMEC4
                ElseIf .Dev_Mark(SetNo) = FINE501 Then
                    SGobj(.Dev_Env(SetNo)) = New FINE501
                ElseIf .Dev_Mark(SetNo) = FINE503 Then
                    SGobj(.Dev_Env(SetNo)) = New FINE503
                ElseIf .Dev_Mark(SetNo) = PKAID02_TYPE_NO Then
                    SGobj(.Dev_Env(SetNo)) = New PKAID02
                ElseIf .Dev_Mark(SetNo) = HIT8 Then
                    ' HIT8 and PGC04 each have two driver classes, and PGCCom.Mode_PGCHIT picks
                    ' between them.
                    If PGCCom.Mode_PGCHIT = True Then
                        SGobj(.Dev_Env(SetNo)) = New HIT_SHOT
                    Else
                        SGobj(.Dev_Env(SetNo)) = New HIT8
                    End If
                ElseIf .Dev_Mark(SetNo) = PGC04 Then
                    If PGCCom.Mode_PGCHIT = True Then
                        SGobj(.Dev_Env(SetNo)) = New PGC04_SHOT
                    Else
                        SGobj(.Dev_Env(SetNo)) = New PGC04
                    End If
                ElseIf .Dev_Mark(SetNo) = HSC103 Then
                    SGobj(.Dev_Env(SetNo)) = New HSC103
                ElseIf .Dev_Mark(SetNo) = ECC Then
                    SGobj(.Dev_Env(SetNo)) = New ECC_Class
                ElseIf .Dev_Mark(SetNo) = RMC102 Then
                    SGobj(.Dev_Env(SetNo)) = New RMC102
                ElseIf .Dev_Mark(SetNo) = FC911_Type_No Then
                    SGobj(.Dev_Env(SetNo)) = New FC911
                Else    '//    装置なし

                    ' An unknown mark is rewritten as SHOT304GS, so every later check on Dev_Mark
                    ' sees that type.
                    .Dev_Mark(SetNo) = SHOT304GS

                    SGobj(.Dev_Env(SetNo)) = New SHOT304GS
                End If

                ' Every driver except MARK102 gets its MarkType from Dev_Mark at this point.
                If .Dev_Mark(SetNo) <> MARK102 Then
                    SGobj(.Dev_Env(SetNo)).MarkType = .Dev_Mark(SetNo)
                End If
                '2000/03/31

                If .Dev_Mark(SetNo) = ECC Then
                    ' ECC uses its own axis class. Slots 0 to 7 get AxisNo 1 to 8, and every slot
                    ' records SetNo as its device-list entry.
                    For i = 0 To 7
                        MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlECCClass
                        MarkCtl(.Dev_Env(SetNo), i).AxisNo = i + 1
                        MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                    Next i
                    ' Slot 8 always ends with AxisNo 0 on every controller type, because it is
                    ' first set to 1 and then cleared.
                    i = 8
                    MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlECCClass
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 1
                    MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 0

                ElseIf .Dev_Mark(SetNo) = RMC102 Then
                    ' RMC102 also fills slots 0 to 7 with AxisNo 1 to 8 in its own axis class,
                    ' before slots 4 and 8 are recreated.
                    For i = 0 To 7
                        MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlRMCClass
                        MarkCtl(.Dev_Env(SetNo), i).AxisNo = i + 1
                        MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                    Next i
                    ' Slot 4 is recreated with AxisNo ending at 0.
                    i = 4
                    MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlRMCClass
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 1
                    MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 0

                    i = 8
                    MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlRMCClass
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 1
                    MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 0
                Else
                    For i = 0 To 7
                        MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlClass
                        ' OMEC slots 0 and 1 are axes 1 and 2 of group 1. Slots 2 to 7 restart at
                        ' axis 1 in group 2, so slot 3 is axis 2 of group 2.
                        If .Dev_Mark(SetNo) = OMEC2 Or .Dev_Mark(SetNo) = OMEC4 Then
                            If i < 2 Then
                                MarkCtl(.Dev_Env(SetNo), i).AxisNo = i + 1
                                MarkCtl(.Dev_Env(SetNo), i).GrpNo = 1
                            Else
                                ' Following the same rule, slot 7 becomes axis 6 of group 2.
                                MarkCtl(.Dev_Env(SetNo), i).AxisNo = i - 1
                                MarkCtl(.Dev_Env(SetNo), i).GrpNo = 2
                            End If
                        Else
                            MarkCtl(.Dev_Env(SetNo), i).AxisNo = i + 1
                        End If
                        ' IOobj and FormObj start as Nothing. IOobj is filled in later by the loop
                        ' over slots 0 to 8.
                        MarkCtl(.Dev_Env(SetNo), i).IOobj = Nothing
                        MarkCtl(.Dev_Env(SetNo), i).FormObj = Nothing
                        MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                    Next i

                    ' Except on HIT8, slots 4 and 5 are recreated as group 1 and group 2 entries
                    ' with AxisNo ending at 0.
                    If .Dev_Mark(SetNo) <> HIT8 Then
                        For i = 4 To 5
                            MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlClass
                            MarkCtl(.Dev_Env(SetNo), i).GrpNo = i - 3
                            MarkCtl(.Dev_Env(SetNo), i).IOobj = Nothing
                            MarkCtl(.Dev_Env(SetNo), i).FormObj = Nothing
                            If i = 4 Then
                                MarkCtl(.Dev_Env(SetNo), i).AxisNo = 1
                            Else
                                MarkCtl(.Dev_Env(SetNo), i).AxisNo = 3
                            End If
                            MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                            MarkCtl(.Dev_Env(SetNo), i).AxisNo = 0
                        Next i
                    End If

                    i = 8
                    MarkCtl(.Dev_Env(SetNo), i) = New AxisCtlClass
                    MarkCtl(.Dev_Env(SetNo), i).IOobj = Nothing
                    MarkCtl(.Dev_Env(SetNo), i).FormObj = Nothing
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 1
                    MarkCtl(.Dev_Env(SetNo), i).DevListNo = SetNo
                    MarkCtl(.Dev_Env(SetNo), i).AxisNo = 0
                End If

                '2009.03.31
                For i = 0 To 8
                    If .Dev_IF(SetNo) = RS232C Then
                        MarkCtl(.Dev_Env(SetNo), i).IOobj = RSobj(.Dev_No(SetNo))
                    ElseIf .Dev_IF(SetNo) = GPIB Then
                        MarkCtl(.Dev_Env(SetNo), i).IOobj = GPobj(.Dev_No(SetNo))
                    ElseIf .Dev_IF(SetNo) = USB Then
                        MarkCtl(.Dev_Env(SetNo), i).IOobj = USBobj(.Dev_No(SetNo))
                    ElseIf DeviceList.Dev_IF(SetNo) = LAN Then
                        MarkCtl(.Dev_Env(SetNo), i).IOobj = LANobj(.Dev_No(SetNo))
                    Else
                        MarkCtl(.Dev_Env(SetNo), i).IOobj = Nothing
                    End If
                Next i

            End If
        End With

    End Sub

End Class
