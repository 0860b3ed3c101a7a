' Builds the drop-down editor for the FC settings grid and checks speed, range and acceleration
' text entered for the MINI, CSG and 5P cases. ReadyInputFC fills CmbInputFC with the choices that
' fit the current grid row, preselects the entry that matches the cell's text, then shows and
' focuses the combo. The check functions show an exclamation message box and return a nonzero
' Short on the first bad field, or 0 when every field passes. The Language flag picks between
' literal Japanese text and resource strings throughout. d_MarkType, Mode_PGCHIT and MarkType are
' form state that change which choices or limits apply.
Option Strict Off
Option Explicit On 
Imports GARVONO.My.Resources
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	
	'DataGridView Section: InputFC-------------------------------------------------------------------------------------
	
	Private Sub ReadyInputFC()
		' Nothing in this method clears CmbInputFC.Items, so the Add calls below put each row's
		' choices after whatever entries the combo already holds.
		SetInputArea(FGridFC, CmbInputFC)
		
		
		With FGridFC
			
			' For row 3 the method exits before anything is added or shown when d_MarkType is 75,
			' or when it is 74 and Mode_PGCHIT is False.
			If (.CurrentCell.RowIndex = 3) Then
				If d_MarkType = 74 And (Mode_PGCHIT = False) Then
					Exit Sub
				End If
				If d_MarkType = 75 Then
					Exit Sub
				End If
			End If
			
			' Only rows 1, 3, 4, 5 and 16 get a combo; any other row falls through, so the combo
			' is neither filled nor made visible.
			Select Case .CurrentCell.RowIndex
				' Two-choice row: index 0 only when the cell holds exactly the first label, so an
				' empty or unknown cell preselects the second choice.
				Case 1
					If Language Then
						CmbInputFC.Items.Add("使用する")
						CmbInputFC.Items.Add("使用しない")
						If .CurrentCell.Value = "使用する" Then
							CmbInputFC.SelectedIndex = 0
						Else
							CmbInputFC.SelectedIndex = 1
						End If
					Else
						CmbInputFC.Items.Add(str564)
						CmbInputFC.Items.Add(str565)
						If .CurrentCell.Value = str564 Then
							CmbInputFC.SelectedIndex = 0
						Else
							CmbInputFC.SelectedIndex = 1
						End If
					End If
					
					CmbInputFC.Visible = True
					CmbInputFC.Focus()
					
				Case 3
					
					CmbInputFC.Items.Add("Open")
					CmbInputFC.Items.Add("Close")
					If .CurrentCell.Value = "Open" Then
						CmbInputFC.SelectedIndex = 0
					Else
						CmbInputFC.SelectedIndex = 1
					End If
					
					CmbInputFC.Visible = True
					CmbInputFC.Focus()
					
				' Each entry starts with a padded number; the cell holds only that number, which
				' the If chain below maps to an index.
				Case 4
					CmbInputFC.Items.Add("  1 (FC-911)")
					CmbInputFC.Items.Add("  5 (FC-611)")
					CmbInputFC.Items.Add(" 10 (FC-511/514)")
					CmbInputFC.Items.Add(" 50 (FC-411/414)")
					CmbInputFC.Items.Add("100 (FC-111)")
					' The cell text is compared as a string, so "5" selects index 1 and "05" or ""
					' falls to the Else and selects index 0.
					If .CurrentCell.Value = "1" Then
						CmbInputFC.SelectedIndex = 0
					ElseIf .CurrentCell.Value = "5" Then 
						CmbInputFC.SelectedIndex = 1
					ElseIf .CurrentCell.Value = "10" Then 
						CmbInputFC.SelectedIndex = 2
					ElseIf .CurrentCell.Value = "50" Then 
						CmbInputFC.SelectedIndex = 3
					ElseIf .CurrentCell.Value = "100" Then 
						CmbInputFC.SelectedIndex = 4
					Else
						CmbInputFC.SelectedIndex = 0
					End If
					
					CmbInputFC.Visible = True
					CmbInputFC.Focus()
					
				Case 5
					
					' These mark types get four unit choices. Within this branch the Open and
					' non-Open paths add the same items, so row 3 does not change the list here.
					If (d_MarkType = 73 And Mode_PGCHIT = False) OrElse (d_MarkType = 78) Then
						If Language Then
							If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
								CmbInputFC.Items.Add("nm")
								CmbInputFC.Items.Add("μｍ")
								CmbInputFC.Items.Add("mm")
								CmbInputFC.Items.Add("度")

								' If the cell text matches none of the four units, this code sets
								' no SelectedIndex.
								If .CurrentCell.Value = "nm" Then
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = "μｍ" Then 
									CmbInputFC.SelectedIndex = 1
								ElseIf .CurrentCell.Value = "mm" Then 
									CmbInputFC.SelectedIndex = 2
								ElseIf .CurrentCell.Value = "度" Then 
									CmbInputFC.SelectedIndex = 3
								End If
							Else
								CmbInputFC.Items.Add("nm")
								CmbInputFC.Items.Add("μｍ")
								CmbInputFC.Items.Add("mm")
								CmbInputFC.Items.Add("度")

								If .CurrentCell.Value = "nm" Then
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = "μｍ" Then 
									CmbInputFC.SelectedIndex = 1
								ElseIf .CurrentCell.Value = "mm" Then 
									CmbInputFC.SelectedIndex = 2
								ElseIf .CurrentCell.Value = "度" Then 
									CmbInputFC.SelectedIndex = 3
								End If
							End If
						Else
							If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
								CmbInputFC.Items.Add("nm")
								CmbInputFC.Items.Add(str195)
								CmbInputFC.Items.Add("mm")
								CmbInputFC.Items.Add(str590)

								If .CurrentCell.Value = "nm" Then
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = str195 Then
									CmbInputFC.SelectedIndex = 1
								ElseIf .CurrentCell.Value = "Miri" Then
									CmbInputFC.SelectedIndex = 2
								ElseIf .CurrentCell.Value = str590 Then
									CmbInputFC.SelectedIndex = 3
								End If
							Else
								CmbInputFC.Items.Add("nm")
								CmbInputFC.Items.Add(str195)
								CmbInputFC.Items.Add("mm")
								CmbInputFC.Items.Add(str590)

								If .CurrentCell.Value = "nm" Then
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = str195 Then
									CmbInputFC.SelectedIndex = 1
								ElseIf .CurrentCell.Value = "Miri" Then
									CmbInputFC.SelectedIndex = 2
								ElseIf .CurrentCell.Value = str590 Then
									CmbInputFC.SelectedIndex = 3
								End If
							End If
						End If

					Else
						' For other mark types the choices depend on row 3 of the same column:
						' "Open" offers two units, and any other value offers a single preselected
						' unit.
						If Language Then
							If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
								CmbInputFC.Items.Add("nm")
								CmbInputFC.Items.Add("度")

								' A cell holding "パルス" preselects index 0, the same entry as "nm".
								If .CurrentCell.Value = "パルス" Then
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = "nm" Then 
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = "度" Then 
									CmbInputFC.SelectedIndex = 1
								End If
							Else
								CmbInputFC.Items.Add("nm")
								CmbInputFC.SelectedIndex = 0
							End If
						Else
							If .Item(.CurrentCell.ColumnIndex, 3).Value = "Open" Then
								CmbInputFC.Items.Add(str195)
								CmbInputFC.Items.Add(str590)

								' As in the Japanese branch, a cell matching str194 maps to index
								' 0, the same entry as str195.
								If .CurrentCell.Value = str194 Then
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = str195 Then
									CmbInputFC.SelectedIndex = 0
								ElseIf .CurrentCell.Value = str590 Then
									CmbInputFC.SelectedIndex = 1
								End If
							Else
								CmbInputFC.Items.Add(str195)
								CmbInputFC.SelectedIndex = 0
							End If
						End If
					End If

					CmbInputFC.Visible = True
					CmbInputFC.Focus()
					
				' Same pattern as row 1: anything other than the exact first label preselects
				' index 1.
				Case 16
					If Language Then
						CmbInputFC.Items.Add("する")
						CmbInputFC.Items.Add("しない")
						If .CurrentCell.Value = "する" Then
							CmbInputFC.SelectedIndex = 0
						Else
							CmbInputFC.SelectedIndex = 1
						End If
					Else
						CmbInputFC.Items.Add(str568)
						CmbInputFC.Items.Add(str569)
						If .CurrentCell.Value = str568 Then
							CmbInputFC.SelectedIndex = 0
						Else
							CmbInputFC.SelectedIndex = 1
						End If
					End If
					
					CmbInputFC.Visible = True
					CmbInputFC.Focus()
			End Select
		End With
	End Sub
	
	''' <summary>
	''' Returns 1 after showing the allowed range when SpeedVal is not numeric, longer than four
	''' characters, or outside both bands 1–125 and 2000–8000. Otherwise it returns 0.
	''' </summary>
	Private Function CheckSpeed_MINI(ByRef SpeedVal As String) As Short
		Dim CheckSpeed As Short
		Dim Num_Info_Speed As String
		
		CheckSpeed = 0
		If Language Then
			Num_Info_Speed = "速度：1～125または2000～8000"
		Else
			Num_Info_Speed = str562 & " : 1 -> 125 or 2000 -> 8000"
		End If
		
		If IsNumeric(SpeedVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed = 1
			Return CheckSpeed
		End If
		
		' The length test counts characters, so "08000" is rejected here even though its value
		' 8000 would pass the range test.
		If Len(SpeedVal) > 4 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed = 1
			Return CheckSpeed
		End If
		
		' Worked cases: "130" fails because it is above 125 and below 2000, "2000" passes, and "0"
		' fails the lower bound.
		If Val(SpeedVal) < 1 Or (Val(SpeedVal) > 125 And Val(SpeedVal) < 2000) Or Val(SpeedVal) > 8000 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed = 1
			Return CheckSpeed
		End If
		
		CheckSpeed_MINI = CheckSpeed
	End Function
	
	''' <summary>
	''' Returns 1 when the two axis speeds fall in different bands. It classifies each value only
	''' and does not repeat the range checks of CheckSpeed_MINI.
	''' </summary>
	Private Function CheckSpeed_MINI2(ByRef SpeedVal1 As String, ByRef SpeedVal2 As String) As Short
		Dim CheckSpeed As Short
		Dim Num_Info_Speed As String
		Dim achk1 As Short
		Dim achk2 As Short
		
		CheckSpeed = 0
		' Band 1 is 1–125. Every other value, including 0 or a non-numeric string that Val reads
		' as 0, counts as band 2.
		If Val(SpeedVal1) >= 1 And Val(SpeedVal1) <= 125 Then
			achk1 = 1
		Else
			achk1 = 2
		End If
		If Val(SpeedVal2) >= 1 And Val(SpeedVal2) <= 125 Then
			achk2 = 1
		Else
			achk2 = 2
		End If
		
		' Example: 100 and 3000 give bands 1 and 2, so the message is shown and 1 is returned,
		' while 100 and 50 both give band 1 and pass.
		If achk1 <> achk2 Then
			If Language Then
				Num_Info_Speed = "速度：1軸と2軸で同じ範囲（1～125または2000～8000）"
			Else
				Num_Info_Speed = str1005
			End If
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed = 1
			Return CheckSpeed
		End If
		
		CheckSpeed_MINI2 = CheckSpeed
	End Function
	
	''' <summary>
	''' Checks fields in the order range, min, max, min-not-above-max, then rate, and stops at the
	''' first failure. Return codes are 4 for range, 1 for min or a min above max, 2 for max, and 3
	''' for rate.
	''' </summary>
	Private Function CheckSpeed_CSG(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String, ByRef RangeVal As String) As Short
		'Min:Max最大、最小速度
		'Rate:加速時間
		'Range:レンジ(1,2)
		
		Dim Num_Info_Speed As String
		Dim aSpeedMax As Short
		Dim aSpeedMin As Short
		Dim aNumof As Short
		Dim cRange As Short
		
		CheckSpeed_CSG = 0
		If Language Then
			Num_Info_Speed = "レンジ：1,2"
		Else
			Num_Info_Speed = str1006 'レンジ
		End If
		
		If IsNumeric(RangeVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 4
			Exit Function
		End If
		
		If Len(RangeVal) > 2 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 4
			Exit Function
		End If
		
		If Val(RangeVal) < 1 Or Val(RangeVal) > 2 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 4
			Exit Function
		End If
		
		' This conversion is reached only after the range value has passed the numeric, length and
		' 1–2 checks above.
		cRange = CShort(Val(RangeVal))
		
		' Range 1 allows speeds 1–200 of up to 3 characters. Range 2 allows 50–12500 for MarkType
		' 1 or 2 and 50–20000 for MarkType 3, each up to 5 characters.
		If cRange = 1 Then
			aSpeedMin = 1
			aSpeedMax = 200
			aNumof = 3
		ElseIf MarkType = 1 Or MarkType = 2 Then 
			aSpeedMin = 50
			aSpeedMax = 12500
			aNumof = 5
		ElseIf MarkType = 3 Then 
			aSpeedMin = 50
			aSpeedMax = 20000
			aNumof = 5
		End If
		
		If Language Then
			' The message is built from the chosen limits, so for range 2 with MarkType 1 the
			' English text ends in "50 -> 12500".
			Num_Info_Speed = "最小速度：" & aSpeedMin & "～" & aSpeedMax
		Else
			Num_Info_Speed = str553 & " : " & aSpeedMin & " -> " & aSpeedMax
		End If
		
		If IsNumeric(MinVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 1
			Exit Function
		End If
		
		If Len(MinVal) > aNumof Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 1
			Exit Function
		End If
		
		If Val(MinVal) < aSpeedMin Or Val(MinVal) > aSpeedMax Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 1
			Exit Function
		End If
		
		If Language Then
			Num_Info_Speed = "最大速度：" & aSpeedMin & "～" & aSpeedMax
		Else
			Num_Info_Speed = str554 & " : " & aSpeedMin & " -> " & aSpeedMax
		End If
		
		If IsNumeric(MaxVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 2
			Exit Function
		End If
		
		If Len(MaxVal) > aNumof Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 2
			Exit Function
		End If
		
		If Val(MaxVal) < aSpeedMin Or Val(MaxVal) > aSpeedMax Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 2
			Exit Function
		End If
		
		' Runs only after both values pass their own limits. For example, min 300 and max 200
		' return 1, which points back at the minimum field.
		If Val(MaxVal) < Val(MinVal) Then
			If Language Then
				MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(str1007, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			CheckSpeed_CSG = 1
			Exit Function
		End If
		
		If Language Then
			Num_Info_Speed = "加速時間：0～1000"
		Else
			Num_Info_Speed = str555 & " : 0 -> 1000"
		End If
		
		If IsNumeric(RateVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 3
			Exit Function
		End If
		
		If Len(RateVal) > 4 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 3
			Exit Function
		End If
		
		' The acceleration time must be 0–1000 and at most four characters. When it passes, the
		' function ends with the 0 set at the start.
		If Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_CSG = 3
			Exit Function
		End If
		
	End Function
	
	''' <summary>
	''' Same check order and return codes as CheckSpeed_CSG. Range 2 limits do not depend on
	''' MarkType, and the acceleration limit is higher.
	''' </summary>
	Private Function CheckSpeed_5P(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String, ByRef RangeVal As String) As Short
		'Min:Max最大、最小速度
		'Rate:加速時間
		'Range:レンジ(1,2)
		
		Dim Num_Info_Speed As String
		Dim aSpeedMin As Short
		Dim aSpeedMax As Short
		Dim aNumof As Short
		Dim cRange As Short
		
		CheckSpeed_5P = 0
		If Language Then
			Num_Info_Speed = "レンジ：1,2"
		Else
			Num_Info_Speed = str1006 'レンジ
		End If
		
		If IsNumeric(RangeVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 4
			Exit Function
		End If
		
		If Len(RangeVal) > 2 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 4
			Exit Function
		End If
		
		If Val(RangeVal) < 1 Or Val(RangeVal) > 2 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 4
			Exit Function
		End If
		
		cRange = CShort(Val(RangeVal))
		
		' Range 1 allows 1–200 of up to 3 characters. Range 2 allows 50–10000 of up to 5
		' characters.
		If cRange = 1 Then
			aSpeedMin = 1
			aSpeedMax = 200
			aNumof = 3
		Else
			aSpeedMin = 50
			aSpeedMax = 10000
			aNumof = 5
		End If
		
		If Language Then
			Num_Info_Speed = "最小速度：" & aSpeedMin & "～" & aSpeedMax
		Else
			Num_Info_Speed = str553 & " : " & aSpeedMin & " -> " & aSpeedMax
		End If
		
		If IsNumeric(MinVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 1
			Exit Function
		End If
		
		If Len(MinVal) > aNumof Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 1
			Exit Function
		End If
		
		If Val(MinVal) < aSpeedMin Or Val(MinVal) > aSpeedMax Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 1
			Exit Function
		End If
		
		If Language Then
			Num_Info_Speed = "最大速度：" & aSpeedMin & "～" & aSpeedMax
		Else
			Num_Info_Speed = str554 & " : " & aSpeedMin & " -> " & aSpeedMax
		End If
		
		If IsNumeric(MaxVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 2
			Exit Function
		End If
		
		If Len(MaxVal) > aNumof Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 2
			Exit Function
		End If
		
		If Val(MaxVal) < aSpeedMin Or Val(MaxVal) > aSpeedMax Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 2
			Exit Function
		End If
		
		' Example: min 5000 and max 4000 both pass their own checks but return 1 here.
		If Val(MaxVal) < Val(MinVal) Then
			If Language Then
				MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(str1007, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			CheckSpeed_5P = 1
			Exit Function
		End If
		
		' The acceleration time must be 0–5000. With the four-character limit below, "5000" is the
		' longest value that can pass.
		If Language Then
			Num_Info_Speed = "加速時間：0～5000"
		Else
			Num_Info_Speed = str555 & " : 0 -> 5000"
		End If
		
		If IsNumeric(RateVal) = False Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 3
			Exit Function
		End If
		
		If Len(RateVal) > 4 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 3
			Exit Function
		End If
		
		If Val(RateVal) < 0 Or Val(RateVal) > 5000 Then
			MsgBox(Num_Info_Speed, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			CheckSpeed_5P = 3
			Exit Function
		End If
		
	End Function
End Class
