' Handles the axis control window's per-axis step and voltage buttons, its close button and
' closing event, and the View menu that picks which axis panels are shown. The step and voltage
' handlers share one gate: they act only while Mark_Type holds one of seven listed values and
' Check_2Acc returns True. They then call the AxisControll entry at the button's fixed index and
' clear Acc_Flg. Closing writes each axis's pulse text back into EnvController.DefaultPulse unless
' Dsp_Err is set, and clears this window's SGForm slot chosen by ListNum. The menu handlers keep
' one item checked and lay out the _FrameAxis_n panels and the form size to match.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Sends the step value to axis index 0 through SetSpeed. The work runs only when Mark_Type
	''' equals 12, 13, 14, 31, 32, 33 or 34; for any other value the first branch is empty and the
	''' click does nothing. The other three step handlers differ only in the index.
	''' </summary>
	Private Sub _CommandStep_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandStep_0.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                ' When Check_2Acc returns False the handler leaves before any axis call, and
                ' Acc_Flg keeps whatever value it had.
                GoTo LL_Exit_Sel
            End If
			
			' The four step buttons use indices 0 to 3, so AxisControll needs at least four
			' entries for all of them to work.
			Cnt = 0	 '軸制御コントロールインデックス(0起点)
			
			' StepVal and twelve fixed numbers go to the axis, and a False return takes the error
			' branch. All four step buttons pass the same argument list, so a change here must be
			' repeated in each handler.
			If AxisControll(Cnt).SetSpeed(StepVal, 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
				    
                ' With Language True the literal message text is shown; otherwise the text comes
                ' from resource str1016.
                If Language = True Then
                    MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1016, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If

				' Acc_Flg is cleared on both outcomes of SetSpeed, so a rejected step value and an
				' accepted one leave the same flag state.
				Acc_Flg = False    '2008/04/04
			Else
				Acc_Flg = False    '2008/04/04
			End If
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	''' <summary>
	''' Same gate and SetSpeed call as the index-0 step button, aimed at AxisControll(1).
	''' </summary>
	Private Sub _CommandStep_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandStep_1.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                GoTo LL_Exit_Sel
            End If
			
			Cnt = 1	 '軸制御コントロールインデックス(0起点)
			
			' Index 1 selects the second controller entry; the argument list matches the other
			' step buttons.
			If AxisControll(Cnt).SetSpeed(StepVal, 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
				    
                If Language = True Then
                    MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1016, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If

				Acc_Flg = False    '2008/04/04
			Else
				Acc_Flg = False    '2008/04/04
			End If
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	''' <summary>
	''' Same gate and SetSpeed call as the index-0 step button, aimed at AxisControll(2).
	''' </summary>
	Private Sub _CommandStep_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandStep_2.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                GoTo LL_Exit_Sel
            End If
			
			Cnt = 2	 '軸制御コントロールインデックス(0起点)
			
			If AxisControll(Cnt).SetSpeed(StepVal, 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
				    
                If Language = True Then
                    MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1016, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If

				Acc_Flg = False    '2008/04/04
			Else
				Acc_Flg = False    '2008/04/04
			End If
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	''' <summary>
	''' Same gate and SetSpeed call as the index-0 step button, aimed at AxisControll(3).
	''' </summary>
	Private Sub _CommandStep_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandStep_3.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                GoTo LL_Exit_Sel
            End If
			
			Cnt = 3	 '軸制御コントロールインデックス(0起点)
			
			If AxisControll(Cnt).SetSpeed(StepVal, 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
				    
                If Language = True Then
                    MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1016, MsgBoxStyle.Critical, My.Application.Info.Title)
                End If

				Acc_Flg = False    '2008/04/04
			Else
				Acc_Flg = False    '2008/04/04
			End If
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	''' <summary>
	''' Reads the voltage of axis index 0 and shows it in _TextCurrentVolt_0, under the same
	''' Mark_Type and Check_2Acc gate as the step buttons.
	''' </summary>
	Private Sub _CommandVolt_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandVolt_0.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                GoTo LL_Exit_Sel
            End If
			
			Cnt = 0	 '軸制御コントロールインデックス(0起点)
			
			
			' The GetVolt result goes into Text by the implicit conversion that Option Strict Off
			' allows; the value is not checked or formatted.
			_TextCurrentVolt_0.Text = AxisControll(Cnt).GetVolt()
			
			' Cleared only on the path that reached GetVolt; the early exit above leaves the flag
			' as it was.
			Acc_Flg = False    '2008/04/04
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	''' <summary>
	''' Same as the index-0 voltage button, reading AxisControll(1) into _TextCurrentVolt_1.
	''' </summary>
	Private Sub _CommandVolt_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandVolt_1.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                GoTo LL_Exit_Sel
            End If
			
			Cnt = 1	 '軸制御コントロールインデックス(0起点)
			
			
			_TextCurrentVolt_1.Text = AxisControll(Cnt).GetVolt()
			
			Acc_Flg = False    '2008/04/04
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	''' <summary>
	''' Same as the index-0 voltage button, reading AxisControll(2) into _TextCurrentVolt_2.
	''' </summary>
	Private Sub _CommandVolt_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandVolt_2.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                GoTo LL_Exit_Sel
            End If
			
			Cnt = 2	 '軸制御コントロールインデックス(0起点)
			
			
			_TextCurrentVolt_2.Text = AxisControll(Cnt).GetVolt()
			
			Acc_Flg = False    '2008/04/04
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	''' <summary>
	''' Same as the index-0 voltage button, reading AxisControll(3) into _TextCurrentVolt_3.
	''' </summary>
	Private Sub _CommandVolt_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CommandVolt_3.Click
		Dim Cnt As Integer
		
        ''マーク中の入力制限
        If (Mark_Type <> 12) And (Mark_Type <> 13) And (Mark_Type <> 14) And (Mark_Type <> 33) And (Mark_Type <> 31) And (Mark_Type <> 32) And (Mark_Type <> 34) Then     'ノーマルマーク以外=>判定条件  2008/04/28 mark type change 16->14
            'ノーマルマーク中は移動禁止
        Else
            'Acc Change one time
            If Check_2Acc() = False Then
                GoTo LL_Exit_Sel
            End If
			
			Cnt = 3	 '軸制御コントロールインデックス(0起点)
			
			
			_TextCurrentVolt_3.Text = AxisControll(Cnt).GetVolt()
			
			Acc_Flg = False    '2008/04/04
			
		End If 
LL_Exit_Sel: 
		
	End Sub
	
	Private Sub EndButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EndButton.Click
		
		' Close raises FormClosing, where the pulse values are saved and this window's SGForm slot
		' is released.
		Me.Close()
		
	End Sub
	
	Public Property ListNum() As Short
		Get
			ListNum = d_ListNum
		End Get
		Set(ByVal Value As Short)
			' Only 1 to 32 is accepted. Any other value is dropped silently and the old value
			' stays, so FormClosing indexes SGForm with the last accepted value.
			If (Value >= 1) And (Value <= 32) Then
				d_ListNum = Value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Runs on every close, whatever the reason. It saves the pulse text per axis, releases this
	''' window's SGForm slot and, for Mark_Type 78, sets Dsp_Pos_FC_Stop on the first three
	''' controllers.
	''' </summary>
	Private Sub AxisCtlForm_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read here and written back unchanged at the end, so this handler never cancels
        ' the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Dim Cnt As Short
		
		' When Dsp_Err is True, none of the pulse text boxes are saved.
		If (Dsp_Err = False) Then
			'起動時パルス値更新
            For Cnt = 0 To AxisCnt - 1
                ' Each loop index picks its own text box. DefaultPulse takes a 1-based axis
                ' number, so with CtlNum 2 and Cnt 0, _TextPulse_0 goes to DefaultPulse(2, 1).
                ' Only indexes 0 to 7 have a branch, so axes past the eighth are not saved.
                If (Cnt = 0) Then
                    ' CDbl throws on text that is not a number, which ends the handler before
                    ' SGForm is cleared.
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_0.Text)
                ElseIf (Cnt = 1) Then
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_1.Text)
                ElseIf (Cnt = 2) Then
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_2.Text)
                ElseIf (Cnt = 3) Then
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_3.Text)
                ElseIf (Cnt = 4) Then
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_4.Text)
                ElseIf (Cnt = 5) Then
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_5.Text)
                ElseIf (Cnt = 6) Then
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_6.Text)
                ElseIf (Cnt = 7) Then
                    EnvController.DefaultPulse(CtlNum, Cnt + 1) = CDbl(_TextPulse_7.Text)
                End If
            Next Cnt
		End If
		    
		'Formにcloseを発行しterminateイベント発生
		
		SGForm(ListNum) = False
		
        '画面終了時は，常に解放する  2008/04/03
        If (Mark_Type = 78) Then    '軸制御の場合  2008/04/03 Acc DEC Status
            ' Indices 0, 1 and 2 are set whatever AxisCnt is, so AxisControll must hold at least
            ' three entries on this path.
            For Cnt = 0 To 2        '一応XYZ軸  2008/04/03
                AxisControll(Cnt).Dsp_Pos_FC_Stop = True
            Next
            ' The UI thread blocks for 500 ms after the flags are set, before the close completes.
            Call System.Threading.Thread.Sleep(500)    '2008/04/04
        End If
		
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Shows every configured axis at once. Frames for axes 1 to 4 stack in a left column, and axes
    ''' 5 to 8 stack in a second column at Left 573.
    ''' </summary>
    Public Sub Mnu_Dsp_All_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_All.Click
        Dim Cnt As Short

        ' Each menu handler checks its own item and clears the other eight, so the checks behave
        ' like a radio group.
        Mnu_Dsp_All.Checked = True
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = False     '2008/05/07
        Mnu_Dsp_Ax4.Checked = False     '2008/05/07
        Mnu_Dsp_Ax5.Checked = False     '2008/05/07
        Mnu_Dsp_Ax6.Checked = False     '2008/05/07
        Mnu_Dsp_Ax7.Checked = False     '2008/05/07
        Mnu_Dsp_Ax8.Checked = False     '2008/05/07

        '全軸の時は, 最大4軸づつの表示

        _FrameAxis_0.Visible = False
        ' All frames are hidden first, so a frame beyond AxisCnt stays hidden even if a
        ' single-axis view showed it earlier.
        _FrameAxis_0.Enabled = False
        _FrameAxis_1.Visible = False
        _FrameAxis_1.Enabled = False
        _FrameAxis_2.Visible = False
        _FrameAxis_2.Enabled = False
        _FrameAxis_3.Visible = False
        _FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False    '2008/05/07
        _FrameAxis_4.Enabled = False    '2008/05/07
        _FrameAxis_5.Visible = False    '2008/05/07
        _FrameAxis_5.Enabled = False    '2008/05/07
        _FrameAxis_6.Visible = False    '2008/05/07
        _FrameAxis_6.Enabled = False    '2008/05/07
        _FrameAxis_7.Visible = False    '2008/05/07
        _FrameAxis_7.Enabled = False    '2008/05/07

        ' Rows are 138 apart (24 + 90 + 24) starting at 24, so Cnt 0 gets Top 24, Cnt 1 gets 162
        ' and Cnt 3 gets 438. An AxisCnt of 0 or less leaves every frame hidden.
        For Cnt = 0 To AxisCnt - 1
            If (Cnt = 0) Then
                _FrameAxis_0.Visible = True
                _FrameAxis_0.Enabled = True
                _FrameAxis_0.Top = 24 + (Cnt * (24 + 90 + 24))
            ElseIf (Cnt = 1) Then
                _FrameAxis_1.Visible = True
                _FrameAxis_1.Enabled = True
                _FrameAxis_1.Top = 24 + (Cnt * (24 + 90 + 24))
            ElseIf (Cnt = 2) Then
                _FrameAxis_2.Visible = True
                _FrameAxis_2.Enabled = True
                _FrameAxis_2.Top = 24 + (Cnt * (24 + 90 + 24))
            ElseIf (Cnt = 3) Then
                _FrameAxis_3.Visible = True
                _FrameAxis_3.Enabled = True
                _FrameAxis_3.Top = 24 + (Cnt * (24 + 90 + 24))
            ElseIf (Cnt = 4) Then   '2008/05/07
                _FrameAxis_4.Visible = True     '2008/05/07
                _FrameAxis_4.Enabled = True     '2008/05/07
                ' The second column restarts its rows with Cnt - 4, so Cnt 4 gets Top 24 beside
                ' Cnt 0. Left is set every time because the single views for axes 5 to 8 move
                ' these frames to Left 0.
                _FrameAxis_4.Top = 24 + ((Cnt - 4) * (24 + 90 + 24))     '2008/05/07
                _FrameAxis_4.Left = 573         '2008/05/07
            ElseIf (Cnt = 5) Then         '2008/05/07
                _FrameAxis_5.Visible = True     '2008/05/07
                _FrameAxis_5.Enabled = True     '2008/05/07
                _FrameAxis_5.Top = 24 + ((Cnt - 4) * (24 + 90 + 24))   '2008/05/07
                _FrameAxis_5.Left = 573         '2008/05/07
            ElseIf (Cnt = 6) Then           '2008/05/07
                _FrameAxis_6.Visible = True     '2008/05/07
                _FrameAxis_6.Enabled = True     '2008/05/07
                _FrameAxis_6.Top = 24 + ((Cnt - 4) * (24 + 90 + 24))   '2008/05/07
                _FrameAxis_6.Left = 573         '2008/05/07
            ElseIf (Cnt = 7) Then           '2008/05/07
                _FrameAxis_7.Visible = True       '2008/05/07
                _FrameAxis_7.Enabled = True     '2008/05/07
                _FrameAxis_7.Top = 24 + ((Cnt - 4) * (24 + 90 + 24))   '2008/05/07
                _FrameAxis_7.Left = 573         '2008/05/07
            End If
        Next Cnt
        ' Up to four axes, the height grows one row per axis: AxisCnt 1 gives 228, AxisCnt 3 gives
        ' 228 + 2 * 138 = 504, and AxisCnt 4 gives 642. Five or more keep that 642 height, since a
        ' column holds four rows, and widen to 1150 for the second column.
        If (AxisCnt <= 4) Then
            Me.Height = 228 + ((AxisCnt - 1) * (24 + 90 + 24))
            Me.Width = 573      '2008/05/07
        Else                    '2008/05/07 5軸以上の時は幅を広くする
            Me.Height = 642     '2008/05/07
            Me.Width = 1150     '2008/05/07
        End If
        ' The close button and error label sit 66 above the form's bottom edge; for a 504-high
        ' form that is Top 438.
        EndButton.Top = Me.Height - 66
        LabelErr.Top = Me.Height - 66

    End Sub
	
	''' <summary>
	''' Shows only the first axis's frame in a fixed 573 by 235 window, with the close button and
	''' error label at 165. AxisCnt is not checked, so the frame is shown even when that axis is not
	''' configured.
	''' </summary>
	Public Sub Mnu_Dsp_Ax1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax1.Click
		
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = True
		Mnu_Dsp_Ax2.Checked = False
		Mnu_Dsp_Ax3.Checked = False     '2008/05/07
		Mnu_Dsp_Ax4.Checked = False     '2008/05/07
		Mnu_Dsp_Ax5.Checked = False     '2008/05/07
		Mnu_Dsp_Ax6.Checked = False     '2008/05/07
		Mnu_Dsp_Ax7.Checked = False     '2008/05/07
		Mnu_Dsp_Ax8.Checked = False     '2008/05/07
		
		'１軸画面のポジション・サイズ変更
		_FrameAxis_0.Visible = False
		_FrameAxis_0.Enabled = False
		_FrameAxis_1.Visible = False
		_FrameAxis_1.Enabled = False
		_FrameAxis_2.Visible = False
		_FrameAxis_2.Enabled = False
		_FrameAxis_3.Visible = False
		_FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False    '2008/05/07
        _FrameAxis_4.Enabled = False    '2008/05/07
        _FrameAxis_5.Visible = False    '2008/05/07
        _FrameAxis_5.Enabled = False    '2008/05/07
        _FrameAxis_6.Visible = False    '2008/05/07
        _FrameAxis_6.Enabled = False    '2008/05/07
        _FrameAxis_7.Visible = False    '2008/05/07
        _FrameAxis_7.Enabled = False    '2008/05/07

		' The single-axis size is fixed and does not depend on AxisCnt, unlike the all-axes view.
		Me.Height = 235
		Me.Width = 573
		
		EndButton.Top = 165
		LabelErr.Top = 165
		
		_FrameAxis_0.Visible = True
		_FrameAxis_0.Enabled = True
		' Frames 0 to 3 keep their designer Left in every view, so only Top needs resetting here.
		_FrameAxis_0.Top = 24
		
	End Sub

    '2008/05/07
	Public Sub Mnu_Dsp_Ax2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax2.Click
		
		' Same single-axis layout as the first-axis view, showing frame 1 instead.
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = False
		Mnu_Dsp_Ax2.Checked = True
        Mnu_Dsp_Ax3.Checked = False     '2008/05/07
        Mnu_Dsp_Ax4.Checked = False     '2008/05/07
        Mnu_Dsp_Ax5.Checked = False     '2008/05/07
        Mnu_Dsp_Ax6.Checked = False     '2008/05/07
        Mnu_Dsp_Ax7.Checked = False     '2008/05/07
        Mnu_Dsp_Ax8.Checked = False     '2008/05/07
		
		'２軸画面のポジション・サイズ変更
		_FrameAxis_0.Visible = False
		_FrameAxis_0.Enabled = False
		_FrameAxis_1.Visible = False
		_FrameAxis_1.Enabled = False
		_FrameAxis_2.Visible = False
		_FrameAxis_2.Enabled = False
		_FrameAxis_3.Visible = False
		_FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False    '2008/05/07
        _FrameAxis_4.Enabled = False    '2008/05/07
        _FrameAxis_5.Visible = False    '2008/05/07
        _FrameAxis_5.Enabled = False    '2008/05/07
        _FrameAxis_6.Visible = False    '2008/05/07
        _FrameAxis_6.Enabled = False    '2008/05/07
        _FrameAxis_7.Visible = False    '2008/05/07
        _FrameAxis_7.Enabled = False    '2008/05/07

        Me.Height = 235
        Me.Width = 573
        
        EndButton.Top = 165
        LabelErr.Top = 165

        _FrameAxis_1.Visible = True     '2008/05/07
        _FrameAxis_1.Enabled = True     '2008/05/07
        _FrameAxis_1.Top = 24           '2008/05/07

    End Sub
	
	''' <summary>
	''' Same single-axis layout as the first-axis view, showing frame 2 instead.
	''' </summary>
	Public Sub Mnu_Dsp_Ax3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax3.Click
		
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = False
		Mnu_Dsp_Ax2.Checked = False
		Mnu_Dsp_Ax3.Checked = True
        Mnu_Dsp_Ax4.Checked = False     '2008/05/07
        Mnu_Dsp_Ax5.Checked = False     '2008/05/07
        Mnu_Dsp_Ax6.Checked = False     '2008/05/07
        Mnu_Dsp_Ax7.Checked = False     '2008/05/07
        Mnu_Dsp_Ax8.Checked = False     '2008/05/07
		
		'３軸画面のポジション・サイズ変更
		_FrameAxis_0.Visible = False
		_FrameAxis_0.Enabled = False
		_FrameAxis_1.Visible = False
		_FrameAxis_1.Enabled = False
		_FrameAxis_2.Visible = False
		_FrameAxis_2.Enabled = False
		_FrameAxis_3.Visible = False
		_FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False    '2008/05/07
        _FrameAxis_4.Enabled = False    '2008/05/07
        _FrameAxis_5.Visible = False    '2008/05/07
        _FrameAxis_5.Enabled = False    '2008/05/07
        _FrameAxis_6.Visible = False    '2008/05/07
        _FrameAxis_6.Enabled = False    '2008/05/07
        _FrameAxis_7.Visible = False    '2008/05/07
        _FrameAxis_7.Enabled = False    '2008/05/07


		Me.Height = 235
		Me.Width = 573
		
		EndButton.Top = 165
		LabelErr.Top = 165
		
		_FrameAxis_2.Visible = True
		_FrameAxis_2.Enabled = True
		_FrameAxis_2.Top = 24
		
	End Sub
	
    '2008/05/07
	Public Sub Mnu_Dsp_Ax4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax4.Click
		
		' Same single-axis layout as the first-axis view, showing frame 3 instead.
		Mnu_Dsp_All.Checked = False
		Mnu_Dsp_Ax1.Checked = False
		Mnu_Dsp_Ax2.Checked = False
		Mnu_Dsp_Ax3.Checked = False
		Mnu_Dsp_Ax4.Checked = True
        Mnu_Dsp_Ax5.Checked = False     '2008/05/07
        Mnu_Dsp_Ax6.Checked = False     '2008/05/07
        Mnu_Dsp_Ax7.Checked = False     '2008/05/07
        Mnu_Dsp_Ax8.Checked = False     '2008/05/07
		
		'４軸画面のポジション・サイズ変更
		_FrameAxis_0.Visible = False
		_FrameAxis_0.Enabled = False
		_FrameAxis_1.Visible = False
		_FrameAxis_1.Enabled = False
		_FrameAxis_2.Visible = False
		_FrameAxis_2.Enabled = False
		_FrameAxis_3.Visible = False
		_FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False    '2008/05/07
        _FrameAxis_4.Enabled = False    '2008/05/07
        _FrameAxis_5.Visible = False    '2008/05/07
        _FrameAxis_5.Enabled = False    '2008/05/07
        _FrameAxis_6.Visible = False    '2008/05/07
        _FrameAxis_6.Enabled = False    '2008/05/07
        _FrameAxis_7.Visible = False    '2008/05/07
        _FrameAxis_7.Enabled = False    '2008/05/07

		Me.Height = 235
		Me.Width = 573
		
		EndButton.Top = 165
		LabelErr.Top = 165
		
		_FrameAxis_3.Visible = True
		_FrameAxis_3.Enabled = True
		_FrameAxis_3.Top = 24
		
	End Sub
    '5軸目以降 2008/05/07
    Public Sub Mnu_Dsp_Ax5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax5.Click

        ' Single view for frame 4. Besides the shared layout, it must set this frame's Left to 0,
        ' because the all-axes view places it at 573, the right edge of this 573-wide window.
        Mnu_Dsp_All.Checked = False
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = False
        Mnu_Dsp_Ax4.Checked = False
        Mnu_Dsp_Ax5.Checked = True
        Mnu_Dsp_Ax6.Checked = False
        Mnu_Dsp_Ax7.Checked = False
        Mnu_Dsp_Ax8.Checked = False

        '５軸画面のポジション・サイズ変更
        _FrameAxis_0.Visible = False
        _FrameAxis_0.Enabled = False
        _FrameAxis_1.Visible = False
        _FrameAxis_1.Enabled = False
        _FrameAxis_2.Visible = False
        _FrameAxis_2.Enabled = False
        _FrameAxis_3.Visible = False
        _FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False
        _FrameAxis_4.Enabled = False
        _FrameAxis_5.Visible = False
        _FrameAxis_5.Enabled = False
        _FrameAxis_6.Visible = False
        _FrameAxis_6.Enabled = False
        _FrameAxis_7.Visible = False
        _FrameAxis_7.Enabled = False

        Me.Height = 235
        Me.Width = 573

        EndButton.Top = 165
        LabelErr.Top = 165

        _FrameAxis_4.Visible = True
        _FrameAxis_4.Enabled = True
        _FrameAxis_4.Top = 24
        ' Left 0 undoes the second-column position; the all-axes view sets it back to 573 when it
        ' is chosen again.
        _FrameAxis_4.Left = 0

    End Sub
    '6軸目以降 2008/05/07
    Public Sub Mnu_Dsp_Ax6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax6.Click

        ' Single view for frame 5, with the same Left reset as frame 4 so the frame is not left at
        ' the window's right edge.
        Mnu_Dsp_All.Checked = False
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = False
        Mnu_Dsp_Ax4.Checked = False
        Mnu_Dsp_Ax5.Checked = False
        Mnu_Dsp_Ax6.Checked = True
        Mnu_Dsp_Ax7.Checked = False
        Mnu_Dsp_Ax8.Checked = False

        '６軸画面のポジション・サイズ変更
        _FrameAxis_0.Visible = False
        _FrameAxis_0.Enabled = False
        _FrameAxis_1.Visible = False
        _FrameAxis_1.Enabled = False
        _FrameAxis_2.Visible = False
        _FrameAxis_2.Enabled = False
        _FrameAxis_3.Visible = False
        _FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False
        _FrameAxis_4.Enabled = False
        _FrameAxis_5.Visible = False
        _FrameAxis_5.Enabled = False
        _FrameAxis_6.Visible = False
        _FrameAxis_6.Enabled = False
        _FrameAxis_7.Visible = False
        _FrameAxis_7.Enabled = False

        Me.Height = 235
        Me.Width = 573

        EndButton.Top = 165
        LabelErr.Top = 165

        _FrameAxis_5.Visible = True
        _FrameAxis_5.Enabled = True
        _FrameAxis_5.Top = 24
        ' Without this line the frame would keep Left 573 from the all-axes view.
        _FrameAxis_5.Left = 0

    End Sub
    '7軸目以降 2008/05/07
    Public Sub Mnu_Dsp_Ax7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax7.Click

        ' Single view for frame 6, with the same Left reset as frame 4.
        Mnu_Dsp_All.Checked = False
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = False
        Mnu_Dsp_Ax4.Checked = False
        Mnu_Dsp_Ax5.Checked = False
        Mnu_Dsp_Ax6.Checked = False
        Mnu_Dsp_Ax7.Checked = True
        Mnu_Dsp_Ax8.Checked = False

        '７軸画面のポジション・サイズ変更
        _FrameAxis_0.Visible = False
        _FrameAxis_0.Enabled = False
        _FrameAxis_1.Visible = False
        _FrameAxis_1.Enabled = False
        _FrameAxis_2.Visible = False
        _FrameAxis_2.Enabled = False
        _FrameAxis_3.Visible = False
        _FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False
        _FrameAxis_4.Enabled = False
        _FrameAxis_5.Visible = False
        _FrameAxis_5.Enabled = False
        _FrameAxis_6.Visible = False
        _FrameAxis_6.Enabled = False
        _FrameAxis_7.Visible = False
        _FrameAxis_7.Enabled = False

        Me.Height = 235
        Me.Width = 573

        EndButton.Top = 165
        LabelErr.Top = 165

        _FrameAxis_6.Visible = True
        _FrameAxis_6.Enabled = True
        _FrameAxis_6.Top = 24
        _FrameAxis_6.Left = 0

    End Sub
    '8軸目以降 2008/05/07
    Public Sub Mnu_Dsp_Ax8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Dsp_Ax8.Click

        ' Single view for frame 7, with the same Left reset as frame 4.
        Mnu_Dsp_All.Checked = False
        Mnu_Dsp_Ax1.Checked = False
        Mnu_Dsp_Ax2.Checked = False
        Mnu_Dsp_Ax3.Checked = False
        Mnu_Dsp_Ax4.Checked = False
        Mnu_Dsp_Ax5.Checked = False
        Mnu_Dsp_Ax6.Checked = False
        Mnu_Dsp_Ax7.Checked = False
        Mnu_Dsp_Ax8.Checked = True

        '８軸画面のポジション・サイズ変更
        _FrameAxis_0.Visible = False
        _FrameAxis_0.Enabled = False
        _FrameAxis_1.Visible = False
        _FrameAxis_1.Enabled = False
        _FrameAxis_2.Visible = False
        _FrameAxis_2.Enabled = False
        _FrameAxis_3.Visible = False
        _FrameAxis_3.Enabled = False
        _FrameAxis_4.Visible = False
        _FrameAxis_4.Enabled = False
        _FrameAxis_5.Visible = False
        _FrameAxis_5.Enabled = False
        _FrameAxis_6.Visible = False
        _FrameAxis_6.Enabled = False
        _FrameAxis_7.Visible = False
        _FrameAxis_7.Enabled = False

        Me.Height = 235
        Me.Width = 573

        EndButton.Top = 165
        LabelErr.Top = 165

        _FrameAxis_7.Visible = True
        _FrameAxis_7.Enabled = True
        _FrameAxis_7.Top = 24
        ' Like the other second-column frames, Left returns to 0 here and to 573 in the all-axes
        ' view.
        _FrameAxis_7.Left = 0

    End Sub
End Class
