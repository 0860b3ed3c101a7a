' Handles the per-axis motion controls of AxisCtlForm for eight axes (index 0–7): continuous JOG,
' hold-to-move relative motion in either direction, logical origin reset, mechanical origin
' return, and an open/close mode switch on axes 0–3. Each control has a thin handler per index
' that forwards to one shared routine taking that index, which selects the AxisControll entry to
' command. The shared routines first call Check_2Acc and abort on False. They then issue one
' AxisControll call and show a critical message box when it returns False (literal Japanese text
' when Language is True, otherwise a resource string), then clear Acc_Flg. When Mark_Type is 78,
' the command is bracketed: first Dsp_Pos_FC_Stop is raised on axis 0 with a 10 ms pause, and
' afterwards the routine waits on Wait_Ready, lowers the flag and calls Dsp_Pos_FC(30). JogDir,
' written by the direction radio buttons, and mFRValue are shared form state read at command time.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナによって生成されたコード "
#End Region

#Region "グローバル変数"
    '相対移動用全軸の現在値との差

#End Region

    '=======================================================================
    '   軸動作系コントロールイベント処理
    'XXXXX_Click系：ボタンクリック時
    'XXXXX_Changed系：Value変更時（連続動作）
    '=======================================================================

    '----------------------------------------------------------------
    'JOGボタン押下
    '----------------------------------------------------------------
    Private Sub _JOGButton_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_0.Click
        ' Each numbered handler only forwards its own index; the shared routine relies on that
        ' index to pick the AxisControll entry and the matching stop button, so a new axis needs
        ' its own forwarding handler.
        _JOGButton_Click(0, eventArgs)
    End Sub
    Private Sub _JOGButton_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_1.Click
        _JOGButton_Click(1, eventArgs)
    End Sub
    Private Sub _JOGButton_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_2.Click
        _JOGButton_Click(2, eventArgs)
    End Sub
    Private Sub _JOGButton_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_3.Click
        _JOGButton_Click(3, eventArgs)
    End Sub
    Private Sub _JOGButton_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_4.Click
        _JOGButton_Click(4, eventArgs)
    End Sub
    Private Sub _JOGButton_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_5.Click
        _JOGButton_Click(5, eventArgs)
    End Sub
    Private Sub _JOGButton_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_6.Click
        _JOGButton_Click(6, eventArgs)
    End Sub
    Private Sub _JOGButton_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGButton_7.Click
        _JOGButton_Click(7, eventArgs)
    End Sub
    ''' <summary>
    ''' Starts a JOG on the axis at index in the direction last stored in JogDir(index). The order
    ''' is: guard with Check_2Acc, disable the relative-move controls with SetmFREnabled(False),
    ''' pause axis 0's position display for Mark_Type 78, move focus, drive, report failure, and
    ''' re-enable the controls. SetmFREnabled(True) runs whether JogDrive succeeded or not, but not
    ''' when Check_2Acc rejects the call, because that exits before anything was disabled.
    ''' </summary>
    Private Sub _JOGButton_Click(ByVal index As Integer, ByVal eventArgs As System.EventArgs)

        ' Every action routine here begins with this guard; a False result leaves all flags and
        ' controls untouched.
        If Not Check_2Acc() Then
            Exit Sub
        End If
        SetmFREnabled(False)


        ' Dsp_Pos_FC_Stop is always set on axis 0, whichever index was pressed, and the 10 ms
        ' sleep runs on the UI thread before the axis is commanded.
        If Mark_Type = 78 Then
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If

        ' The case list must match the axis indices 0–7; an index outside that range skips the
        ' focus change and goes straight on to the drive call.
        Select Case index
            Case 0
                _StopButton_0.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 1
                _StopButton_1.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 2
                _StopButton_2.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 3
                _StopButton_3.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 4
                _StopButton_4.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 5
                _StopButton_5.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 6
                _StopButton_6.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 7
                _StopButton_7.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
        End Select

        ' JogDir(index) is True after the '+' radio button was checked and False after the '-'
        ' one; for an axis whose direction was never chosen, the array's current value is used.
        If Not AxisControll(index).JogDrive(JogDir(index)) Then
            If (Language = True) Then
                MsgBox("JOGエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1018, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        ' Acc_Flg is cleared on both the success and the error path, after the message box (if
        ' any) is dismissed, since MsgBox is modal.
        Acc_Flg = False

        ' For Mark_Type 78 the routine blocks until axis 0 reports ready before re-enabling the
        ' controls; for other types it carries on as soon as JogDrive returns.
        If Mark_Type = 78 Then
            AxisControll(0).Wait_Ready()
        End If

        SetmFREnabled(True)

        If Mark_Type = 78 Then
            Acc_Flg = False
            ' The display flag is lowered before Dsp_Pos_FC(30) is called, so that call runs with
            ' the flag already cleared.
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If

    End Sub
    '----------------------------------------------------------------
    '連続JOG方向（'-'方向）ラジオボタン
    '----------------------------------------------------------------
    Private Sub _JOGnOption_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_0.CheckedChanged
        ' CheckedChanged fires both when a button becomes checked and when it is cleared; acting
        ' only on Checked means the partner button's uncheck does not overwrite the direction just
        ' stored.
        If _JOGnOption_0.Checked Then
            ' False marks the '-' direction for this axis; JogDrive receives it on the next JOG
            ' press.
            JogDir(0) = False

        End If
    End Sub
    Private Sub _JOGnOption_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_1.CheckedChanged
        If _JOGnOption_1.Checked Then
            JogDir(1) = False
        End If
    End Sub
    Private Sub _JOGnOption_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_2.CheckedChanged
        If _JOGnOption_2.Checked Then
            JogDir(2) = False
        End If
    End Sub
    Private Sub _JOGnOption_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_3.CheckedChanged
        If _JOGnOption_3.Checked Then
            JogDir(3) = False
        End If
    End Sub
    Private Sub _JOGnOption_4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_4.CheckedChanged
        If _JOGnOption_4.Checked Then
            JogDir(4) = False
        End If
    End Sub
    Private Sub _JOGnOption_5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_5.CheckedChanged
        If _JOGnOption_5.Checked Then
            JogDir(5) = False
        End If
    End Sub
    Private Sub _JOGnOption_6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_6.CheckedChanged
        If _JOGnOption_6.Checked Then
            JogDir(6) = False
        End If
    End Sub
    Private Sub _JOGnOption_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGnOption_7.CheckedChanged
        If _JOGnOption_7.Checked Then
            JogDir(7) = False
        End If
    End Sub

    '----------------------------------------------------------------
    '  連続JOG方向（'+'方向）ラジオボタン
    '----------------------------------------------------------------
    Private Sub _JOGpOption_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_0.CheckedChanged
        If _JOGpOption_0.Checked Then
            ' True marks the '+' direction; because each of the pair writes only when it becomes
            ' checked, one switch between '+' and '-' produces a single write to JogDir(0).
            JogDir(0) = True

        End If
    End Sub
    Private Sub _JOGpOption_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_1.CheckedChanged
        If _JOGpOption_1.Checked Then
            JogDir(1) = True

        End If
    End Sub
    Private Sub _JOGpOption_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_2.CheckedChanged
        If _JOGpOption_2.Checked Then
            JogDir(2) = True

        End If
    End Sub
    Private Sub _JOGpOption_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_3.CheckedChanged
        If _JOGpOption_3.Checked Then
            JogDir(3) = True

        End If
    End Sub
    Private Sub _JOGpOption_4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_4.CheckedChanged
        If _JOGpOption_4.Checked Then
            JogDir(4) = True

        End If
    End Sub
    Private Sub _JOGpOption_5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_5.CheckedChanged
        If _JOGpOption_5.Checked Then
            JogDir(5) = True

        End If
    End Sub
    Private Sub _JOGpOption_6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_6.CheckedChanged
        If _JOGpOption_6.Checked Then
            JogDir(6) = True

        End If
    End Sub
    Private Sub _JOGpOption_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _JOGpOption_7.CheckedChanged
        If _JOGpOption_7.Checked Then
            JogDir(7) = True

        End If
    End Sub

    '----------------------------------------------------------------
    '  相対移動
    '----------------------------------------------------------------
    Private Sub _mFFButton_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_0.MouseDown
        ' The relative move is bound to MouseDown rather than Click: pressing starts the move and
        ' the matching MouseUp handler sets the stop flag on release.
        _mFFButton_MouseDown(0, eventArgs)
    End Sub
    Private Sub _mFFButton_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_1.MouseDown
        _mFFButton_MouseDown(1, eventArgs)
    End Sub
    Private Sub _mFFButton_2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_2.MouseDown
        _mFFButton_MouseDown(2, eventArgs)
    End Sub
    Private Sub _mFFButton_3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_3.MouseDown
        _mFFButton_MouseDown(3, eventArgs)
    End Sub
    Private Sub _mFFButton_4_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_4.MouseDown
        _mFFButton_MouseDown(4, eventArgs)
    End Sub
    Private Sub _mFFButton_5_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_5.MouseDown
        _mFFButton_MouseDown(5, eventArgs)
    End Sub
    Private Sub _mFFButton_6_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_6.MouseDown
        _mFFButton_MouseDown(6, eventArgs)
    End Sub
    Private Sub _mFFButton_7_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_7.MouseDown
        _mFFButton_MouseDown(7, eventArgs)
    End Sub
    ''' <summary>
    ''' Starts a relative move in the positive direction on press. It guards with Check_2Acc, pauses
    ''' axis 0's display for Mark_Type 78, computes the distance, clears Move_Stop_Flg and calls
    ''' Move with the distance as the first argument and zeros and False for the rest. Unlike the
    ''' JOG and origin routines it neither disables the relative-move controls nor waits for ready;
    ''' for Mark_Type 78 those steps happen in the MouseUp handler.
    ''' </summary>
    Private Sub _mFFButton_MouseDown(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' Button divides the MouseButtons value by &H100000, so Left (&H100000) gives 1, Right
        ' (&H200000) gives 2 and Middle (&H400000) gives 4; Shift divides the Keys modifiers by
        ' &H10000, giving 1 for Shift, 2 for Control and 4 for Alt, summed when combined.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' X and Y are the pixel coordinates multiplied by 15, the twips-per-pixel factor at 96
        ' DPI.
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15

        Dim mFValue As Double
        If Not Check_2Acc() Then
            Exit Sub
        End If

        If Mark_Type = 78 Then
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If

        ' When Check_OPT_Dev(Mark_Type) is False the configured step mFRValue(index) is used as it
        ' is. Otherwise a non-negative current position is subtracted, so the axis ends at
        ' mFRValue: mFRValue 10 at position 3 gives a move of 7 and ends at 10, while at position
        ' -2 the full 10 is moved and it ends at 8.
        If Not Check_OPT_Dev(Mark_Type) Then
            'FL系以外
            mFValue = mFRValue(index)
        Else

            '現在座標
            If AxisControll(index).CurrentPosition >= 0 Then
                '現在座標から相対かかる
                mFValue = mFRValue(index) - AxisControll(index).CurrentPosition
            Else
                mFValue = mFRValue(index)
            End If
        End If

        ' Move_Stop_Flg stays True from the last MouseUp, so it is reset here before each new move
        ' is started.
        AxisControll(index).Move_Stop_Flg = False
        If Not AxisControll(index).Move(mFValue, 0, 0, 0, False) Then
            If (Language = True) Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        ' Acc_Flg is cleared regardless of Move's result.
        Acc_Flg = False
    End Sub

    Private Sub _mFFButton_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_0.MouseUp
        _mFFButton_MouseUp(0, eventArgs)
    End Sub
    Private Sub _mFFButton_1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_1.MouseUp
        _mFFButton_MouseUp(1, eventArgs)
    End Sub
    Private Sub _mFFButton_2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_2.MouseUp
        _mFFButton_MouseUp(2, eventArgs)
    End Sub
    Private Sub _mFFButton_3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_3.MouseUp
        _mFFButton_MouseUp(3, eventArgs)
    End Sub
    Private Sub _mFFButton_4_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_4.MouseUp
        _mFFButton_MouseUp(4, eventArgs)
    End Sub
    Private Sub _mFFButton_5_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_5.MouseUp
        _mFFButton_MouseUp(5, eventArgs)
    End Sub
    Private Sub _mFFButton_6_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_6.MouseUp
        _mFFButton_MouseUp(6, eventArgs)
    End Sub
    Private Sub _mFFButton_7_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mFFButton_7.MouseUp
        _mFFButton_MouseUp(7, eventArgs)
    End Sub
    ''' <summary>
    ''' Sets Move_Stop_Flg to request the stop of the move started on MouseDown. For Mark_Type 78 it
    ''' also disables the relative-move controls and pauses axis 0's display. It then sleeps 10 ms
    ''' and 200 ms, clearing Acc_Flg after each, blocks on Wait_Ready of the pressed axis, and only
    ''' then re-enables the controls and resumes the display with Dsp_Pos_FC(30). Other types only
    ''' set the flag. No Check_2Acc guard is applied, so the stop request is issued even when a
    ''' start would have been refused.
    ''' </summary>
    Private Sub _mFFButton_MouseUp(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15

        If Mark_Type = 78 Then
            SetmFREnabled(False)
            AxisControll(index).Move_Stop_Flg = True
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Threading.Thread.Sleep(10)
            Acc_Flg = False
            Threading.Thread.Sleep(200)
            Acc_Flg = False
            ' Here Wait_Ready is called on the pressed axis, whereas the JOG, reset and origin
            ' routines wait on axis 0.
            AxisControll(index).Wait_Ready()

        Else
            AxisControll(index).Move_Stop_Flg = True

        End If


        ' This second Mark_Type 78 block restores what the first one changed; the two must stay
        ' paired, or the relative-move controls remain disabled and the display flag remains
        ' raised after release.
        If Mark_Type = 78 Then
            SetmFREnabled(True)
            Acc_Flg = False
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If
    End Sub
    '----------------------------------------------------------------
    '  相対移動
    '----------------------------------------------------------------
    Private Sub _mRRButton_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_0.MouseDown
        _mRRButton_MouseDown(0, eventArgs)
    End Sub
    Private Sub _mRRButton_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_1.MouseDown
        _mRRButton_MouseDown(1, eventArgs)
    End Sub
    Private Sub _mRRButton_2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_2.MouseDown
        _mRRButton_MouseDown(2, eventArgs)
    End Sub
    Private Sub _mRRButton_3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_3.MouseDown
        _mRRButton_MouseDown(3, eventArgs)
    End Sub
    Private Sub _mRRButton_4_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_4.MouseDown
        _mRRButton_MouseDown(4, eventArgs)
    End Sub
    Private Sub _mRRButton_5_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_5.MouseDown
        _mRRButton_MouseDown(5, eventArgs)
    End Sub
    Private Sub _mRRButton_6_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_6.MouseDown
        _mRRButton_MouseDown(6, eventArgs)
    End Sub
    Private Sub _mRRButton_7_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_7.MouseDown
        _mRRButton_MouseDown(7, eventArgs)
    End Sub
    ''' <summary>
    ''' Mirror of _mFFButton_MouseDown for the negative direction: the distance is computed as a
    ''' positive magnitude and negated when it is passed to Move.
    ''' </summary>
    Private Sub _mRRButton_MouseDown(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15

        Dim mRValue As Double

        If Not Check_2Acc() Then
            Exit Sub
        End If

        If Mark_Type = 78 Then
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If

        ' For the negative direction the adjustment applies to a non-positive position, using its
        ' absolute value: mFRValue 10 at position -4 gives mRValue 6 and Move(-6), ending at -10;
        ' at position 5 the full 10 is used and Move(-10) ends at -5. A position of exactly 0
        ' takes the adjusted branch in both directions but subtracts nothing.
        If Not Check_OPT_Dev(Mark_Type) Then
            'FL系以外
            mRValue = mFRValue(index)
        Else

            '現在座標
            If AxisControll(index).CurrentPosition <= 0 Then
                '現在座標から相対かかる
                mRValue = mFRValue(index) - Math.Abs(AxisControll(index).CurrentPosition)
            Else

                mRValue = mFRValue(index)
            End If
        End If


        AxisControll(index).Move_Stop_Flg = False
        If Not AxisControll(index).Move(-1 * mRValue, 0, 0, 0, False) Then
            If (Language = True) Then
                MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If

        Acc_Flg = False
    End Sub

    Private Sub _mRRButton_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_0.MouseUp
        _mRRButton_MouseUp(0, eventArgs)
    End Sub
    Private Sub _mRRButton_1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_1.MouseUp
        _mRRButton_MouseUp(1, eventArgs)
    End Sub
    Private Sub _mRRButton_2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_2.MouseUp
        _mRRButton_MouseUp(2, eventArgs)
    End Sub
    Private Sub _mRRButton_3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_3.MouseUp
        _mRRButton_MouseUp(3, eventArgs)
    End Sub
    Private Sub _mRRButton_4_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_4.MouseUp
        _mRRButton_MouseUp(4, eventArgs)
    End Sub
    Private Sub _mRRButton_5_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_5.MouseUp
        _mRRButton_MouseUp(5, eventArgs)
    End Sub
    Private Sub _mRRButton_6_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_6.MouseUp
        _mRRButton_MouseUp(6, eventArgs)
    End Sub
    Private Sub _mRRButton_7_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _mRRButton_7.MouseUp
        _mRRButton_MouseUp(7, eventArgs)
    End Sub
    ''' <summary>
    ''' Same release sequence as _mFFButton_MouseUp, except that Dsp_Pos_FC_Stop on axis 0 is raised
    ''' before Move_Stop_Flg is set on the pressed axis.
    ''' </summary>
    Private Sub _mRRButton_MouseUp(ByVal index As Integer, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X * 15
        Dim Y As Single = eventArgs.Y * 15
        If Mark_Type = 78 Then
            SetmFREnabled(False)
            AxisControll(0).Dsp_Pos_FC_Stop = True

            AxisControll(index).Move_Stop_Flg = True
            Threading.Thread.Sleep(10)
            Acc_Flg = False
            Threading.Thread.Sleep(200)
            Acc_Flg = False
            AxisControll(index).Wait_Ready()

        Else
            AxisControll(index).Move_Stop_Flg = True

        End If

        If Mark_Type = 78 Then
            SetmFREnabled(True)
            Acc_Flg = False
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If
    End Sub

    '----------------------------------------------------------------
    'オプション機能作動設定  Close側（ラジオボタン）
    '----------------------------------------------------------------
    Private Sub _OptionClose_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionClose_0.CheckedChanged
        ' Forwards only when the button becomes checked, so toggling the Open/Close pair calls
        ' just one of the two shared routines per switch.
        If _OptionClose_0.Checked Then
            _OptionClose_CheckedChanged(0, eventArgs)
        End If
    End Sub
    Private Sub _OptionClose_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionClose_1.CheckedChanged
        If _OptionClose_1.Checked Then
            _OptionClose_CheckedChanged(1, eventArgs)
        End If
    End Sub
    Private Sub _OptionClose_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionClose_2.CheckedChanged
        If _OptionClose_2.Checked Then
            _OptionClose_CheckedChanged(2, eventArgs)
        End If
    End Sub
    Private Sub _OptionClose_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionClose_3.CheckedChanged
        If _OptionClose_3.Checked Then
            _OptionClose_CheckedChanged(3, eventArgs)
        End If
    End Sub
    ''' <summary>
    ''' Switches the axis at index (0–3, the range the forwarding handlers pass) to the Close
    ''' setting by calling KTrackMode(False). It does nothing unless Mark_Type is 12, 13, 14, 31,
    ''' 32, 33 or 34; that check comes before Check_2Acc, so for other types the guard is never
    ''' evaluated.
    ''' </summary>
    Private Sub _OptionClose_CheckedChanged(ByVal index As Integer, ByVal eventArgs As System.EventArgs)

        ' And does not short-circuit, so every comparison is evaluated, but they only read
        ' Mark_Type, so the result is simply whether Mark_Type is outside the listed values.
        If Not (Mark_Type = 12) And _
         Not (Mark_Type = 13) And _
         Not (Mark_Type = 14) And _
         Not (Mark_Type = 33) And _
         Not (Mark_Type = 31) And _
         Not (Mark_Type = 32) And _
         Not (Mark_Type = 34) Then

            Exit Sub

        End If


        If Not Check_2Acc() Then
            Exit Sub
        End If

        If Not AxisControll(index).KTrackMode(False) Then
            If (Language = True) Then
                MsgBox("モード変更エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1020, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False

    End Sub

    '----------------------------------------------------------------
    'オプション機能作動設定  OPEN側（ラジオボタン）
    '----------------------------------------------------------------
    Private Sub _OptionOpen_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionOpen_0.CheckedChanged
        If _OptionOpen_0.Checked Then
            _OptionOpen_CheckedChanged(0, eventArgs)
        End If
    End Sub
    Private Sub _OptionOpen_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionOpen_1.CheckedChanged
        If _OptionOpen_1.Checked Then
            _OptionOpen_CheckedChanged(1, eventArgs)
        End If
    End Sub
    Private Sub _OptionOpen_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionOpen_2.CheckedChanged
        If _OptionOpen_2.Checked Then
            _OptionOpen_CheckedChanged(2, eventArgs)
        End If
    End Sub
    Private Sub _OptionOpen_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionOpen_3.CheckedChanged
        If _OptionOpen_3.Checked Then
            _OptionOpen_CheckedChanged(3, eventArgs)
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of _OptionClose_CheckedChanged that calls KTrackMode(True) for the Open setting,
    ''' with the same Mark_Type list and guard; neither mode change does the Mark_Type 78 bracketing
    ''' or disables any controls.
    ''' </summary>
    Private Sub _OptionOpen_CheckedChanged(ByVal index As Integer, ByVal eventArgs As System.EventArgs)

        If Not (Mark_Type = 12) And _
           Not (Mark_Type = 13) And _
           Not (Mark_Type = 14) And _
           Not (Mark_Type = 33) And _
           Not (Mark_Type = 31) And _
           Not (Mark_Type = 32) And _
           Not (Mark_Type = 34) Then

            Exit Sub

        End If


        If Not Check_2Acc() Then
            Exit Sub
        End If

        If Not AxisControll(index).KTrackMode(True) Then
            If (Language = True) Then
                MsgBox("モード変更エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1020, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False

    End Sub
    '----------------------------------------------------------------
    '  論理原点設定（ボタン）
    '----------------------------------------------------------------
    Private Sub _ResetButton_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_0.Click
        _ResetButton_Click(0, eventArgs)
    End Sub
    Private Sub _ResetButton_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_1.Click
        _ResetButton_Click(1, eventArgs)
    End Sub
    Private Sub _ResetButton_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_2.Click
        _ResetButton_Click(2, eventArgs)
    End Sub
    Private Sub _ResetButton_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_3.Click
        _ResetButton_Click(3, eventArgs)
    End Sub
    Private Sub _ResetButton_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_4.Click
        _ResetButton_Click(4, eventArgs)
    End Sub
    Private Sub _ResetButton_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_5.Click
        _ResetButton_Click(5, eventArgs)
    End Sub
    Private Sub _ResetButton_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_6.Click
        _ResetButton_Click(6, eventArgs)
    End Sub
    Private Sub _ResetButton_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ResetButton_7.Click
        _ResetButton_Click(7, eventArgs)
    End Sub
    ''' <summary>
    ''' Sets the logical origin of the axis at index through ResetPosition, with the same guard,
    ''' Mark_Type 78 bracketing and error reporting as the JOG routine; it does not disable the
    ''' relative-move controls or move focus.
    ''' </summary>
    Private Sub _ResetButton_Click(ByVal index As Integer, ByVal eventArgs As System.EventArgs)

        If Not Check_2Acc() Then
            Exit Sub
        End If

        If Mark_Type = 78 Then
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If

        If Not AxisControll(index).ResetPosition() Then
            If (Language = True) Then
                MsgBox("論理原点設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1021, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False

        ' The wait and the display resume are two separate If blocks on the same condition; they
        ' run one after the other, so Wait_Ready on axis 0 finishes before Dsp_Pos_FC_Stop is
        ' lowered.
        If Mark_Type = 78 Then
            AxisControll(0).Wait_Ready()
        End If

        If Mark_Type = 78 Then
            Acc_Flg = False
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If

    End Sub

    '----------------------------------------------------------------
    '機械原点復帰（ボタン）
    '----------------------------------------------------------------
    Private Sub _ReturnOriginButton_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_0.Click
        ' Only this axis 0 handler clears Acc_Flg before forwarding; the shared routine clears it
        ' again after ReturnOrigin.
        Acc_Flg = False
        _ReturnOriginButton_Click(0, eventArgs)
    End Sub
    Private Sub _ReturnOriginButton_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_1.Click
        _ReturnOriginButton_Click(1, eventArgs)
    End Sub
    Private Sub _ReturnOriginButton_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_2.Click
        _ReturnOriginButton_Click(2, eventArgs)
    End Sub
    Private Sub _ReturnOriginButton_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_3.Click
        _ReturnOriginButton_Click(3, eventArgs)
    End Sub
    Private Sub _ReturnOriginButton_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_4.Click
        _ReturnOriginButton_Click(4, eventArgs)
    End Sub
    Private Sub _ReturnOriginButton_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_5.Click
        _ReturnOriginButton_Click(5, eventArgs)
    End Sub
    Private Sub _ReturnOriginButton_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_6.Click
        _ReturnOriginButton_Click(6, eventArgs)
    End Sub
    Private Sub _ReturnOriginButton_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ReturnOriginButton_7.Click
        _ReturnOriginButton_Click(7, eventArgs)
    End Sub
    ''' <summary>
    ''' Runs a mechanical origin return on the axis at index with ReturnOrigin(False), in the same
    ''' sequence as _JOGButton_Click. The steps are: guard, disable the relative-move controls,
    ''' pause axis 0's display for Mark_Type 78, focus the axis's stop button, command, report,
    ''' clear Acc_Flg, then for 78 wait on axis 0 and resume the display, with the controls
    ''' re-enabled in between.
    ''' </summary>
    Private Sub _ReturnOriginButton_Click(ByVal index As Integer, ByVal eventArgs As System.EventArgs)
        If Not Check_2Acc() Then
            Exit Sub
        End If
        SetmFREnabled(False)

        If Mark_Type = 78 Then
            AxisControll(0).Dsp_Pos_FC_Stop = True
            Threading.Thread.Sleep(10)
            Acc_Flg = False
        End If

        ' Same index-to-stop-button mapping as in the JOG routine; both lists must be changed
        ' together when axes are added.
        Select Case index
            Case 0
                _StopButton_0.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 1
                _StopButton_1.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 2
                _StopButton_2.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 3
                _StopButton_3.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 4
                _StopButton_4.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 5
                _StopButton_5.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 6
                _StopButton_6.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
            Case 7
                _StopButton_7.Focus() '連続JOG動作中、停止ボタンにフォーカスが無い場合、Endキー停止
        End Select


        ' A failed return still reaches SetmFREnabled(True) below, so the relative-move controls
        ' are re-enabled after the error message is closed.
        If Not AxisControll(index).ReturnOrigin(False) Then
            If (Language = True) Then
                MsgBox("機械原点復帰エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1022, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Acc_Flg = False
        If Mark_Type = 78 Then
            AxisControll(0).Wait_Ready()
        End If
        SetmFREnabled(True)

        If Mark_Type = 78 Then
            Acc_Flg = False
            AxisControll(0).Dsp_Pos_FC_Stop = False
            AxisControll(0).Dsp_Pos_FC(30)
        End If
    End Sub

    '----------------------------------------------------------------
    '  相対移動情報設定ボタン
    '----------------------------------------------------------------
    Private Sub _pFFButton_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_0.Click
        ' Passes 0 to _pFFButton_Click; these eight handlers differ only in the index they
        ' forward, which selects the axis whose relative-move setting is handled.
        _pFFButton_Click(0, eventArgs)
    End Sub

    Private Sub _pFFButton_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_1.Click
        _pFFButton_Click(1, eventArgs)
    End Sub

    Private Sub _pFFButton_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_2.Click
        _pFFButton_Click(2, eventArgs)
    End Sub

    Private Sub _pFFButton_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_3.Click
        _pFFButton_Click(3, eventArgs)
    End Sub

    Private Sub _pFFButton_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_4.Click
        _pFFButton_Click(4, eventArgs)
    End Sub

    Private Sub _pFFButton_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_5.Click
        _pFFButton_Click(5, eventArgs)
    End Sub

    Private Sub _pFFButton_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_6.Click
        _pFFButton_Click(6, eventArgs)
    End Sub

    Private Sub _pFFButton_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pFFButton_7.Click
        _pFFButton_Click(7, eventArgs)
    End Sub

End Class
