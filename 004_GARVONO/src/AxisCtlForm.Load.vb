' Runs when the axis control form loads. It reads the chosen device's control number, interface,
' address, mark and axis count from DeviceList at ListNum, and fetches one communication object
' shared by every axis. It then sets captions, creates eight AxisCtlClass objects and wires the
' first AxisCnt of them to that object and to this form. If the controller reports ready, each
' configured axis gets its name, pulse, position and unit, and a layout chosen by Mark_Type; speed
' or step settings are sent to the controller along the way. Failures set Dsp_Err and lock the
' form; success clears Load_Flg and shows it.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports LangInt
Imports SGCONST
Imports System.Math
Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form
#Region "通常処理"
    '----------------------------------------------------------------------
    '機能：フォームロード
    '返り：なし
    '----------------------------------------------------------------------
    Private Sub AxisCtlForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' i indexes every per-axis loop. Its range 0 to 7 matches the numbered _n controls, the
        ' AxisControll array and the JogDir and MovePulse entries written below.
        Dim i As Short
        ' EndFlg picks which _FrameAxis_n box the error paths disable. It is a local Short that
        ' this method never assigns, so it keeps its default of 0 in every chain that tests it.
        Dim EndFlg As Short
        'エラーの場合のフラグを初期化
        Dsp_Err = False
        ' Load_Flg stays True through the whole setup. It is cleared only near the end of the
        ' successful branch, so the not-ready path and every Exit Sub below leave it True.
        Load_Flg = True
        'フォームサイズ指定
        Me.Height = 235
        ' The size is fixed in code, overriding the designer size. Every device field read next
        ' comes from the DeviceList entry at ListNum, so ListNum must already hold the chosen
        ' device's index before this form loads. The axis count comes from EnvController at that
        ' entry's control number. CommObj is fetched by interface and address, and one instance is
        ' handed to every axis object below.
        Me.Width = 573
        '-----------------------------------------------
        '現在の選択デバイスの番号を設定
        '-----------------------------------------------
        CtlNum = DeviceList.Dev_Env(ListNum)
        '-----------------------------------------------
        '現在の選択デバイスの通信I/Fを設定
        '-----------------------------------------------
        CommIF = DeviceList.Dev_IF(ListNum)
        '-----------------------------------------------
        '現在の選択デバイスの通信アドレスを設定
        '-----------------------------------------------
        CommNo = DeviceList.Dev_No(ListNum)
        '-----------------------------------------------
        'マーク取得
        '-----------------------------------------------
        Mark_Type = DeviceList.Dev_Mark(ListNum)
        '-----------------------------------------------
        '現在の選択デバイスの軸数を設定
        '-----------------------------------------------
        AxisCnt = EnvController.AxisNum(CtlNum)
        '------------------------------------------
        'オブジェクト取得
        '------------------------------------------
        CommObj = Get_IOobj(CommIF, CommNo)
        'IOポートデータ取得停止状態に
        CommObj.IO_Read_Stop = False
        '-----------------------------------------------
        '言語設定
        '-----------------------------------------------
        If Language = False Then
            'ラベルキャプション
            LabelErr.Text = My.Resources.str1024
            ' Captions are replaced from resources only when Language is False. When it is True
            ' the designer captions stay, and Set_Fontvalue runs near the end of a successful load
            ' instead.
            EndButton.Text = My.Resources.str118
            'アクセラレータキーつきメニュー(ユーザー指定座標)
            Mnu_Dsp.Text = My.Resources.str186
            ' The display sub-menu starts with resource text for axes 1 to 4 and fixed literals
            ' for 5 to 8. The loop below renames the item for each configured axis from
            ' EnvController.AxisName, so these captions remain only on items past AxisCnt.
            Mnu_Dsp_All.Text = My.Resources.str187
            Mnu_Dsp_Ax1.Text = My.Resources.str188
            Mnu_Dsp_Ax2.Text = My.Resources.str189
            Mnu_Dsp_Ax3.Text = My.Resources.str190
            Mnu_Dsp_Ax4.Text = My.Resources.str191
            Mnu_Dsp_Ax5.Text = "Axis5"
            Mnu_Dsp_Ax6.Text = "Axis6"
            Mnu_Dsp_Ax7.Text = "Axis7"
            Mnu_Dsp_Ax8.Text = "Axis8"
            'パルス単位
            _LabelUnit_0.Text = EnvController.unit(CtlNum, 1)
            ' All eight unit labels are set, including labels for axes past AxisCnt. For
            ' configured axes the per-axis loop writes the same EnvController.unit value again
            ' after the readiness check.
            _LabelUnit_1.Text = EnvController.unit(CtlNum, 2)
            _LabelUnit_2.Text = EnvController.unit(CtlNum, 3)
            _LabelUnit_3.Text = EnvController.unit(CtlNum, 4)
            _LabelUnit_4.Text = EnvController.unit(CtlNum, 5)
            _LabelUnit_5.Text = EnvController.unit(CtlNum, 6)
            _LabelUnit_6.Text = EnvController.unit(CtlNum, 7)
            _LabelUnit_7.Text = EnvController.unit(CtlNum, 8)
            'フレームキャプション
            _Frame2_0.Text = My.Resources.str192
            ' Each kind of group box gets one caption shared by all eight axes. The per-axis loop
            ' later rewrites only the _Frame4 captions, adding the unit.
            _Frame2_1.Text = My.Resources.str192
            _Frame2_2.Text = My.Resources.str192
            _Frame2_3.Text = My.Resources.str192
            _Frame2_4.Text = My.Resources.str192
            _Frame2_5.Text = My.Resources.str192
            _Frame2_6.Text = My.Resources.str192
            _Frame2_7.Text = My.Resources.str192

            _Frame3_0.Text = My.Resources.str193 'ジョグ/メモリ送り
            _Frame3_1.Text = My.Resources.str193 'ジョグ/メモリ送り
            _Frame3_2.Text = My.Resources.str193 'ジョグ/メモリ送り
            _Frame3_3.Text = My.Resources.str193 'ジョグ/メモリ送り
            _Frame3_4.Text = My.Resources.str193 'ジョグ/メモリ送り
            _Frame3_5.Text = My.Resources.str193 'ジョグ/メモリ送り
            _Frame3_6.Text = My.Resources.str193 'ジョグ/メモリ送り
            _Frame3_7.Text = My.Resources.str193 'ジョグ/メモリ送り

            ' These origin-return captions are the plain resource text. For each configured axis
            ' the loop below replaces it with the same text followed by the unit in parentheses,
            ' so a unit of mm gives the text then (mm).
            _Frame4_0.Text = My.Resources.str199 '原点復帰
            _Frame4_1.Text = My.Resources.str199 '原点復帰
            _Frame4_2.Text = My.Resources.str199 '原点復帰
            _Frame4_3.Text = My.Resources.str199 '原点復帰
            _Frame4_4.Text = My.Resources.str199 '原点復帰
            _Frame4_5.Text = My.Resources.str199 '原点復帰
            _Frame4_6.Text = My.Resources.str199 '原点復帰
            _Frame4_7.Text = My.Resources.str199 '原点復帰

            _Frame5_0.Text = My.Resources.str196 '絶対指定移動
            _Frame5_1.Text = My.Resources.str196 '絶対指定移動
            _Frame5_2.Text = My.Resources.str196 '絶対指定移動
            _Frame5_3.Text = My.Resources.str196 '絶対指定移動
            _Frame5_4.Text = My.Resources.str196 '絶対指定移動
            _Frame5_5.Text = My.Resources.str196 '絶対指定移動
            _Frame5_6.Text = My.Resources.str196 '絶対指定移動
            _Frame5_7.Text = My.Resources.str196 '絶対指定移動

            _Frame6_0.Text = My.Resources.str197 '相対指定移動
            _Frame6_1.Text = My.Resources.str197 '相対指定移動
            _Frame6_2.Text = My.Resources.str197 '相対指定移動
            _Frame6_3.Text = My.Resources.str197 '相対指定移動
            _Frame6_4.Text = My.Resources.str197 '相対指定移動
            _Frame6_5.Text = My.Resources.str197 '相対指定移動
            _Frame6_6.Text = My.Resources.str197 '相対指定移動
            _Frame6_7.Text = My.Resources.str197 '相対指定移動

            _Frame7_0.Text = My.Resources.str198
            _Frame7_1.Text = My.Resources.str198
            _Frame7_2.Text = My.Resources.str198
            _Frame7_3.Text = My.Resources.str198
            _Frame7_4.Text = My.Resources.str198
            _Frame7_5.Text = My.Resources.str198
            _Frame7_6.Text = My.Resources.str198
            _Frame7_7.Text = My.Resources.str198

            ' Only four step frames and four voltage frames exist. They serve the step/voltage
            ' layout, which handles axes 0 to 3.
            _FrameStep_0.Text = My.Resources.str272
            _FrameStep_1.Text = My.Resources.str272
            _FrameStep_2.Text = My.Resources.str272
            _FrameStep_3.Text = My.Resources.str272

            _FrameVolt_0.Text = My.Resources.str273
            _FrameVolt_1.Text = My.Resources.str273
            _FrameVolt_2.Text = My.Resources.str273
            _FrameVolt_3.Text = My.Resources.str273

        End If
        '-----------------------------------------------
        '軸表示(初期値:軸1表示)
        '-----------------------------------------------
        Call Mnu_Dsp_Ax1_Click(Mnu_Dsp_Ax1, New System.EventArgs())
        '-----------------------------------------------
        '画面表示軸数と設定ファイルの軸数を合わせる---------------------------------------------
        For i = 0 To (AxisCnt - 1)
            ' The axis 1 click handler has already run at this point, before any AxisControll
            ' entry is created in this method. Each case maps loop index i to the menu item for
            ' axis i + 1. With AxisCnt of 3, items 1 to 3 take the controller's axis names and
            ' items 4 to 8 keep the captions set above.
            Select Case i
                Case 0
                    Mnu_Dsp_Ax1.Text = EnvController.AxisName(CtlNum, (i + 1))
                Case 1
                    Mnu_Dsp_Ax2.Text = EnvController.AxisName(CtlNum, (i + 1))
                Case 2
                    Mnu_Dsp_Ax3.Text = EnvController.AxisName(CtlNum, (i + 1))
                Case 3
                    Mnu_Dsp_Ax4.Text = EnvController.AxisName(CtlNum, (i + 1))
                Case 4
                    Mnu_Dsp_Ax5.Text = EnvController.AxisName(CtlNum, (i + 1))
                Case 5
                    Mnu_Dsp_Ax6.Text = EnvController.AxisName(CtlNum, (i + 1))
                Case 6
                    Mnu_Dsp_Ax7.Text = EnvController.AxisName(CtlNum, (i + 1))
                Case 7
                    Mnu_Dsp_Ax8.Text = EnvController.AxisName(CtlNum, (i + 1))
            End Select
        Next
        ' Unused menu items are hidden by count. For example, AxisCnt 2 hides items 3 to 8 and
        ' AxisCnt 4 hides items 5 to 8. Counts of 5 and above, and 0, match no case, so all eight
        ' items keep their current visibility.
        Select Case AxisCnt
            Case 1
                Mnu_Dsp_Ax2.Visible = False
                Mnu_Dsp_Ax3.Visible = False
                Mnu_Dsp_Ax4.Visible = False
                Mnu_Dsp_Ax5.Visible = False
                Mnu_Dsp_Ax6.Visible = False
                Mnu_Dsp_Ax7.Visible = False
                Mnu_Dsp_Ax8.Visible = False
            Case 2
                Mnu_Dsp_Ax3.Visible = False
                Mnu_Dsp_Ax4.Visible = False
                Mnu_Dsp_Ax5.Visible = False
                Mnu_Dsp_Ax6.Visible = False
                Mnu_Dsp_Ax7.Visible = False
                Mnu_Dsp_Ax8.Visible = False
            Case 3
                Mnu_Dsp_Ax4.Visible = False
                Mnu_Dsp_Ax5.Visible = False
                Mnu_Dsp_Ax6.Visible = False
                Mnu_Dsp_Ax7.Visible = False
                Mnu_Dsp_Ax8.Visible = False
            Case 4
                Mnu_Dsp_Ax5.Visible = False
                Mnu_Dsp_Ax6.Visible = False
                Mnu_Dsp_Ax7.Visible = False
                Mnu_Dsp_Ax8.Visible = False
        End Select
        '-----------------------------------------------
        'オブジェクト生成
        '-----------------------------------------------
        For i = 0 To 7
            ' All eight AxisCtlClass objects are created whatever AxisCnt is, so every
            ' AxisControll index from 0 to 7 holds an object. Only the first AxisCnt are
            ' initialized and wired below. AxisControll(0) is the object used for the readiness
            ' check, the emergency reset and position polling.
            AxisControll(i) = New AxisCtlClass
        Next i
        '-----------------------------------------------------------
        '軸ごとの初期設定
        '-----------------------------------------------------------
        For i = 0 To (AxisCnt - 1)
            'クラス初期化
            AxisControll(i).Class_Initialize_Renamed()
            'テキストボックスインデクス設定
            AxisControll(i).TextCurrentPosIndex = i
            'パルスマスクにセット
            If Mark_Type = 52 Or Mark_Type = 53 Then
                ' For marks 52 and 53 the axes split into two groups. i = 0 and 1 become axes 1
                ' and 2 of group 1, and i = 2 and 3 become axes 1 and 2 of group 2. By the same i
                ' - 1 rule, i = 4 would become axis 3 of group 2.
                If i < 2 Then
                    AxisControll(i).AxisNo = i + 1
                    AxisControll(i).GrpNo = 1
                Else
                    AxisControll(i).AxisNo = i - 1
                    AxisControll(i).GrpNo = 2
                End If
            Else
                ' For every other mark the axis number is simply i + 1, and GrpNo is not written
                ' here.
                AxisControll(i).AxisNo = i + 1
            End If
            '----------------------------------------------
            'オブジェクト設定
            '----------------------------------------------
            AxisControll(i).IOobj = CommObj          '通信オブジェクト
            ' Every axis object shares the same communication object and this form, and receives
            ' the same device list index. Any of them can therefore reach the controller and this
            ' form's controls.
            AxisControll(i).FormObj = Me             '自己フォームオブジェクト
            '----------------------------------------------------
            'デバイスセレクト画面からのインデクスを渡してあげる
            '----------------------------------------------------
            AxisControll(i).DevListNo = ListNum
        Next i
        If Mark_Type = 78 Then
            ' Only for mark 78, RestEmergency runs on the first axis object. It runs after all
            ' axes are wired and before the readiness check below.
            Call AxisControll(0).RestEmergency()
        End If
        '----------------------------------------------
        'ダスト対策　追加　2008.3
        'コントローラを動作中に起動させた場合の対策
        '----------------------------------------------
        If AxisControll(0).Check_Ready() = False Then
            ' Readiness is checked once, on the first axis object. On failure the message comes
            ' from a fixed literal when Language is True and from resources otherwise. The form
            ' then shows its error label and disables the display menu. No per-axis value is
            ' filled, Load_Flg stays True, and this branch does not call Me.Show.
            If Language = True Then
                MsgBox("ｺﾝﾄﾛｰﾗは動作中のため操作できません。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1017, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' The speed and step failures further down set Dsp_Err too, so closing does not save
            ' pulse boxes that were never filled.
            Dsp_Err = True
            'アクセラレーション設定.DIOの操作を抑止
            Acc_Flg = False
            '全体の操作を抑止
            LabelErr.Visible = True
            'フレーム単位操作を抑止
            If EndFlg = 0 Then
                ' Only the _FrameAxis_n whose number equals EndFlg is disabled. With EndFlg at 0
                ' that is _FrameAxis_0. The same chain repeats after each speed or step failure
                ' below.
                _FrameAxis_0.Enabled = False
            ElseIf EndFlg = 1 Then
                _FrameAxis_1.Enabled = False
            ElseIf EndFlg = 2 Then
                _FrameAxis_2.Enabled = False
            ElseIf EndFlg = 3 Then
                _FrameAxis_3.Enabled = False
            ElseIf EndFlg = 4 Then
                _FrameAxis_4.Enabled = False
            ElseIf EndFlg = 5 Then
                _FrameAxis_5.Enabled = False
            ElseIf EndFlg = 6 Then
                _FrameAxis_6.Enabled = False
            ElseIf EndFlg = 7 Then
                _FrameAxis_7.Enabled = False
            End If
            '全体メニューを操作不能に
            Mnu_Dsp.Enabled = False
        Else
            ' This loop runs only after the controller reported ready. For each configured axis it
            ' fills the name, default pulse, current position and unit boxes. It then picks one of
            ' three layouts by Mark_Type: mark 70, marks outside the listed set, or the listed
            ' set, which gets step and voltage controls. An Exit Sub inside the loop leaves later
            ' axes unfilled.
            For i = 0 To AxisCnt - 1
                'パルス単位表示は軸数に関係なくここで出してしまいます(軸によって違う場合有り)
                '絶対指定移動/相対指定移動の単位表示も↑と同じに
                'ラベル設定
                If i = 0 Then
                    ' Option Strict Off lets the DefaultPulse and GetPosition results go into Text
                    ' without explicit conversion. The _TextPulse text written here is read back
                    ' into MovePulse(i) at the end of the same pass.
                    _TextAxisName_0.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_0.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    ' GetPosition is called on the axis object wired above, so the position shown
                    ' comes through the shared communication object.
                    _TextCurrentPos_0.Text = AxisControll(i).GetPosition
                    _LabelUnit_0.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_0.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                ElseIf i = 1 Then
                    _TextAxisName_1.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_1.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    _TextCurrentPos_1.Text = AxisControll(i).GetPosition
                    _LabelUnit_1.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_1.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                ElseIf i = 2 Then
                    _TextAxisName_2.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_2.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    _TextCurrentPos_2.Text = AxisControll(i).GetPosition
                    _LabelUnit_2.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_2.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                ElseIf i = 3 Then
                    _TextAxisName_3.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_3.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    _TextCurrentPos_3.Text = AxisControll(i).GetPosition
                    _LabelUnit_3.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_3.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                ElseIf i = 4 Then
                    _TextAxisName_4.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_4.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    _TextCurrentPos_4.Text = AxisControll(i).GetPosition
                    _LabelUnit_4.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_4.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                ElseIf i = 5 Then
                    _TextAxisName_5.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_5.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    _TextCurrentPos_5.Text = AxisControll(i).GetPosition
                    _LabelUnit_5.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_5.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                ElseIf i = 6 Then
                    _TextAxisName_6.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_6.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    _TextCurrentPos_6.Text = AxisControll(i).GetPosition
                    _LabelUnit_6.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_6.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                ElseIf i = 7 Then
                    _TextAxisName_7.Text = EnvController.AxisName(CtlNum, (i + 1))
                    _TextPulse_7.Text = EnvController.DefaultPulse(CtlNum, i + 1)
                    _TextCurrentPos_7.Text = AxisControll(i).GetPosition
                    _LabelUnit_7.Text = EnvController.unit(CtlNum, (i + 1))
                    _Frame4_7.Text = My.Resources.str199 & "(" & EnvController.unit(CtlNum, (i + 1)) & ")"
                End If
                '-----------------------------------------------
                '可変長ステージ (無駄なグループBOXを表示させない)
                '-----------------------------------------------
                If Mark_Type = 70 Then                                      '可動型メジャリング
                    ' Mark 70 disables the absolute-move box and the _Frame8 box for this axis.
                    ' The next chain empties and disables its speed, jog and origin-return
                    ' controls. No speed setting is sent to the controller for this mark, so
                    ' Check_2Acc, Set_Speed4 and SetSpeed are not called.
                    If i = 0 Then
                        _Frame5_0.Enabled = False
                        _Frame8_0.Enabled = False
                    ElseIf i = 1 Then
                        _Frame5_1.Enabled = False
                        _Frame8_1.Enabled = False
                    ElseIf i = 2 Then
                        _Frame5_2.Enabled = False
                        _Frame8_2.Enabled = False
                    ElseIf i = 3 Then
                        _Frame5_3.Enabled = False
                        _Frame8_3.Enabled = False
                    ElseIf i = 4 Then
                        _Frame5_4.Enabled = False
                        _Frame8_4.Enabled = False
                    ElseIf i = 5 Then
                        _Frame5_5.Enabled = False
                        _Frame8_5.Enabled = False
                    ElseIf i = 6 Then
                        _Frame5_6.Enabled = False
                        _Frame8_6.Enabled = False
                    ElseIf i = 7 Then
                        _Frame5_7.Enabled = False
                        _Frame8_7.Enabled = False
                    End If
                    If i = 0 Then
                        _TextSpeed_0.Text = "-"
                        ' The speed box shows - and is disabled, so no speed value is entered for
                        ' this axis.
                        _TextSpeed_0.Enabled = False
                        _JOGpOption_0.Enabled = False
                        _JOGnOption_0.Enabled = False
                        _JOGButton_0.Enabled = False
                        ' After Items.Clear the combo holds no entries, so its SelectedIndex is -1
                        ' for this mark, unlike the other layouts, which select index 3.
                        _ComboSpeed_0.Items.Clear()
                        _ComboSpeed_0.Enabled = False
                        _ReturnOriginButton_0.Enabled = False
                    ElseIf i = 1 Then
                        _TextSpeed_1.Text = "-"
                        _TextSpeed_1.Enabled = False
                        _JOGpOption_1.Enabled = False
                        _JOGnOption_1.Enabled = False
                        _JOGButton_1.Enabled = False
                        _ComboSpeed_1.Items.Clear()
                        _ComboSpeed_1.Enabled = False
                        _ReturnOriginButton_1.Enabled = False
                    ElseIf i = 2 Then
                        _TextSpeed_2.Text = "-"
                        _TextSpeed_2.Enabled = False
                        _JOGpOption_2.Enabled = False
                        _JOGnOption_2.Enabled = False
                        _JOGButton_2.Enabled = False
                        _ComboSpeed_2.Items.Clear()
                        _ComboSpeed_2.Enabled = False
                        _ReturnOriginButton_2.Enabled = False
                    ElseIf i = 3 Then
                        _TextSpeed_3.Text = "-"
                        _TextSpeed_3.Enabled = False
                        _JOGpOption_3.Enabled = False
                        _JOGnOption_3.Enabled = False
                        _JOGButton_3.Enabled = False
                        _ComboSpeed_3.Items.Clear()
                        _ComboSpeed_3.Enabled = False
                        _ReturnOriginButton_3.Enabled = False
                    ElseIf i = 4 Then
                        _TextSpeed_4.Text = "-"
                        _TextSpeed_4.Enabled = False
                        _JOGpOption_4.Enabled = False
                        _JOGnOption_4.Enabled = False
                        _JOGButton_4.Enabled = False
                        _ComboSpeed_4.Items.Clear()
                        _ComboSpeed_4.Enabled = False
                        _ReturnOriginButton_4.Enabled = False
                    ElseIf i = 5 Then
                        _TextSpeed_5.Text = "-"
                        _TextSpeed_5.Enabled = False
                        _JOGpOption_5.Enabled = False
                        _JOGnOption_5.Enabled = False
                        _JOGButton_5.Enabled = False
                        _ComboSpeed_5.Items.Clear()
                        _ComboSpeed_5.Enabled = False
                        _ReturnOriginButton_5.Enabled = False
                    ElseIf i = 6 Then
                        _TextSpeed_6.Text = "-"
                        _TextSpeed_6.Enabled = False
                        _JOGpOption_6.Enabled = False
                        _JOGnOption_6.Enabled = False
                        _JOGButton_6.Enabled = False
                        _ComboSpeed_6.Items.Clear()
                        _ComboSpeed_6.Enabled = False
                        _ReturnOriginButton_6.Enabled = False
                    ElseIf i = 7 Then
                        _TextSpeed_7.Text = "-"
                        _TextSpeed_7.Enabled = False
                        _JOGpOption_7.Enabled = False
                        _JOGnOption_7.Enabled = False
                        _JOGButton_7.Enabled = False
                        _ComboSpeed_7.Items.Clear()
                        _ComboSpeed_7.Enabled = False
                        _ReturnOriginButton_7.Enabled = False
                    End If
                Else
                    '-----------------------------------------------
                    'ＳＳＣのみ (速度はリスト選択: Speed1,Speed2,Speed3,Speed4を設定)
                    '-----------------------------------------------
                    If Mark_Type <> 12 And Mark_Type <> 13 And Mark_Type <> 14 _
                    And Mark_Type <> 33 And Mark_Type <> 31 And Mark_Type <> 32 And Mark_Type <> 34 Then     'BiSS-C以外で――P2 REV
                        ' The listed marks 12, 13, 14, 31, 32, 33 and 34 skip this block and take
                        ' the step/voltage layout in the matching Else. Every other mark gets the
                        ' speed combo, a speed text, a speed check and the move boxes.
                        If i = 0 Then
                            ' Four entries are loaded in order, Speed1 to Speed4, and
                            ' SelectedIndex 3 picks the fourth, Speed4. Load_Flg is still True
                            ' while this selection changes.
                            _ComboSpeed_0.Items.Clear()
                            _ComboSpeed_0.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_0.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_0.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_0.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_0.SelectedIndex = 3
                        ElseIf i = 1 Then
                            _ComboSpeed_1.Items.Clear()
                            _ComboSpeed_1.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_1.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_1.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_1.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_1.SelectedIndex = 3
                        ElseIf i = 2 Then
                            _ComboSpeed_2.Items.Clear()
                            _ComboSpeed_2.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_2.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_2.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_2.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_2.SelectedIndex = 3
                        ElseIf i = 3 Then
                            _ComboSpeed_3.Items.Clear()
                            _ComboSpeed_3.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_3.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_3.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_3.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_3.SelectedIndex = 3
                        ElseIf i = 4 Then
                            _ComboSpeed_4.Items.Clear()
                            _ComboSpeed_4.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_4.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_4.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_4.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_4.SelectedIndex = 3
                        ElseIf i = 5 Then
                            _ComboSpeed_5.Items.Clear()
                            _ComboSpeed_5.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_5.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_5.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_5.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_5.SelectedIndex = 3
                        ElseIf i = 6 Then
                            _ComboSpeed_6.Items.Clear()
                            _ComboSpeed_6.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_6.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_6.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_6.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_6.SelectedIndex = 3
                        ElseIf i = 7 Then
                            _ComboSpeed_7.Items.Clear()
                            _ComboSpeed_7.Items.Add(EnvController.Speed1(CtlNum, (i + 1)))
                            _ComboSpeed_7.Items.Add(EnvController.Speed2(CtlNum, (i + 1)))
                            _ComboSpeed_7.Items.Add(EnvController.Speed3(CtlNum, (i + 1)))
                            _ComboSpeed_7.Items.Add(EnvController.Speed4(CtlNum, (i + 1)))
                            _ComboSpeed_7.SelectedIndex = 3
                        End If
                        '-----------------------------------------------
                        'アクセラレーション設定
                        '-----------------------------------------------
                        If Mark_Type = 3 Or Mark_Type = 1 Or Mark_Type = 2 Then         'SSC/SS1が
                            ' The speed text format depends on the mark. Marks 1, 2 and 3 join
                            ' Range, S, min, F, max, R and rate. For example, Range 2, min 500,
                            ' max 5000 and rate 200 give 2S500F5000R200.
                            If i = 0 Then
                                _TextSpeed_0.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 1 Then
                                _TextSpeed_1.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 2 Then
                                _TextSpeed_2.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 3 Then
                                _TextSpeed_3.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 4 Then
                                _TextSpeed_4.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 5 Then
                                _TextSpeed_5.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 6 Then
                                _TextSpeed_6.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 7 Then
                                _TextSpeed_7.Text = EnvController.Range(CtlNum, (i + 1)) & "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                    "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            End If
                        ElseIf Mark_Type = 4 Then
                            ' Mark 4 shows only the minimum speed value, with no letters.
                            If i = 0 Then
                                _TextSpeed_0.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 1 Then
                                _TextSpeed_1.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 2 Then
                                _TextSpeed_2.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 3 Then
                                _TextSpeed_3.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 4 Then
                                _TextSpeed_4.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 5 Then
                                _TextSpeed_5.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 6 Then
                                _TextSpeed_6.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 7 Then
                                _TextSpeed_7.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            End If
                        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
                            ' Marks 50 to 53 also show only the minimum speed, the same text as
                            ' mark 4.
                            If i = 0 Then
                                _TextSpeed_0.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 1 Then
                                _TextSpeed_1.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 2 Then
                                _TextSpeed_2.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 3 Then
                                _TextSpeed_3.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 4 Then
                                _TextSpeed_4.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 5 Then
                                _TextSpeed_5.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 6 Then
                                _TextSpeed_6.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            ElseIf i = 7 Then
                                _TextSpeed_7.Text = EnvController.MinSpeed(CtlNum, (i + 1))
                            End If
                        ElseIf Mark_Type = 78 Then
                            ' Mark 78 writes D, then max, then ACC, then rate. For example, max
                            ' 3000 and rate 100 give D3000ACC100.
                            If i = 0 Then
                                _TextSpeed_0.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 1 Then
                                _TextSpeed_1.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 2 Then
                                _TextSpeed_2.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 3 Then
                                _TextSpeed_3.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 4 Then
                                _TextSpeed_4.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 5 Then
                                _TextSpeed_5.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 6 Then
                                _TextSpeed_6.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 7 Then
                                _TextSpeed_7.Text = "D" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "ACC" & EnvController.RateSpeed(CtlNum, (i + 1))
                            End If
                        Else        '------------------SS1(BiSS-C)の場合
                            ' Any remaining mark drops the leading Range. For example, min 500,
                            ' max 5000 and rate 200 give S500F5000R200.
                            If i = 0 Then
                                _TextSpeed_0.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 1 Then
                                _TextSpeed_1.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 2 Then
                                _TextSpeed_2.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 3 Then
                                _TextSpeed_3.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                    "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 4 Then
                                _TextSpeed_4.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 5 Then
                                _TextSpeed_5.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 6 Then
                                _TextSpeed_6.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            ElseIf i = 7 Then
                                _TextSpeed_7.Text = "S" & EnvController.MinSpeed(CtlNum, (i + 1)) & _
                                    "F" & EnvController.MaxSpeed(CtlNum, (i + 1)) & "R" & EnvController.RateSpeed(CtlNum, (i + 1))
                            End If
                        End If
                        '------------------------------------------------------
                        'TURB・・コントローラタイプが3:SS/SS2 の時　2006/9 V2.00　↓
                        '------------------------------------------------------
                        If Check_OPT_Dev(Mark_Type) = False Then            'SS/SS2用(TURBOなし)
                            ' Check_OPT_Dev picks the path. When it is False, Check_2Acc and
                            ' Set_Speed4(3, i) run for every axis. A False from Check_2Acc ends
                            ' the load silently: no message, Dsp_Err unchanged, Load_Flg still
                            ' True and no Me.Show call.
                            If Check_2Acc() = False Then Exit Sub
                            ' A False from Set_Speed4 marks Dsp_Err, reports the speed error,
                            ' shows the error label, disables one axis frame and the menu, then
                            ' leaves.
                            If Set_Speed4(3, i) = False Then
                                Dsp_Err = True
                                If Language = True Then
                                    ' The message text is a fixed literal when Language is True
                                    ' and the resource string otherwise, the same split used by
                                    ' the readiness message.
                                    MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                                End If
                                'アクセラレーション設定.DIOの操作を抑止
                                Acc_Flg = False
                                '全体の操作を抑止
                                LabelErr.Visible = True
                                'フレーム単位操作を抑止
                                If EndFlg = 0 Then
                                    _FrameAxis_0.Enabled = False
                                ElseIf EndFlg = 1 Then
                                    _FrameAxis_1.Enabled = False
                                ElseIf EndFlg = 2 Then
                                    _FrameAxis_2.Enabled = False
                                ElseIf EndFlg = 3 Then
                                    _FrameAxis_3.Enabled = False
                                ElseIf EndFlg = 4 Then
                                    _FrameAxis_4.Enabled = False
                                ElseIf EndFlg = 5 Then
                                    _FrameAxis_5.Enabled = False
                                ElseIf EndFlg = 6 Then
                                    _FrameAxis_6.Enabled = False
                                ElseIf EndFlg = 7 Then
                                    _FrameAxis_7.Enabled = False
                                End If
                                '全体メニューを操作不能に
                                Mnu_Dsp.Enabled = False
                                'アクセラレーション設定.DIOの操作を抑止
                                Acc_Flg = False
                                ' Leaving here stops the axis loop. This axis and every later one
                                ' get no MovePulse or JogDir value, and their move boxes keep
                                ' their designer visibility.
                                Exit Sub
                            End If
                            'アクセラレーション設定.DIOの操作を抑止
                            Acc_Flg = False
                        Else                                                'SS/SS2用でオプションTURBが使えるのコントローラ
                            ' When Check_OPT_Dev is True, the speed check and Set_Speed4 run only
                            ' for the first axis. Later axes skip straight to hiding the _Frame8
                            ' boxes. The failure handling matches the other path.
                            If i = 0 Then                                    '0でTURBがあるSS/SS2だけに使われている。実質Sパラメータだけ呼ばれる
                                ' A False from Check_2Acc here likewise exits without any message
                                ' or flag change.
                                If Check_2Acc() = False Then Exit Sub
                                If Set_Speed4(3, i) = False Then
                                    Dsp_Err = True
                                    If Language = True Then
                                        MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                                    Else
                                        MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
                                    End If
                                    'アクセラレーション設定.DIOの操作を抑止
                                    Acc_Flg = False
                                    '全体の操作を抑止
                                    LabelErr.Visible = True
                                    'フレーム単位操作を抑止
                                    If EndFlg = 0 Then
                                        _FrameAxis_0.Enabled = False
                                    ElseIf EndFlg = 1 Then
                                        _FrameAxis_1.Enabled = False
                                    ElseIf EndFlg = 2 Then
                                        _FrameAxis_2.Enabled = False
                                    ElseIf EndFlg = 3 Then
                                        _FrameAxis_3.Enabled = False
                                    ElseIf EndFlg = 4 Then
                                        _FrameAxis_4.Enabled = False
                                    ElseIf EndFlg = 5 Then
                                        _FrameAxis_5.Enabled = False
                                    ElseIf EndFlg = 6 Then
                                        _FrameAxis_6.Enabled = False
                                    ElseIf EndFlg = 7 Then
                                        _FrameAxis_7.Enabled = False
                                    End If
                                    '全体メニューを操作不能に
                                    Mnu_Dsp.Enabled = False
                                    'アクセラレーション設定.DIOの操作を抑止
                                    Acc_Flg = False
                                    ' Leaving here on the first axis means no later axis is filled
                                    ' at all.
                                    Exit Sub
                                End If
                                'アクセラレーション設定.DIOの操作を抑止
                                Acc_Flg = False
                            End If
                            ' All eight _Frame8 boxes are hidden on every pass of this path,
                            ' including boxes for axes past AxisCnt. The Check_OPT_Dev False path
                            ' leaves them as they are.
                            _Frame8_0.Visible = False
                            _Frame8_1.Visible = False
                            _Frame8_2.Visible = False
                            _Frame8_3.Visible = False
                            _Frame8_4.Visible = False
                            _Frame8_5.Visible = False
                            _Frame8_6.Visible = False
                            _Frame8_7.Visible = False
                        End If
                        '------------------------------------------------------
                        'TURB・・コントローラタイプが3:SS/SS2 の時　2006/9 V2.00　↑
                        '------------------------------------------------------
                        '絶対/相対指定移動操作ボックス表示許可
                        If i = 0 Then
                            ' The absolute and relative move boxes are shown for this axis. The
                            ' _Frame5 box stays enabled here because only the mark 70 layout
                            ' disables it.
                            _Frame5_0.Visible = True
                            _Frame6_0.Visible = True
                        ElseIf i = 1 Then
                            _Frame5_1.Visible = True
                            _Frame6_1.Visible = True
                        ElseIf i = 2 Then
                            _Frame5_2.Visible = True
                            _Frame6_2.Visible = True
                        ElseIf i = 3 Then
                            _Frame5_3.Visible = True
                            _Frame6_3.Visible = True
                        ElseIf i = 4 Then
                            _Frame5_4.Visible = True
                            _Frame6_4.Visible = True
                        ElseIf i = 5 Then
                            _Frame5_5.Visible = True
                            _Frame6_5.Visible = True
                        ElseIf i = 6 Then
                            _Frame5_6.Visible = True
                            _Frame6_6.Visible = True
                        ElseIf i = 7 Then
                            _Frame5_7.Visible = True
                            _Frame6_7.Visible = True
                        End If
                        ' Only four open/close, step and voltage frames exist, so for axes 4 to 7
                        ' nothing needs hiding in this layout.
                        If i < 4 Then
                            If i = 0 Then
                                _FrameOpenClose_0.Visible = False
                                _FrameStep_0.Visible = False
                                _FrameVolt_0.Visible = False
                            ElseIf i = 1 Then
                                _FrameOpenClose_1.Visible = False
                                _FrameStep_1.Visible = False
                                _FrameVolt_1.Visible = False
                            ElseIf i = 2 Then
                                _FrameOpenClose_2.Visible = False
                                _FrameStep_2.Visible = False
                                _FrameVolt_2.Visible = False
                            ElseIf i = 3 Then
                                _FrameOpenClose_3.Visible = False
                                _FrameStep_3.Visible = False
                                _FrameVolt_3.Visible = False
                            End If
                        End If
                    Else                                                                                        '可変長の表示
                        '--------------------------------------
                        '可変長ステージ (無駄なグループBOXを表示させない)
                        '--------------------------------------
                        'ステップ数設定を許可
                        '-----------------------------------------------
                        'Else可変長(SPC)Class_OPT.awnsが0の時の場合は、デフォルトのステップ数を表示する
                        '-----------------------------------------------
                        If i = 0 Then
                            ' For the listed marks the move boxes are hidden and the open/close,
                            ' step and voltage frames are shown instead. The voltage box starts at
                            ' 0.
                            _Frame5_0.Visible = False
                            _Frame6_0.Visible = False
                        ElseIf i = 1 Then
                            _Frame5_1.Visible = False
                            _Frame6_1.Visible = False
                        ElseIf i = 2 Then
                            _Frame5_2.Visible = False
                            _Frame6_2.Visible = False
                        ElseIf i = 3 Then
                            _Frame5_3.Visible = False
                            _Frame6_3.Visible = False
                        ElseIf i = 4 Then
                            _Frame5_4.Visible = False
                            _Frame6_4.Visible = False
                        ElseIf i = 5 Then
                            _Frame5_5.Visible = False
                            _Frame6_5.Visible = False
                        ElseIf i = 6 Then
                            _Frame5_6.Visible = False
                            _Frame6_6.Visible = False
                        ElseIf i = 7 Then
                            _Frame5_7.Visible = False
                            _Frame6_7.Visible = False
                        End If
                        'フレーム表示
                        If i = 0 Then
                            ' _TextStep_n shows StepVal as it stands at this point, which is
                            ' before StepVal is set to 10 further down in the same pass.
                            _FrameOpenClose_0.Visible = True
                            _FrameStep_0.Visible = True
                            _FrameVolt_0.Visible = True
                            'テキストボックスに現在の電圧を表示
                            _TextCurrentVolt_0.Text = "0"
                            'テキストボックスにステップ数を表示
                            _TextStep_0.Text = StepVal
                        ElseIf i = 1 Then
                            _FrameOpenClose_1.Visible = True
                            _FrameStep_1.Visible = True
                            _FrameVolt_1.Visible = True
                            'テキストボックスに現在の電圧を表示
                            _TextCurrentVolt_1.Text = "0"
                            'テキストボックスにステップ数を表示
                            _TextStep_1.Text = StepVal
                        ElseIf i = 2 Then
                            _FrameOpenClose_2.Visible = True
                            _FrameStep_2.Visible = True
                            _FrameVolt_2.Visible = True
                            'テキストボックスに現在の電圧を表示
                            _TextCurrentVolt_2.Text = "0"
                            'テキストボックスにステップ数を表示
                            _TextStep_2.Text = StepVal
                        ElseIf i = 3 Then
                            _FrameOpenClose_3.Visible = True
                            _FrameStep_3.Visible = True
                            _FrameVolt_3.Visible = True
                            'テキストボックスに現在の電圧を表示
                            _TextCurrentVolt_3.Text = "0"
                            'テキストボックスにステップ数を表示
                            _TextStep_3.Text = StepVal
                        End If

                        ' StepVal is set to 10 and passed to SetSpeed as its first argument,
                        ' together with twelve fixed arguments. The same call runs for each axis
                        ' in this layout, including axes 4 to 7, which have no step frame.
                        StepVal = 10
                        ' A False from Check_2Acc ends the load silently here too, leaving
                        ' Load_Flg True.
                        If Check_2Acc() = False Then Exit Sub
                        ' A False from SetSpeed marks Dsp_Err, shows the step-count error,
                        ' disables one axis frame and the menu, then leaves the loop. This is the
                        ' same handling as a Set_Speed4 failure.
                        If AxisControll(i).SetSpeed(StepVal, 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
                            Dsp_Err = True
                            If Language = True Then
                                MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1016, MsgBoxStyle.Critical, My.Application.Info.Title)
                            End If
                            'アクセラレーション設定.DIOの操作を抑止
                            Acc_Flg = False
                            '全体の操作を抑止
                            LabelErr.Visible = True
                            'フレーム単位操作を抑止
                            If EndFlg = 0 Then
                                _FrameAxis_0.Enabled = False
                            ElseIf EndFlg = 1 Then
                                _FrameAxis_1.Enabled = False
                            ElseIf EndFlg = 2 Then
                                _FrameAxis_2.Enabled = False
                            ElseIf EndFlg = 3 Then
                                _FrameAxis_3.Enabled = False
                            ElseIf EndFlg = 4 Then
                                _FrameAxis_4.Enabled = False
                            ElseIf EndFlg = 5 Then
                                _FrameAxis_5.Enabled = False
                            ElseIf EndFlg = 6 Then
                                _FrameAxis_6.Enabled = False
                            ElseIf EndFlg = 7 Then
                                _FrameAxis_7.Enabled = False
                            End If
                            '全体メニューを操作不能に
                            Mnu_Dsp.Enabled = False
                            'アクセラレーション設定.DIOの操作を抑止
                            Acc_Flg = False
                            ' Exiting here leaves the open/close setting and MovePulse unset for
                            ' this axis and every later one.
                            Exit Sub
                        End If
                        'アクセラレーション設定.DIOの操作を設定
                        Acc_Flg = False

                        'ステージのリミット検出があるかないかでオプションボタンの表示を切り替える
                        If EnvController.LsLev(CtlNum, (i + 1)) = True Then
                            ' The open/close frame follows EnvController.LsLev for this axis. True
                            ' hides it and disables both options; False shows it and enables them.
                            ' Each axis 0 to 3 has its own frame, so passes do not affect one
                            ' another.
                            If i = 0 Then
                                _FrameOpenClose_0.Visible = False
                                _OptionOpen_0.Enabled = False
                                _OptionClose_0.Enabled = False
                            ElseIf i = 1 Then
                                _FrameOpenClose_1.Visible = False
                                _OptionOpen_1.Enabled = False
                                _OptionClose_1.Enabled = False
                            ElseIf i = 2 Then
                                _FrameOpenClose_2.Visible = False
                                _OptionOpen_2.Enabled = False
                                _OptionClose_2.Enabled = False
                            ElseIf i = 3 Then
                                _FrameOpenClose_3.Visible = False
                                _OptionOpen_3.Enabled = False
                                _OptionClose_3.Enabled = False
                            End If
                        Else
                            If i = 0 Then
                                _FrameOpenClose_0.Visible = True
                                _OptionOpen_0.Enabled = True
                                _OptionClose_0.Enabled = True
                            ElseIf i = 1 Then
                                _FrameOpenClose_1.Visible = True
                                _OptionOpen_1.Enabled = True
                                _OptionClose_1.Enabled = True
                            ElseIf i = 2 Then
                                _FrameOpenClose_2.Visible = True
                                _OptionOpen_2.Enabled = True
                                _OptionClose_2.Enabled = True
                            ElseIf i = 3 Then
                                _FrameOpenClose_3.Visible = True
                                _OptionOpen_3.Enabled = True
                                _OptionClose_3.Enabled = True
                            End If
                        End If
                    End If
                End If
                'jog方向をかえす
                JogDir(i) = True
                '指定位置移動今のパルス数を代入
                If i = 0 Then
                    ' MovePulse(i) takes the pulse text written at the start of this pass,
                    ' whatever layout was chosen. Option Strict Off converts the text to the
                    ' element type of MovePulse.
                    MovePulse(i) = _TextPulse_0.Text
                ElseIf i = 1 Then
                    MovePulse(i) = _TextPulse_1.Text
                ElseIf i = 2 Then
                    MovePulse(i) = _TextPulse_2.Text
                ElseIf i = 3 Then
                    MovePulse(i) = _TextPulse_3.Text
                ElseIf i = 4 Then
                    MovePulse(i) = _TextPulse_4.Text
                ElseIf i = 5 Then
                    MovePulse(i) = _TextPulse_5.Text
                ElseIf i = 6 Then
                    MovePulse(i) = _TextPulse_6.Text
                ElseIf i = 7 Then
                    MovePulse(i) = _TextPulse_7.Text
                End If
            Next i
            'ロードフラグを落とす
            Load_Flg = False
            'DIO操作有効化
            Acc_Flg = False
            'アクセラレーションテキストボックス背景色設定
            SetmFRValue()
            ' This point is reached only after every configured axis has passed its speed or step
            ' setup. At that point Load_Flg has been cleared and SetmFRValue has run. Fonts are
            ' applied only when Language is True, and Me.Show runs before the optional polling
            ' below.
            If Language = True Then
                Call Set_Fontvalue()
            End If
            'フォーム表示
            Me.Show()
            ' The expression compares Mark_Type to 78 first and then compares that Boolean to
            ' True, so this branch runs only for mark 78.
            If Mark_Type = 78 = True Then
                Me.Focus()
                ' Polling starts only when Dsp_Pos_FC_Doing is False, so a run already in progress
                ' is not started twice. Dsp_Pos_FC_Stop is cleared first, then Dsp_Pos_FC is
                ' called with 30 on the first axis object.
                If AxisControll(0).Dsp_Pos_FC_Doing = False Then
                    AxisControll(0).Dsp_Pos_FC_Stop = False
                    AxisControll(0).Dsp_Pos_FC(30)
                    ' Focus is set again after the polling call returns, as it was just before the
                    ' check.
                    Me.Focus()                    'BiSS-C(温調用)の現在座標を定期取得する　P2 REV
                End If
            End If

        End If

    End Sub

#End Region

End Class
