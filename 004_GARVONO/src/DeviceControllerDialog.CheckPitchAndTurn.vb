' Validates the movement settings typed into the device controller dialog: the movement pitch, the
' movement distance, how many points a pitch produces over a distance, single order numbers, order
' numbers across all axes, and whether the used axes share one return-after-movement setting. Each
' function starts out True, and on the first rule broken it shows an exclamation message box, sets
' the result to False and returns. Messages are built from Japanese literals when Language is True
' and from resources otherwise. CheckPitch and CheckDist read their bounds from d_MinVal and
' d_MaxVal, so those must hold the limits of the field being checked before either is called.
Option Strict Off
Option Explicit On

Imports LangInt
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

#Region "宣言"

#End Region

#Region "移動量　ピッチチェック処理"
	'機能:指定移動量　ピッチの有効範囲チェック
	'引数:TXT      -　対象となるテキストボックスコントロール　
	'　　:BaiChk   -　移動量を2倍にするチェックボックスコントロール
	'　　:PeriodChk-　逆転(単方向2動作)チェックボックスコントロール
	'　　:PulseRate-　現在のPOINT_PITCHの値
	'　　:Dist     -　現在の移動量の値
	'戻値:TRUE=チェックOK FALSE=チェックエラー
	Private Function CheckPitch(ByRef Txt As String,ByRef BaiChk As Boolean,ByRef PeriodChk As Boolean,ByRef PulseRate As Double,ByRef Dist As Double) As Boolean
		
		' The result stays True unless a failure branch clears it.
		CheckPitch = True
		
		'角度の場合
		If PeriodChk = True Then
			
			' With PeriodChk set, the pitch only has to lie in the closed range d_MinVal to
			' d_MaxVal, and negative values are allowed.
			If Val(Txt) < d_MinVal Or Val(Txt) > d_MaxVal Then
				
				'エラーメッセージ表示
				If Language = True Then
					MsgBox("移動ﾋﾟｯﾁ：" & d_MinVal & "～" & d_MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str556 & " : " & d_MinVal & " -> " & d_MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				End If
				
				CheckPitch = False
				Exit Function
				
			End If
			
		Else
			
			'Wayを出して他はＮＧメッセージ表示
			If (Val(Txt) >= d_MinVal And Val(Txt) <= PulseRate * - 1) Or (Val(Txt) >= PulseRate And Val(Txt) <= d_MaxVal) Then
				
			Else
				
				'エラーメッセージ表示
				If Language = True Then
					'UPGRADE_WARNING: TXT の既定のプロパティ TXT の使用方法が変わりました。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					MsgBox("移動ﾋﾟｯﾁ：" & d_MinVal & "～" & PulseRate * - 1 & " " & PulseRate & "～" & d_MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				Else
					' Without PeriodChk, the value must fall in one of two bands that exclude the
					' open gap between -PulseRate and PulseRate. For example, with bounds -100 and
					' 100 and PulseRate 0.5, the values -0.5 and 2 pass but 0.3 fails.
					MsgBox(My.Resources.str556 & " : " & d_MinVal & " -> " & PulseRate * - 1 & " " & PulseRate & " -> " & d_MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				End If
				
				CheckPitch = False
				Exit Function
				
			End If
			
		End If
		
		'小数点チェック(整数のみ OKならチェックを外すこと）
		If PeriodChk = True AndAlso InStr(Txt, ".") <> 0 Then
			
			' With PeriodChk, any "." in the text fails the check, even when the number is whole.
			' For example, "5.0" is rejected.
			If Language = True Then
				MsgBox("移動ﾋﾟｯﾁ：" & d_MinVal & "～" & d_MaxVal & " (整数)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str556 & " : " & d_MinVal & " -> " & d_MaxVal & " " & My.Resources.str1009, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			
			CheckPitch = False
			
		ElseIf System.Math.Abs(Val(Txt)) > Dist Then
			
			'指定したピッチが移動量以下ならOK
			If Language = True Then
				' This is reached only when the decimal test did not fail. The pitch's magnitude
				' may not exceed Dist, so a pitch of -30 with Dist 20 is rejected.
				MsgBox("移動ﾋﾟｯﾁ(絶対値)≦移動距離", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1010, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			CheckPitch = False
			Exit Function
			
		End If
		
	End Function
#End Region
	
	
#Region "移動距離チェック処理"
	'機能:指定移動量の有効範囲チェック
	'引数:TXT      -　対象となるテキストボックスコントロール　
	'　　:PeriodChk-　逆転(単方向2動作)チェックボックスコントロール
	'戻値:TRUE=チェックOK FALSE=チェックエラー
	Private Function CheckDist(ByRef Txt As String,ByRef PeriodChk As Boolean) As Boolean
		
		' One message text is shared by every failure branch below.
		Dim MsgBuff As String '出力用メッセージ格納
		
		CheckDist = True
		
		'エラーメッセージ表示内容作成
		If Language = True Then
			' When the lower bound is 0, zero itself is refused later, so the message notes that 0
			' is excluded.
			If d_MinVal = 0 Then
				'ＭＳＧBOX表示項目作成
				MsgBuff = "移動距離：" & d_MinVal & "～" & d_MaxVal & " (0を除く)"
			Else
				'ＭＳＧBOX表示項目作成
				MsgBuff = "移動距離：" & d_MinVal & "～" & d_MaxVal
			End If
		Else
			'ＭＳＧBOX表示項目作成
			If d_MinVal = 0 Then
				
				MsgBuff = My.Resources.str557 & " : " & d_MinVal & " -> " & d_MaxVal & " " & My.Resources.str1011
			Else
				
				MsgBuff = My.Resources.str557 & " : " & d_MinVal & " -> " & d_MaxVal
			End If
		End If
		
		'指定移動量が範囲外ならチェックNG
		If Val(Txt) < d_MinVal Or Val(Txt) > d_MaxVal Then
			
			MsgBox(MsgBuff, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckDist = False
			Exit Function
			
		ElseIf d_MinVal = 0 AndAlso Val(Txt) = d_MinVal Then
			
			' The range test above lets 0 through when d_MinVal is 0, so zero has to be rejected
			' separately here.
			MsgBox(MsgBuff, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckDist = False
			Exit Function
			
		ElseIf PeriodChk = True Then
			
			'小数点チェック(整数のみ OKならチェックを外すこと）
			If InStr(Txt, ".") Then
				' InStr returns the position of the "." and 0 when there is none, so any nonzero
				' position counts as True.
				MsgBox(MsgBuff, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				CheckDist = False
				Exit Function
			End If
			
		End If
		
	End Function
#End Region

#Region "移動距離とピッチ比較処理"
	'機能:指定移動量とピッチの大小チェック
	'引数:TXTPITCH  -　対象となるテキストボックスコントロール　
	'　　:TXTDIST  　-　対象となるテキストボックスコントロール
	'戻値:TRUE=チェックOK FALSE=チェックエラー
	Private Function CheckPitchDist(ByRef TxtPitch As String,ByRef TxtDist As String) As Boolean
		
		Dim PointNo As Double '移動ポイント数
		
		' A pitch that evaluates to 0 returns True at once, before the division, so no point count
		' is computed for it.
		CheckPitchDist = True
		
		'ピッチが０の場合は、チェック終了
		If Val(TxtPitch) = 0 Then Exit Function
		
		'ポイント数計算
		PointNo = Math.Abs(Val(TxtDist) / Val(TxtPitch))
		
		'ポイント数が2147483647以上ならNG
		If PointNo > 2147483647 Then
			
			'エラーメッセージ出力
			If Language = True Then
				' The point count is the absolute value of distance divided by pitch, and it must
				' fit in a 32-bit Integer. For example, a distance of 1000 with a pitch of
				' 0.0000001 gives 1E10, which is rejected.
				MsgBox("移動ポイント数が多すぎます。" & Chr(13) & Chr(10) & "(移動ピッチが移動距離に対して小さすぎます。)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1012 & Chr(13) & Chr(10) & My.Resources.str1013, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			CheckPitchDist = False
			Exit Function
			
		End If
		
	End Function
    
#End Region

#Region "順番チェック処理"
	'機能:指定順番の有効範囲チェック
	'引数:TXT      -　対象となるテキストボックスコントロール　
	'　　:MAXVAL   -　順番の最大数
	'戻値:TRUE=チェックOK FALSE=チェックエラー
	Private Function CheckTurn(ByRef Txt As String,ByRef MaxVal As Short) As Boolean
		
		Dim MsgBuff As String '出力用メッセージ格納
		
		CheckTurn = True
		
		'エラーメッセージ表示内容作成
		If Language = True Then
			'ＭＳＧBOX表示項目作成
			MsgBuff = "順番：1～" & MaxVal
		Else
			'ＭＳＧBOX表示項目作成
			MsgBuff = My.Resources.str558 & " : 1 -> " & MaxVal
		End If
		
		' Any text longer than one character is refused, so only single-character orders can pass.
		' For example, "10" fails even when MaxVal is 10 or more.
		If Len(Txt) > 1 Then
			
			MsgBox(MsgBuff, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckTurn = False
			Exit Function
			
		ElseIf Val(Txt) < 1 Or Val(Txt) > MaxVal Then
			
			' Val gives 0 for non-numeric text, so letters fail the lower bound.
			MsgBox(MsgBuff, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckTurn = False
			Exit Function
			
		End If
		
	End Function
#End Region

#Region "順番値の重複チェック（軸すべて）"
	'機能:指定順番の重複チェック
	'引数:GridObj  -　対象となるオブジェクト　
	'　　:TURNGYO  -　順番の行番号
	'戻値:TRUE=チェックOK FALSE=チェックエラー
	Private Function CheckTurnAll(ByRef GridObj As Object,ByRef TurnGyo As Short) As Boolean
		
		Dim MaxCntX As Short
		Dim DispCntX As Short
		Dim TmpCntX As Short
		' This array is indexed by order number and holds the axis that claimed that order, with 0
		' meaning unclaimed. The upper bound of 4 limits the axes and order values these arrays
		' can hold.
		Dim Tmp_ElmCntX(4) As Short
		Dim UseCntX As Short
		' This array is indexed by axis and is True for each axis marked as used. Index 0 is never
		' set.
		Dim Tmp_OrderZokusei(4) As Boolean
		
		CheckTurnAll = True
		
		' The axes occupy the grid columns after the first two, so axis n is read from column n+1.
		MaxCntX = GridObj.Cols - 2
		
		'配列クッリア
		For DispCntX = 1 To 4
			Tmp_ElmCntX(DispCntX) = 0
		Next 
		
		For DispCntX = 1 To 4
			Tmp_OrderZokusei(DispCntX) = False
		Next 
		
		UseCntX = 0
		
		For DispCntX = 1 To MaxCntX
			' Row 1 holds each axis's use flag, compared with the Japanese literal or the resource
			' text.
			If GridObj.TextMatrix(1, DispCntX + 1) = "使用する" Or GridObj.TextMatrix(1, DispCntX + 1) = My.Resources.str564 Then
				UseCntX = UseCntX + 1
				Tmp_OrderZokusei(DispCntX) = True
			End If
		Next 
		
		For DispCntX = 1 To MaxCntX
			'UPGRADE_WARNING: オブジェクト GridObj.TextMatrix() の既定のプロパティを解決できませんでした。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
			TmpCntX = Val(GridObj.TextMatrix(TurnGyo, DispCntX + 1))
			
			' The first axis to give an order value records itself in that slot. A second axis
			' giving the same value is a duplicate.
			If Tmp_ElmCntX(TmpCntX) = 0 Then
				Tmp_ElmCntX(TmpCntX) = DispCntX
			Else
				If Language = True Then
					MsgBox("順番：1～" & MaxCntX & "(異なる値)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str558 & " : 1 -> " & MaxCntX & "(Different value)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				End If
				CheckTurnAll = False
				Exit Function
			End If
		Next 
		
		For DispCntX = 1 To UseCntX
			' Each order from 1 to UseCntX must belong to a used axis, so used axes have to take
			' the lowest orders. For example, with axes 1 and 3 used and orders 1, 2, 3, order 2
			' sits on unused axis 2 and fails. An order that no axis holds maps to index 0, which
			' is False, so it fails too.
			If Not Tmp_OrderZokusei(Tmp_ElmCntX(DispCntX)) Then
				If Language = True Then
					MsgBox("順番：1～" & MaxCntX & "(使用する軸から順に設定)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str558 & " : 1 -> " & MaxCntX & "(Set it sequentially from an axis to use)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				End If
				CheckTurnAll = False
				Exit Function
			End If
		Next 
		
	End Function
#End Region

#Region "移動後の値。復帰チェック処理（軸すべて）"
	'機能:指定移動後の値の復帰量チェック
	'引数:GridObj  -　対象となるオブジェクト　
	'　　:RowNo   -　順番の行番号
	'戻値:TRUE=チェックOK FALSE=チェックエラー
	Private Function CheckUseHokan(ByRef GridObj As Object,ByRef RowNo As Short) As Boolean
		
		Dim MaxCntX As Short
		Dim DispCntX As Short
		Dim Tmp_HokanX As String
		Dim ErrFlag As Boolean
		
		CheckUseHokan = True
		ErrFlag = False
		
		Tmp_HokanX = ""
		'UPGRADE_WARNING: オブジェクト GridObj.ColumnCount の既定のプロパティを解決できませんでした。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
		MaxCntX = GridObj.ColumnCount - 2
		For DispCntX = 1 To MaxCntX
			'UPGRADE_WARNING: オブジェクト GridObj.Item() の既定のプロパティを解決できませんでした。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
			If GridObj.Item(DispCntX + 1, 1).Value = "使用する" Or GridObj.Item(DispCntX + 1, 1).Value = My.Resources.str564 Then
				' The first used axis supplies the reference value. The loop stops at the first
				' used axis whose value differs from it.
				If Tmp_HokanX = "" Then
					'UPGRADE_WARNING: オブジェクト GridObj.Item() の既定のプロパティを解決できませんでした。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					Tmp_HokanX = GridObj.Item(DispCntX + 1, RowNo).Value
				Else
					'UPGRADE_WARNING: オブジェクト GridObj.Item() の既定のプロパティを解決できませんでした。 詳細は、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
					If Tmp_HokanX <> GridObj.Item(DispCntX + 1, RowNo).Value Then
						ErrFlag = True
						Exit For
					End If
				End If
			End If
		Next DispCntX
		
		' A mismatch is reported only while CmbHokan has index 0 selected. With any other
		' selection the result stays True.
		If CmbHokan.SelectedIndex = 0 Then
			
			If ErrFlag = True Then
				If Language = True Then
					MsgBox("複数軸同時移動する場合は、各軸の「移動後の復帰」を同じ設定にしてください。", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				Else
					MsgBox("When you move two or more axes simultaneously, similarly set up 'Return after movement' of each axis.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				End If
				CheckUseHokan = False
			End If
			
		End If
		
	End Function
#End Region
End Class
