' Validates the 5P-series settings grid FGridCSG before they are accepted, returning True only
' when every column marked for use passes all checks. Columns from index 2 onward are checked one
' by one against fixed row positions, and the first failure shows a message in Japanese or
' resource text, depending on Language. It then hands the grid, row and column to CheckInputErr
' and returns False. The form-level bounds d_MaxVal and d_MinVal are set inside the loop just
' before the pitch and distance checks, so the order of the steps matters. The interpolation row
' is checked last, after the loop.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

	'*************************************************************************************************
	'関数名		: CheckInput5P
	'
	'機能		: 入力値チェック関数( 5P系設定用 )
	'
	'返り値		: False ： ｴﾗｰ有り, True ： 設定値OK
	'
	'引数		: なし
	'
	'機能説明	:
	'
	'備考		:
	'*************************************************************************************************
	Private Function CheckInput5P() As Boolean
' Any runtime error, such as a conversion or string-slicing failure on odd cell text, jumps to
' ErrorHandler and makes the result False.
On Error GoTo ErrorHandler

		' Starts as True, so reaching Exit Function with no early Return reports success.
		CheckInput5P = True

		Dim ki As Short

		Dim Dt1 As String = ""
		Dim Dt2 As String = ""
		Dim Dt3 As String = ""

		Dim strWk As String

		Dim f_flg As Boolean
		Dim m_flg As Boolean
		Dim ii As Short

		Dim adrs As Short
		Dim rng1_adr As String

		Dim rng2_adr As String

		'----- 各設定値のチェック -----

		Dim i As Short
		Dim stDT, edDT As Short

		With FGridCSG
			' Each column from here to ColumnCount - 1 is one setting, and rows 1–17 hold its
			' fields; columns 0 and 1 are skipped.
			stDT = 2 'ﾃｰﾌﾞﾙｽﾃｰﾀｽは除外
			For i = stDT To .ColumnCount - 1

				' Unused columns are skipped entirely; both the literal Japanese label and its
				' resource string count as in use.
				If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then

					' The decimal-place checks apply only when the unit in row 4 is micrometres or
					' degrees, in either literal or resource form.
					If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
						If CheckSyosuKeta(.Item(i, 3).Value, 15) = False Then
							' 1ﾊﾟﾙｽ移動量：小数部は15桁まで
							If Language = True Then
								MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							Else
								MsgBox(My.Resources.str1008 & " : Decimal places is to 15.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							End If
							CheckInputErr(FGridCSG, 3, i)
							Return False
						End If

						' edDT is GetSyosuKeta's result for the pulse amount, and pitch (row 14)
						' and distance (row 15) may not exceed it in decimal places.
						edDT = GetSyosuKeta(.Item(i, 3).Value)
						If CheckSyosuKeta(.Item(i, 14).Value, edDT) = False Then
							' 移動ﾋﾟｯﾁ：小数部は？桁まで
							If Language = True Then
								MsgBox("移動ﾋﾟｯﾁ：小数部は" & edDT & "桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							Else
								MsgBox(My.Resources.str556 & " : Decimal places is to " & edDT, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							End If
							CheckInputErr(FGridCSG, 14, i)
							Return False
						End If

						If CheckSyosuKeta(.Item(i, 15).Value, edDT) = False Then
							If Language = True Then
								MsgBox("移動距離：小数部は" & edDT & "桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							Else
								MsgBox(My.Resources.str557 & " : Decimal places is to " & edDT, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							End If
							CheckInputErr(FGridCSG, 15, i)
							Return False
						End If
					End If

					'---軸名称
					If CheckAxisName(.Item(i, 2).Value) = False Then
						'----- 各軸データ
						CheckInputErr(FGridCSG, 2, i)
						Return False
					End If

					'----- 1ﾊﾟﾙｽ移動量(STEP単位)
					If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
						If CheckPulseRate(.Item(i, 3).Value) = False Then
							CheckInputErr(FGridCSG, 3, i)
							Return False
						End If
					End If

					'----- 速度パターン
					'----- 第1パート
					For ki = 0 To 3
						' A blank cell or a single space counts as missing.
						If .Item(i, 6 + ki).Value = "" Or .Item(i, 6 + ki).Value = " " Then
							If Language = True Then
								MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							Else
								MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
							End If
							CheckInputErr(FGridCSG, 6 + ki, i)
							Return False
						Else
							'----- ---- 1～3
							'---レンジ
							rng1_adr = VB.Left(.Item(i, 6 + ki).Value, 1)
							If rng1_adr <> "1" And rng1_adr <> "2" Then
								If Language = True Then
									MsgBox("レンジ：1,2", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								Else
									MsgBox(My.Resources.str1006, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								End If
								CheckInputErr(FGridCSG, 6 + ki, i)
								Return False
							End If

							' adrs is the position of the last "S"; requiring at least 8 keeps
							' adrs - 2 at 6 or more, so the Mid calls below get a positive length.
							adrs = InStrRev(.Item(i, 6 + ki).Value, "S")
							If adrs < 8 Then
								If Language = True Then
									MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								Else
									MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								End If
								CheckInputErr(FGridCSG, 6 + ki, i)
								Return False
							End If

							' Example: for a 12-character string whose last "S" is at 9, strWk is
							' characters 2–8 and rng2_adr is characters 9–12.
							strWk = Mid(.Item(i, 6 + ki).Value, 2, adrs - 2)
							rng2_adr = Mid(.Item(i, 6 + ki).Value, adrs, Len(.Item(i, 6 + ki).Value) - adrs + 1)

							If SeparateSpeed(strWk, Dt1, Dt2, Dt3) = False Then
								If Language = True Then
									MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								Else
									MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								End If
								CheckInputErr(FGridCSG, 6 + ki, i)
								Return False
							End If

							' Any nonzero return rejects the cell, and the whole speed cell is
							' highlighted whichever piece failed.
							ii = CheckSpeed_5P(Dt1, Dt2, Dt3, rng1_adr)

							If ii <> 0 Then
								CheckInputErr(FGridCSG, 6 + ki, i)
								Return False
							End If

							If SeparateSpeed(rng2_adr, Dt1, Dt2, Dt3) = False Then
								If Language = True Then
									MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								Else
									MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
								End If
								CheckInputErr(FGridCSG, 6 + ki, i)
								Return False
							End If

							ii = CheckSpeed_5P(Dt1, Dt2, Dt3, rng1_adr)

							If ii <> 0 Then
								CheckInputErr(FGridCSG, 6 + ki, i)
								Return False
							End If

						End If
					Next ki

					'----- 第2パート
					ii = CheckSpeed_5P(.Item(i, 10).Value, .Item(i, 11).Value, .Item(i, 12).Value, .Item(i, 13).Value)

					If ii <> 0 Then
						CheckInputErr(FGridCSG, 9 + ii, i)
						Return False
					End If

					If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
						' d_MaxVal and d_MinVal are not locals. For physical units the limit is
						' 16777214 pulses times the pulse amount, so 0.5 gives 8388607; otherwise
						' it is 16777214 itself. d_MinVal is its negative.
						d_MaxVal = New Decimal(16777214) * CDec(Val(.Item(i, 3).Value))
						f_flg = True
						m_flg = False
					Else
						d_MaxVal = New Decimal(16777214)
						f_flg = False
						m_flg = True
					End If
					d_MinVal = CDec(d_MaxVal) * New Decimal(-1)


					'----- ピッチの移動量
					If CheckPitch(.Item(i, 14).Value, f_flg, m_flg, Val(.Item(i, 3).Value), Val(.Item(i, 15).Value)) = False Then
						CheckInputErr(FGridCSG, 14, i)
						Return False
					End If

					'----- 移動量
					If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
						' d_MinVal is overwritten only after CheckPitch, so the lower bound in
						' place for CheckDist is the pulse amount, or 1 for pulse units.
						d_MinVal = Val(.Item(i, 3).Value)
					Else
						d_MinVal = 1
					End If

					If CheckDist(.Item(i, 15).Value, m_flg) = False Then
						CheckInputErr(FGridCSG, 15, i)
						Return False
					End If

					'----- ピッチ・移動量の関係ﾁｪｯｸ
					If CheckPitchDist(.Item(i, 14).Value, .Item(i, 15).Value) = False Then
						CheckInputErr(FGridCSG, 14, i)
						Return False
					End If

					'----- 折り返し回数
					If CheckTurn(.Item(i, 16).Value, .ColumnCount - 2) = False Then
						CheckInputErr(FGridCSG, 16, i)
						Return False
					End If

				End If
			Next i
		End With

		'----- 補間設定チェック
		If CheckUseHokan(FGridCSG, 17) = False Then     '2007/07/18
			Return False
		End If


		' Leaves before the handler, keeping the True set at the start.
		Exit Function


ErrorHandler:
		MsgBox("[" & Me.Text & " CheckInput5P]" & VB.vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
		' The message shows the form caption plus the error number and description before
		' returning False.
		CheckInput5P = False
	End Function


End Class
