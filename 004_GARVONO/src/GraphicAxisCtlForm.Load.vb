' Prepares the graphical axis-control form when it loads, for the device selected by ListNum. It
' reads that device's settings from DeviceList, GraphicAxisCtl and EnvController, builds one
' controller object per X, Y and Z slot plus a combined controller, and binds them all to one
' communication object. It then checks that an axis is configured and that the controller is
' ready, reads each axis's current position and applies the fourth speed. Any failure stops with
' the controls disabled. It then disables buttons that do not apply to the device type or to
' unused axes, centres the drawing areas on the current position and shows the form.
#Region "Imports\定数"
Imports System.Runtime.InteropServices
#End Region

Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

#Region "フォームロード時に"
    ''' <summary>
    ''' Runs on the form's Load event. The order of steps matters: the controller objects must exist
    ''' before Class_Initialize_Renamed runs. The combined controller's table is filled only after
    ''' every single-axis object has its AxisNo and GrpNo. CurOffset can be worked out only after
    ''' the position boxes hold values read from the device.
    ''' </summary>
    Private Sub GraphicAxisCtlForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Short
        ' ListNum selects the row in DeviceList, and CtlNum is the index used below for every
        ' GraphicAxisCtl and EnvController lookup.
        CtlNum = DeviceList.Dev_Env(ListNum)
        ' The Graphics objects are created once and kept, so the scale transforms applied below
        ' stay in effect on them.
        G_PctArea = PctArea.CreateGraphics

        '2017.7.10 Add
        G_PctAreaZ = PctAreaZ.CreateGraphics
        ' Half the Z picture width gives the horizontal centre of that box. For example, a box 120
        ' pixels wide gives 60.
        X_forPctAreaZ = PctAreaZ.Width / 2

        'XY軸エリア表示用範囲
        For i = 0 To 2
            ' CurArea(i) is the span of axis units shown for each axis. CurAreaMove is a quarter
            ' of it, so a span of 200 gives a step of 50.
            CurArea(i) = GraphicAxisCtl.Area(CtlNum, i)
            CurAreaMove(i) = CurArea(i) / 4
        Next i

        ' Scales drawing so that one axis unit maps onto the picture box. A 400-pixel-wide box
        ' with CurArea(0) = 200 gives 2 pixels per unit. The Z box is scaled only vertically, by
        ' its height over CurArea(2).
        G_PctArea.ScaleTransform(PctArea.Width / CurArea(0), PctArea.Height / CurArea(1))

        '2017.7.10 Add: Z軸表示の変換
        G_PctAreaZ.ScaleTransform(1, PctAreaZ.Height / CurArea(2))

        ' Dev_Mark chooses the controller class. Mark 76 fills three slots and creates no combined
        ' object here. Mark 77 and every other mark fill four slots and create a combined
        ' controller of the same class.
        Select Case DeviceList.Dev_Mark(ListNum)
            Case 76
                For i = 0 To 2
                    AxisControll(i) = New AxisCtlECCClass
                Next i
            Case 77
                For i = 0 To 3
                    AxisControll(i) = New AxisCtlRMCClass
                Next i
                AllAxisControll = New AxisCtlRMCClass
            Case Else
                For i = 0 To 3
                    AxisControll(i) = New AxisCtlClass
                Next i
                AllAxisControll = New AxisCtlClass
        End Select

        ' FormLoadFlg stays True until the positions are read and the area is drawn. It is cleared
        ' near the end of this handler.
        Dsp_Err = False
        FormLoadFlg = True

        ' When Language is False the error label gets resource text. Otherwise it keeps its
        ' designer text. The same assignment is repeated after the device fields are set.
        If Language = False Then
            LabelErr.Text = My.Resources.str1024
        End If
        ' An axis value of 0 means the slot is unused, so three zeros mean there is nothing to
        ' operate. The message says no operating axis is specified. The form then enters its error
        ' state and stops loading.
        If GraphicAxisCtl.Axis(DeviceList.Dev_Env(ListNum), 0) = 0 And GraphicAxisCtl.Axis(DeviceList.Dev_Env(ListNum), 1) = 0 And GraphicAxisCtl.Axis(DeviceList.Dev_Env(ListNum), 2) = 0 Then
            If Language = True Then
                MsgBox("操作軸が指定されていないため操作できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1115, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' This error state recurs on every failure path below: it clears Acc_Flg, shows
            ' LabelErr, hides the area frame and disables the axis frame.
            Dsp_Err = True
            Acc_Flg = False
            LabelErr.Visible = True
            FrameAreaDisp.Visible = False
            FrameAxis.Enabled = False
            Exit Sub
        End If

        ' Caches the device's interface, number and mark in fields. Every later type-specific
        ' branch tests Mark_Type.
        CtlNum = DeviceList.Dev_Env(ListNum)
        CommIF = DeviceList.Dev_IF(ListNum)
        CommNo = DeviceList.Dev_No(ListNum)
        Mark_Type = DeviceList.Dev_Mark(ListNum)
        ' The loops below cover X, Y and Z only, so a fourth AxisControll slot is never set up
        ' here.
        AxisCnt = 3
        'デバイス通信手順のデフォルト値の設定
        CommObj = Get_IOobj(CommIF, CommNo)
        ' IO_Read_Stop is cleared on the shared object before any controller uses it.
        CommObj.IO_Read_Stop = False

        If Language = False Then
            LabelErr.Text = My.Resources.str1024
        End If

        '2008/10/01 X軸/Y軸のグループパラメータの設定をＲＭＣは2軸
        Dim OMEC_FiXNo As Short = 0 '固定小数点ステージの台数
        ' These count the axes falling into group 1 and group 2 on CON52 and CON53 devices. They
        ' decide the combined controller's group below.
        Dim OMEC_FlXNo As Short = 0 '浮動小数点ステージの台数
        OMEC_AllGrp = 0             '一緒に動かす軸のグループ

        ' Class_Initialize_Renamed is called on each of the three slots, used or not. Later loops
        ' then tell the slots apart by AxisNo being 0.
        For i = 0 To AxisCnt - 1
            'コントローラクラス1の個別コントローラクラスのオブジェクトの生成
            AxisControll(i).Class_Initialize_Renamed()

            ' AxisNo 0 is the marker that every later loop tests to skip a slot.
            If GraphicAxisCtl.Axis(CtlNum, i) = 0 Then  '軸未使用
                AxisControll(i).AxisNo = 0
            Else
                '操作軸のK値を設定する。
                AxisControll(i).TextCurrentPosIndex = i

                '個別コントローラクラスのデータの設定
                '+++++++++ 2006/10/25 ++++++++++
                If Mark_Type = CON52_CTLNO Or Mark_Type = CON53_CTLNO Then
                    '１番目の軸をＸ軸−１、2番目の軸をＹ軸−１で設定
                    If GraphicAxisCtl.Axis(CtlNum, i) <= 2 Then
                        ' On CON52 and CON53, axis values 1 and 2 keep their number in group 1.
                        ' Higher values move to group 2, lowered by 2, so a value of 4 becomes
                        ' AxisNo 2 in group 2.
                        AxisControll(i).AxisNo = GraphicAxisCtl.Axis(CtlNum, i)
                        AxisControll(i).GrpNo = 1
                        OMEC_FiXNo = OMEC_FiXNo + 1
                    Else
                        AxisControll(i).AxisNo = GraphicAxisCtl.Axis(CtlNum, i) - 2
                        AxisControll(i).GrpNo = 2
                        OMEC_FlXNo = OMEC_FlXNo + 1
                    End If
                    '---------- 2006/10/25 ----------
                Else
                    ' Other device types use the configured axis value directly, with no group.
                    AxisControll(i).AxisNo = GraphicAxisCtl.Axis(CtlNum, i)
                End If
                ' Every used axis shares the one CommObj and points back to this form.
                AxisControll(i).IOobj = CommObj
                AxisControll(i).FormObj = Me

                '2006/06/08 個々のコントローラクラスにフォームオブジェクトを持たせたら
                'コントローラクラスにもフォームオブジェクトを持たせる ここまで
                If Mark_Type = 76 Then
                    ' Only mark 76 also hands the form to the SGobj entry for this controller.
                    SGobj(CtlNum).FormObj = Me
                End If
                AxisControll(i).DevListNo = ListNum
            End If
        Next

        '両軸を個別クラスの追加部分(全軸を個別クラスの後ろに代入)
        AllAxisControll.Class_Initialize_Renamed()
        ' AxisNo is set to 1 here and overwritten with 0 a few lines later, so the combined
        ' controller ends with AxisNo 0.
        AllAxisControll.TextCurrentPosIndex = 0
        AllAxisControll.AxisNo = 1
        AllAxisControll.IOobj = CommObj
        AllAxisControll.FormObj = Me
        AllAxisControll.DevListNo = ListNum
        ' ;;;;;;;;;;;;;;;;;;;;;;;; 2006/10/25';
        AllAxisControll.AxisNo = 0
        ' A group is given only when two axes fall in the same group. With three slots, at most
        ' one of these tests can hold. For example, axis values 1, 2, 3 give FiX 2 and FlX 1, so
        ' GrpNo and OMEC_AllGrp become 1.
        If OMEC_FiXNo = 2 Then
            AllAxisControll.GrpNo = 1
            OMEC_AllGrp = 1
        End If
        If OMEC_FlXNo = 2 Then
            AllAxisControll.GrpNo = 2
            OMEC_AllGrp = 2
        End If
        ' ;;;;;;;;;;;;;;;;;;;;;;;; 2006/10/25';


        If Mark_Type = CON52_CTLNO Or Mark_Type = CON53_CTLNO Then
            '2017.10.16 UPDATE グルーピングが一組の場合
            For i = 0 To AxisCnt - 1
                ' Unused slots are skipped. On CON52 and CON53, only axes in the combined
                ' controller's group are added.
                If AxisControll(i).AxisNo <> 0 Then
                    If AxisControll(i).GrpNo = AllAxisControll.GrpNo Then
                        If AxisControll(i).GrpNo = 1 Then
                            ' Group 1 axes are stored under their AxisNo. Group 2 axes are stored
                            ' under AxisNo + 2, which restores the configured value, so AxisNo 2
                            ' in group 2 goes to slot 4. In the 1, 2, 3 example, axis 3 (group 2)
                            ' is left out.
                            Call AllAxisControll.SetAllAxisTbl(AxisControll(i).AxisNo, AxisControll(i))
                        Else
                            Call AllAxisControll.SetAllAxisTbl(AxisControll(i).AxisNo + 2, AxisControll(i))
                        End If
                    End If
                End If
            Next i
        Else
            ' On other devices, each used axis is added under its own AxisNo.
            For i = 0 To AxisCnt - 1
                If AxisControll(i).AxisNo <> 0 Then
                    Call AllAxisControll.SetAllAxisTbl(AxisControll(i).AxisNo, AxisControll(i))
                End If
            Next i
        End If

        '-----2006/11/16 v5055の対応で介される設定--'
        If Mark_Type = CON78_CTLNO Then
            ' On CON78, RestEmergency is called through the first slot before the readiness check.
            Call AxisControll(0).RestEmergency()
        End If
        '------------------------------------------------'

        For i = 0 To AxisCnt - 1
            ' Only the first used axis is checked. Exit For leaves the loop as soon as it reports
            ' ready. The message says the controller is busy and cannot be operated.
            If AxisControll(i).AxisNo <> 0 Then
                If AxisControll(i).Check_Ready = False Then
                    If Language = True Then
                        MsgBox("ｺﾝﾄﾛｰﾗは動作中のため操作できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox(My.Resources.str1017, MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    Dsp_Err = True
                    Acc_Flg = False
                    LabelErr.Visible = True
                    FrameAreaDisp.Visible = False
                    FrameAxis.Enabled = False
                    Exit Sub
                Else
                    Exit For
                End If
            End If
        Next

        For i = 0 To AxisCnt - 1
            If AxisControll(i).AxisNo <> 0 Then
                If i = 0 Then
                    ' Appends the axis unit from EnvController to the frame caption. For example,
                    ' a caption "X" and unit "u" become "X(u)".
                    _FrameCtl_0.Text = _FrameCtl_0.Text & "(" & EnvController.unit(CtlNum, CShort(AxisControll(0).AxisNo)) & ")"
                ElseIf i = 1 Then
                    _FrameCtl_1.Text = _FrameCtl_1.Text & "(" & EnvController.unit(CtlNum, CShort(AxisControll(1).AxisNo)) & ")"
                ElseIf i = 2 Then
                    _FrameCtl_2.Text = _FrameCtl_2.Text & "(" & EnvController.unit(CtlNum, CShort(AxisControll(2).AxisNo)) & ")"
                End If
                ' On CON76, the position is read with AxisNo one lower and then restored, so the
                ' stored number stays as configured. For example, axis 1 is read as 0.
                If Mark_Type = CON76_CTLNO Then
                    Dim AxisTmpNo As Short = AxisControll(i).AxisNo
                    AxisControll(i).AxisNo = AxisControll(i).AxisNo - 1
                    If i = 0 Then
                        _TextCurrentPos_0.Text = AxisControll(0).GetPosition
                    ElseIf i = 1 Then
                        _TextCurrentPos_1.Text = AxisControll(1).GetPosition
                    ElseIf i = 2 Then
                        _TextCurrentPos_2.Text = AxisControll(2).GetPosition
                    End If
                    AxisControll(i).AxisNo = AxisTmpNo
                Else
                    If i = 0 Then
                        _TextCurrentPos_0.Text = AxisControll(0).GetPosition
                    ElseIf i = 1 Then
                        _TextCurrentPos_1.Text = AxisControll(1).GetPosition
                    ElseIf i = 2 Then
                        _TextCurrentPos_2.Text = AxisControll(2).GetPosition
                    End If
                End If

                '------------------------------------
                '2005/11/18 GSシーケンスはスピード設定があるため
                '           jogのスピード設定機能をなくす
                '------------------------------------
                If Mark_Type <> CON12_CTLNO And _
                   Mark_Type <> CON13_CTLNO And _
                   Mark_Type <> CON14_CTLNO And _
                   Mark_Type <> CON33_CTLNO And _
                   Mark_Type <> CON31_CTLNO And _
                   Mark_Type <> CON32_CTLNO And _
                   Mark_Type <> CON34_CTLNO And Mark_Type <> CON70_CTLNO Then
                    ' Skipped for the device types listed above. Otherwise the list is cleared and
                    ' refilled for each used axis, so it ends with the speeds of the last used
                    ' axis. Index 3 selects the Speed4 entry, matching Set_Speed4(3, i).
                    CmbSpeed.Items.Clear()
                    CmbSpeed.Items.Add(EnvController.Speed1(CtlNum, CShort(AxisControll(i).AxisNo)))
                    CmbSpeed.Items.Add(EnvController.Speed2(CtlNum, CShort(AxisControll(i).AxisNo)))
                    CmbSpeed.Items.Add(EnvController.Speed3(CtlNum, CShort(AxisControll(i).AxisNo)))
                    CmbSpeed.Items.Add(EnvController.Speed4(CtlNum, CShort(AxisControll(i).AxisNo)))
                    CmbSpeed.SelectedIndex = 3

                    '速度パラメータの更新
                    If Mark_Type = CON76_CTLNO Then
                        ' A False result from Check_2Acc ends loading here with no message of its
                        ' own.
                        If Check_2Acc() = False Then
                            Exit Sub
                        End If

                        Dim AxisTmpNo As Short = AxisControll(i).AxisNo
                        ' The same one-lower AxisNo is used while setting the speed. It is
                        ' restored on both the failure path and the success path.
                        AxisControll(i).AxisNo = AxisControll(i).AxisNo - 1
                        If Me.Set_Speed4(3, i) = False Then
                            If Language = True Then
                                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                            Acc_Flg = False
                            LabelErr.Visible = True
                            FrameAreaDisp.Visible = False
                            FrameAxis.Enabled = False
                            AxisControll(i).AxisNo = AxisTmpNo
                            Exit Sub
                        End If
                        ' Acc_Flg is cleared after each successful speed set, and again after the
                        ' loop.
                        Acc_Flg = False
                        AxisControll(i).AxisNo = AxisTmpNo
                    ElseIf Mark_Type = CON78_CTLNO Then
                        If Check_2Acc() = False Then
                            Exit Sub
                        End If
                        If Me.Set_Speed4(3, i) = False Then
                            If Language = True Then
                                MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                            Acc_Flg = False
                            LabelErr.Visible = True
                            FrameAreaDisp.Visible = False
                            FrameAxis.Enabled = False
                            Exit Sub
                        Else
                            Acc_Flg = False
                        End If
                    Else
                        '2017.07.11 UPDATE check_OPT_Devからif文の条件に
                        If Check_OPT_Dev(Mark_Type) = False Then
                            If Check_2Acc() = False Then
                                Exit Sub
                            End If
                            If Me.Set_Speed4(3, i) = False Then
                                If Language = True Then
                                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                                End If
                                Acc_Flg = False
                                LabelErr.Visible = True
                                FrameAreaDisp.Visible = False
                                FrameAxis.Enabled = False
                                Exit Sub
                            Else
                                Acc_Flg = False
                            End If
                        Else
                            If i = 0 Then
                                If Check_2Acc() = False Then
                                    Exit Sub
                                End If
                                If Me.Set_Speed4(3, i) = False Then
                                    If Language = True Then
                                        MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                                    Else
                                        MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                                    End If
                                    Acc_Flg = False
                                    LabelErr.Visible = True
                                    FrameAreaDisp.Visible = False
                                    FrameAxis.Enabled = False
                                    Exit Sub
                                Else
                                    Acc_Flg = False
                                End If
                            End If
                        End If
                    End If
                Else
                    ' For the listed device types the speed list is disabled instead of filled.
                    CmbSpeed.Enabled = False
                End If
            End If
        Next

        Acc_Flg = False

        ' Runs after all speeds are applied and Acc_Flg is cleared.
        Call SetmFRValue()

        ' Disables the per-axis controls of each unused slot. Each slot's controls are separate
        ' named fields, hence the If chains by index.
        For i = 0 To 2
            '2005/02/14 
            If GraphicAxisCtl.Axis(CtlNum, i) = 0 Then
                If i = 0 Then
                    _FrameCtl_0.Enabled = False
                ElseIf i = 1 Then
                    _FrameCtl_1.Enabled = False
                ElseIf i = 2 Then
                    _FrameCtl_2.Enabled = False
                End If
                If i = 0 Then
                    _TextCurrentPos_0.Enabled = False
                ElseIf i = 1 Then
                    _TextCurrentPos_1.Enabled = False
                ElseIf i = 2 Then
                    _TextCurrentPos_2.Enabled = False
                End If
                If i = 0 Then
                    _CmdReset_0.Enabled = False
                ElseIf i = 1 Then
                    _CmdReset_1.Enabled = False
                ElseIf i = 2 Then
                    _CmdReset_2.Enabled = False
                End If
                If i = 0 Then
                    _CmdROrg_0.Enabled = False
                ElseIf i = 1 Then
                    _CmdROrg_1.Enabled = False
                ElseIf i = 2 Then
                    _CmdROrg_2.Enabled = False
                End If

                '2006/05/09 原点復帰
                '2006/06/01 ドキュメント無
                If i = 0 Then
                    _CmdReturnOrg_0.Enabled = False
                ElseIf i = 1 Then
                    _CmdReturnOrg_1.Enabled = False
                ElseIf i = 2 Then
                    _CmdReturnOrg_2.Enabled = False
                End If
            End If
        Next i

        ' No X axis means no X jog, move or area-scroll buttons. The Y and Z blocks follow the
        ' same pattern.
        If GraphicAxisCtl.Axis(CtlNum, 0) = 0 Then
            _CmdXJOG_0.Enabled = False
            _CmdXJOG_1.Enabled = False
            _CmdXJOG_2.Enabled = False
            _CmdXJOG_3.Enabled = False
            _CmdXMove_0.Enabled = False
            _CmdXMove_1.Enabled = False
            CmdAreaLeft.Enabled = False
            CmdAreaRight.Enabled = False
        End If
        If GraphicAxisCtl.Axis(CtlNum, 1) = 0 Then
            _CmdYJOG_0.Enabled = False
            _CmdYJOG_1.Enabled = False
            _CmdYJOG_2.Enabled = False
            _CmdYJOG_3.Enabled = False
            _CmdYMove_0.Enabled = False
            _CmdYMove_1.Enabled = False
            CmdAreaUp.Enabled = False
            CmdAreaDown.Enabled = False
        End If
        If GraphicAxisCtl.Axis(CtlNum, 2) = 0 Then
            _CmdZJOG_0.Enabled = False
            _CmdZJOG_1.Enabled = False
            _CmdZMove_0.Enabled = False
            _CmdZMove_1.Enabled = False
            _CmdZStop_0.Enabled = False
            _CmdZStop_1.Enabled = False
            PctAreaZ.Enabled = False
            CmdAreaZUp.Enabled = False
            CmdAreaZDown.Enabled = False
        End If
        ' The stop buttons are disabled only when both X and Y are unused.
        If GraphicAxisCtl.Axis(CtlNum, 0) = 0 And GraphicAxisCtl.Axis(CtlNum, 1) = 0 Then
            _CmdStop_0.Enabled = False
            _CmdStop_1.Enabled = False
            _CmdStop_2.Enabled = False
            _CmdStop_3.Enabled = False
        End If

        '2006/01/24 SG-7200/5200の場合、1軸JOG・速度変更はできない。
        If Mark_Type = CON52_CTLNO Or Mark_Type = CON53_CTLNO Or Mark_Type = CON50_CTLNO Or Mark_Type = CON51_CTLNO Then
            ' These device types lose every JOG button whatever the axis setup. This code only
            ' ever sets Enabled to False, so no later block turns them back on.
            _CmdXJOG_0.Enabled = False
            _CmdXJOG_1.Enabled = False
            _CmdXJOG_2.Enabled = False
            _CmdXJOG_3.Enabled = False
            _CmdYJOG_0.Enabled = False
            _CmdYJOG_1.Enabled = False
            _CmdYJOG_2.Enabled = False
            _CmdYJOG_3.Enabled = False
            _CmdZJOG_0.Enabled = False
            _CmdZJOG_1.Enabled = False
        End If

        '2006/02/21 シーケンスコントローラの場合、JOG・速度変更はできない。"
        '2007/10/02 SS-5000f2追加
        If Mark_Type = CON13_CTLNO Or _
           Mark_Type = CON14_CTLNO Or _
           Mark_Type = CON12_CTLNO Or _
           Mark_Type = CON31_CTLNO Or _
           Mark_Type = CON32_CTLNO Or _
           Mark_Type = CON33_CTLNO Or _
           Mark_Type = CON34_CTLNO Then
            ' These sequence-type devices lose the move buttons for all three axes.
            _CmdXMove_0.Enabled = False
            _CmdXMove_1.Enabled = False
            _CmdYMove_0.Enabled = False
            _CmdYMove_1.Enabled = False
            _CmdZMove_0.Enabled = False
            _CmdZMove_1.Enabled = False
        End If

        '2008/02/14 ニコンのステージコントローラーの場合、操作部の操作著しく制限
        If Mark_Type = CON70_CTLNO Then
            ' CON70 loses every JOG button and the return-to-origin buttons too.
            _CmdXJOG_0.Enabled = False
            _CmdXJOG_1.Enabled = False
            _CmdXJOG_2.Enabled = False
            _CmdXJOG_3.Enabled = False
            _CmdYJOG_0.Enabled = False
            _CmdYJOG_1.Enabled = False
            _CmdYJOG_2.Enabled = False
            _CmdYJOG_3.Enabled = False
            _CmdZJOG_0.Enabled = False
            _CmdZJOG_1.Enabled = False
            _CmdReturnOrg_0.Enabled = False
            _CmdReturnOrg_1.Enabled = False
            _CmdReturnOrg_2.Enabled = False
        End If

        '2006/01/26 ECC-01はJOGできない
        If Mark_Type = CON76_CTLNO Then
            ' CON76 loses every JOG button.
            _CmdXJOG_0.Enabled = False
            _CmdXJOG_1.Enabled = False
            _CmdXJOG_2.Enabled = False
            _CmdXJOG_3.Enabled = False
            _CmdYJOG_0.Enabled = False
            _CmdYJOG_1.Enabled = False
            _CmdYJOG_2.Enabled = False
            _CmdYJOG_3.Enabled = False
            _CmdZJOG_0.Enabled = False
            _CmdZJOG_1.Enabled = False
        End If

        ' The XY area stays usable if X or Y is used. An unused area gets a fixed OLE color, and a
        ' used one gets the configured AreaBackColor.
        If GraphicAxisCtl.Axis(CtlNum, 0) = 0 And GraphicAxisCtl.Axis(CtlNum, 1) = 0 Then
            PctArea.Enabled = False
            PctArea.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
        Else
            PctArea.Enabled = True
            PctArea.BackColor = System.Drawing.ColorTranslator.FromOle(GraphicAxisCtl.AreaBackColor(CtlNum))
        End If
        If GraphicAxisCtl.Axis(CtlNum, 2) = 0 Then
            PctAreaZ.Enabled = False
            PctAreaZ.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
        Else
            PctAreaZ.Enabled = True
            '2017.6.14 UPDATE 軸オプション　エリア色の変更 Start --------------------------------------------------
            PctAreaZ.BackColor = System.Drawing.ColorTranslator.FromOle(GraphicAxisCtl.AreaBackColor(CtlNum))
            '2017.6.14 UPDATE 軸オプション　エリア色の変更 End ----------------------------------------------------
        End If

        ' Val reads the leading number of the text, and text without one gives 0.
        CurX = Val(_TextCurrentPos_0.Text)
        CurY = Val(_TextCurrentPos_1.Text)
        CurZ = Val(_TextCurrentPos_2.Text)

        ' Places the current position at the centre of the view. For example, CurX = 100 with a
        ' span of 200 gives offset 0, so the view covers 0 to 200.
        CurOffset(0) = CurX - (CurArea(0) / 2)
        CurOffset(1) = CurY - (CurArea(1) / 2)
        CurOffset(2) = CurZ - (CurArea(2) / 2)

        ' DispCurArea is called only after all three offsets are set.
        Call DispCurArea()

        ' The flag is cleared only after the area is drawn from the read positions.
        FormLoadFlg = False

        Call ReadyDGV1()

        If Language = True Then
            ' Set_Fontvalue is applied only when Language is True.
            Call Set_Fontvalue()
        End If
        '2017.7.13 Change .vbのコードをこちら(form.vb)に移動
        Me.Show()
    End Sub
#End Region

End Class
