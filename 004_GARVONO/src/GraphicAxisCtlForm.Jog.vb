' Runs the form's manual motion buttons (stop, jog and return-to-origin) for three axes, which are
' slots 0, 1 and 2 of AxisControll, plus press/release handlers for two X move buttons. Each
' numbered button handler passes a fixed index to a shared routine. That routine checks
' Check_2Acc, works out a direction with GetJogDir, drives the axis and reports failure in
' Japanese or English according to Language. When Mark_Type is 76, AxisNo is lowered by one around
' the hardware call and then restored. When Mark_Type is 77, a 50 ms sleep and Wait_Ready_RM102
' follow the move, and Acc_Flg is cleared at the end of each move.
Imports System.Threading.Thread
Imports System.Math
Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

#Region " wwww      メインフォームのコントロールクリックイベント   wwww "

    ''' <summary>
    ''' Stops X and Y. Only axes enabled by GraphicAxisCtl.Axis(CtlNum, n) are touched. With
    ''' Mark_Type 76 there are two passes: first a StopStage call made with AxisNo one lower, then
    ''' the normal stop, which for 76 sets Move_Stop_Flg.
    ''' </summary>
    Private Sub _CmdStop_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdStop_3.Click
        Dim i_Axis As Short

        If Mark_Type = 76 Then
            If GraphicAxisCtl.Axis(CtlNum, 0) Then
                ' The saved number is written back after StopStage, so the controller's AxisNo is
                ' unchanged once this block ends.
                i_Axis = AxisControll(0).AxisNo
                AxisControll(0).AxisNo -= 1
                AxisControll(0).StopStage()
                AxisControll(0).AxisNo = i_Axis
            End If
            If GraphicAxisCtl.Axis(CtlNum, 1) Then
                i_Axis = AxisControll(1).AxisNo
                AxisControll(1).AxisNo -= 1
                AxisControll(1).StopStage()
                AxisControll(1).AxisNo = i_Axis
            End If
        End If

        ' Mark_Type 78 stops the stage at once. Any other value only raises Move_Stop_Flg, leaving
        ' the halt to whatever code checks that flag.
        If GraphicAxisCtl.Axis(CtlNum, 0) Then
            If Mark_Type = 78 Then
                AxisControll(0).StopStage()
            Else
                AxisControll(0).Move_Stop_Flg = True
            End If
        End If

        If GraphicAxisCtl.Axis(CtlNum, 1) Then
            If Mark_Type = 78 Then
                AxisControll(1).StopStage()
            Else
                AxisControll(1).Move_Stop_Flg = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Z stop. Unlike the X/Y stop, the second block is not gated by GraphicAxisCtl.Axis(CtlNum,
    ''' 2), so axis 2 is always stopped or flagged, whether or not it is enabled.
    ''' </summary>
    Private Sub _CmdZStop_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdZStop_0.Click
        Dim i_Axis As Short

        If Mark_Type = 76 Then
            If GraphicAxisCtl.Axis(CtlNum, 2) Then
                i_Axis = AxisControll(2).AxisNo
                AxisControll(2).AxisNo -= 1
                AxisControll(2).StopStage()
                AxisControll(2).AxisNo = i_Axis
            End If
        End If

        If Mark_Type = 78 Then
            AxisControll(2).StopStage()
        Else
            AxisControll(2).Move_Stop_Flg = True
        End If

    End Sub

    ''' <summary>
    ''' Same steps as _CmdZStop_0_Click, so both Z stop buttons act identically.
    ''' </summary>
    Private Sub _CmdZStop_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdZStop_1.Click
        Dim i_Axis As Short

        If Mark_Type = 76 Then
            If GraphicAxisCtl.Axis(CtlNum, 2) Then
                i_Axis = AxisControll(2).AxisNo
                AxisControll(2).AxisNo -= 1
                AxisControll(2).StopStage()
                AxisControll(2).AxisNo = i_Axis
            End If
        End If

        If Mark_Type = 78 Then
            AxisControll(2).StopStage()

        Else
            AxisControll(2).Move_Stop_Flg = True
        End If

    End Sub

    Private Sub _CmdXJOG_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdXJOG_0.Click
        _CmdXJOG_Click(0)
    End Sub

    Private Sub _CmdXJOG_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdXJOG_1.Click
        _CmdXJOG_Click(1)
    End Sub

    Private Sub _CmdXJOG_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdXJOG_2.Click
        _CmdXJOG_Click(2)
    End Sub

    Private Sub _CmdXJOG_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdXJOG_3.Click
        _CmdXJOG_Click(3)
    End Sub

    ''' <summary>
    ''' X jog. Buttons 0 and 1 call GetJogDir with index 0, and buttons 2 and 3 with index 1, in
    ''' both cases for axis 0. For example, when AxisDir(CtlNum, 0) is False, button 0 yields True
    ''' and button 2 yields False, so the two pairs jog in opposite directions and AxisDir flips
    ''' both pairs.
    ''' </summary>
    Private Sub _CmdXJOG_Click(ByVal index As Integer)
        Dim Axis, Dir, flg As Short
        Dim b_return As Boolean

        ' When Check_2Acc fails, nothing moves and Acc_Flg is left as it is.
        If Not Check_2Acc() Then Exit Sub

        If index <= 1 Then
            ' flg and Dir both just carry the axis number 0, and Axis carries the GetJogDir index.
            ' Only the local that holds the value differs between the branches.
            flg = 0 : Axis = 0
            b_return = GetJogDir(flg, Axis)
        Else
            Dir = 0 : Axis = 1
            b_return = GetJogDir(Dir, Axis)
        End If

        If AxisControll(0).JogDrive(b_return) = False Then
            If Language Then
                MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("JOG error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        ' Mark_Type 77 pauses 50 ms and then blocks in Wait_Ready_RM102, so the click returns only
        ' once the axis reports ready.
        If Mark_Type = 77 Then
            Sleep(50)
            AxisControll(0).Wait_Ready_RM102()
        End If

        ' Cleared whether or not JogDrive succeeded.
        Acc_Flg = False

    End Sub

    Private Sub _CmdYJOG_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdYJOG_0.Click
        _CmdYJOG_Click(0)
    End Sub

    Private Sub _CmdYJOG_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdYJOG_1.Click
        _CmdYJOG_Click(1)
    End Sub

    Private Sub _CmdYJOG_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdYJOG_2.Click
        _CmdYJOG_Click(2)
    End Sub

    Private Sub _CmdYJOG_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdYJOG_3.Click
        _CmdYJOG_Click(3)
    End Sub

    ''' <summary>
    ''' Y jog. Same scheme as the X routine, but it passes axis number 1 to GetJogDir and drives
    ''' AxisControll(1).
    ''' </summary>
    Private Sub _CmdYJOG_Click(ByVal index As Integer)
        Dim Axis, Dir, flg As Short
        Dim b_return As Boolean

        If Not Check_2Acc() Then Exit Sub

        If index <= 1 Then
            flg = 1 : Axis = 0
            b_return = GetJogDir(flg, Axis)
        Else
            Dir = 1 : Axis = 1
            b_return = GetJogDir(Dir, Axis)
        End If

        If AxisControll(1).JogDrive(b_return) = False Then
            If Language Then
                MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("JOG error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 77 Then
            Sleep(50)
            AxisControll(1).Wait_Ready_RM102()
        End If

        Acc_Flg = False

    End Sub

    Private Sub _CmdZJOG_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdZJOG_0.Click
        _CmdZJOG_Click(0)
    End Sub

    Private Sub _CmdZJOG_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdZJOG_1.Click
        _CmdZJOG_Click(1)
    End Sub

    ''' <summary>
    ''' Z jog has only two buttons. The test is index = 0, so any other value takes the second
    ''' direction.
    ''' </summary>
    Private Sub _CmdZJOG_Click(ByVal index As Integer)
        Dim Axis, Dir, flg As Short
        Dim b_return As Boolean

        If Not Check_2Acc() Then Exit Sub

        If index = 0 Then
            flg = 2 : Axis = 0
            b_return = GetJogDir(flg, Axis)
        Else
            Dir = 2 : Axis = 1
            b_return = GetJogDir(Dir, Axis)
        End If

        If AxisControll(2).JogDrive(b_return) = False Then
            If Language Then
                MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("JOG error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 77 Then
            Sleep(50)
            AxisControll(2).Wait_Ready_RM102()
        End If

        Acc_Flg = False

    End Sub

    ''' <summary>
    ''' Returns AxisDir(CtlNum, XYZ) inverted when index is 0, and unchanged for any nonzero index.
    ''' For example, AxisDir True with index 0 gives False, and with index 1 gives True. The ByRef
    ''' arguments are read but never changed.
    ''' </summary>
    Private Function GetJogDir(ByRef XYZ As Short, ByRef index As Short) As Boolean

        If index = 0 Then
            If Not GraphicAxisCtl.AxisDir(CtlNum, XYZ) Then
                GetJogDir = True
            Else
                GetJogDir = False
            End If
        Else
            If Not GraphicAxisCtl.AxisDir(CtlNum, XYZ) Then
                GetJogDir = False
            Else
                GetJogDir = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Homes X. It checks Check_2Acc, applies the Mark_Type 76 AxisNo shift around ReturnOrigin,
    ''' restores AxisNo before the 77 wait, and then redraws the plot.
    ''' </summary>
    Private Sub _CmdReturnOrg_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdReturnOrg_0.Click
        Dim bx As Single
        Dim by As Single
        Dim i_Axis As Short

        If Not Check_2Acc() Then Exit Sub

        If Mark_Type = 76 Then
            i_Axis = AxisControll(0).AxisNo
            AxisControll(0).AxisNo -= 1
        End If

        ' A failed home shows a message but does not stop the redraw below.
        If AxisControll(0).ReturnOrigin = False Then
            If Language Then
                MsgBox("機械原点復帰エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                ' The English text comes from the resource str1022, while the Japanese text is
                ' written inline.
                MsgBox(My.Resources.str1022, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(0).AxisNo = i_Axis
        End If

        If Mark_Type = 77 Then
            Sleep(50)
            AxisControll(0).Wait_Ready_RM102()
        End If

        Acc_Flg = False

        ' The view is rebuilt after homing. CurX and CurY are converted with axis indexes 0 and 1
        ' into picture coordinates, and the current point is drawn at bx, by in &HFFFF00.
        DispZeroLine(PctArea)       '0ﾗｲﾝの表示
        DispGrid(PctArea)           'ｸﾞﾘｯﾄﾞ(0ﾗｲﾝ基点)表示
        ConvZahyoToPctZahyo(0, CurX, bx)
        ConvZahyoToPctZahyo(1, CurY, by)
        DrawPoint(PctArea, bx, by, &HFFFF00)
        PctArea.Refresh()

    End Sub

    ''' <summary>
    ''' Same as the X home, applied to AxisControll(1), with the same XY redraw.
    ''' </summary>
    Private Sub _CmdReturnOrg_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdReturnOrg_1.Click
        Dim bx As Single
        Dim by As Single
        Dim i_Axis As Short

        If Not Check_2Acc() Then Exit Sub

        If Mark_Type = 76 Then
            i_Axis = AxisControll(1).AxisNo
            AxisControll(1).AxisNo -= 1
        End If

        If AxisControll(1).ReturnOrigin = False Then
            If Language Then
                MsgBox("機械原点復帰エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1022, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(1).AxisNo = i_Axis
        End If

        If Mark_Type = 77 Then
            Sleep(50)
            AxisControll(1).Wait_Ready_RM102()
        End If

        Acc_Flg = False

        DispZeroLine(PctArea)       '0ﾗｲﾝの表示
        DispGrid(PctArea)           'ｸﾞﾘｯﾄﾞ(0ﾗｲﾝ基点)表示
        ConvZahyoToPctZahyo(0, CurX, bx)
        ConvZahyoToPctZahyo(1, CurY, by)
        DrawPoint(PctArea, bx, by, &HFFFF00)
        PctArea.Refresh()

    End Sub

    ''' <summary>
    ''' Z home. It redraws both the XY view and the Z view, because the current point appears in
    ''' each.
    ''' </summary>
    Private Sub _CmdReturnOrg_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdReturnOrg_2.Click
        Dim bx As Single
        Dim by As Single
        Dim i_Axis As Short

        If Not Check_2Acc() Then Exit Sub

        If Mark_Type = 76 Then
            i_Axis = AxisControll(2).AxisNo
            AxisControll(2).AxisNo -= 1
        End If

        If AxisControll(2).ReturnOrigin = False Then
            If Language Then
                MsgBox("機械原点復帰エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1022, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        If Mark_Type = 76 Then
            AxisControll(2).AxisNo = i_Axis
        End If

        If Mark_Type = 77 Then
            Sleep(50)
            AxisControll(2).Wait_Ready_RM102()
        End If

        Acc_Flg = False

        DispZeroLine(PctArea)       '0ﾗｲﾝの表示
        DispGrid(PctArea)           'ｸﾞﾘｯﾄﾞ(0ﾗｲﾝ基点)表示
        ConvZahyoToPctZahyo(0, CurX, bx)
        ConvZahyoToPctZahyo(1, CurY, by)
        DrawPoint(PctArea, bx, by, &HFFFF00)
        PctArea.Refresh()

        DispZeroLine(PctAreaZ)       '0ﾗｲﾝの表示
        DispGrid(PctAreaZ)           'ｸﾞﾘｯﾄﾞ(0ﾗｲﾝ基点)表示
        ' by is reused for the Z picture coordinate. In the Z view the point's horizontal position
        ' is the fixed X_forPctAreaZ rather than a converted value.
        ConvZahyoToPctZahyo(2, CurZ, by)
        DrawPoint(PctAreaZ, X_forPctAreaZ, by, &HFFFF00)
        PctAreaZ.Refresh()

    End Sub

#End Region

#Region " wwww   ジョイスティックボタンクリックイベント   wwww "

    ''' <summary>
    ''' Press and release are handled separately for each button. Each handler forwards its button
    ''' index (0 or 1) and the mouse arguments to a shared routine, so holding the button spans from
    ''' MouseDown to MouseUp.
    ''' </summary>
    Private Sub _CmdXMove_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdXMove_0.MouseDown
        _CmdXMove_MouseDown(0, eventArgs)
    End Sub

    Private Sub _CmdXMove_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdXMove_0.MouseUp
        _CmdXMove_MouseUp(0, eventArgs)
    End Sub

    Private Sub _CmdXMove_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdXMove_1.MouseDown
        _CmdXMove_MouseDown(1, eventArgs)
    End Sub

    Private Sub _CmdXMove_1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CmdXMove_1.MouseUp
        _CmdXMove_MouseUp(1, eventArgs)
    End Sub

#End Region

End Class
