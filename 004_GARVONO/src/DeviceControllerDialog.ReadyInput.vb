' Fills per-axis setting grids for display and prepares an in-place combo box editor over the
' selected grid cell. DispFGridRMC and DispFGridFC write one axis per column, starting at column 2
' for axis 1, with a fixed row for each setting. They use Japanese literals when Language is True
' and resource strings otherwise. ReadyInput picks a grid-specific routine from d_GridType. Each
' routine first calls SetInputArea to lay its combo box over the current cell and empty it, then
' adds the choices for the cell's row, preselects the one matching the cell text, and shows and
' focuses the box.
Partial Friend Class DeviceControllerDialog
	Inherits Form

	Private Sub DispFGridRMC()
		
		With FGridRMC
			Dim I As Short
			Dim J As Short
			For I = 2 To .ColumnCount - 1
				J = I - 1
				' Row 1 reads the class's default indexed property Me(J) as the use flag. When
				' Language is True it writes "使用する" or "使用しない" ('use' or 'not use'); otherwise it
				' writes str564 or str565. The ReadyInput routines compare cell text against these
				' same strings, so changing only one side makes the editor always preselect the
				' second item.
				If Language Then
					If Me(J) Then
						.Item(I, 1).Value = "使用する"
					Else
						.Item(I, 1).Value = "使用しない"
					End If
				Else
					If Me(J) Then
						.Item(I, 1).Value = My.Resources.str564
					Else
						.Item(I, 1).Value = My.Resources.str565
					End If
				End If
				.Item(I, 2).Value = Me.AxisName(J)
				.Item(I, 3).Value = Me.Speed1(J)
				.Item(I, 4).Value = Me.Speed2(J)
				.Item(I, 5).Value = Me.Speed3(J)
				.Item(I, 6).Value = Me.Speed4(J)
				.Item(I, 7).Value = Me.MaxSpeed(J)
				.Item(I, 8).Value = Me.Pitch(J)
				.Item(I, 9).Value = Me.Dist(J)
				.Item(I, 10).Value = Me.Turn(J)
				' Row 11 shows SetPos as "する"/"しない" or as str568/str569, the same pairs the
				' ReadyInput routines offer for their position rows.
				If Language Then
					If Me.SetPos(J) Then
						.Item(I, 11).Value = "する"
					Else
						.Item(I, 11).Value = "しない"
					End If
				Else
					If Me.SetPos(J) Then
						.Item(I, 11).Value = My.Resources.str568
					Else
						.Item(I, 11).Value = My.Resources.str569
					End If
				End If
				
			Next 
			' Runs after every column is written, so both helpers see the finished grid rather
			' than a half-filled one.
			RedAtNotUse(FGridRMC)
			SetNotUseProperty(FGridRMC)
			' Starts on column 2, row 2, the axis name of the first axis column.
			.CurrentCell = .Item(2, 2)
		End With
	End Sub
	
	''' <summary>
	''' Same column-to-axis layout as DispFGridRMC but with 16 rows: LsLev moves into row 3,
	''' FC911_Type and unit take rows 4 and 5, the speeds shift to rows 6 to 9, and RateSpeed is
	''' added in row 12.
	''' </summary>
	Private Sub DispFGridFC()
		Dim I As Short
		Dim J As Short
		
		With FGridFC
			For I = 2 To .ColumnCount - 1
				J = I - 1
				If Language Then
					If Me(J) Then
						.Item(I, 1).Value = "使用する"
					Else
						.Item(I, 1).Value = "使用しない"
					End If
				Else
					If Me(J) Then
						.Item(I, 1).Value = My.Resources.str564
					Else
						.Item(I, 1).Value = My.Resources.str565
					End If
				End If
				.Item(I, 2).Value = Me.AxisName(J)
				' Unlike the other flag rows, LsLev is written as the fixed English text "Open" or
				' "Close" whatever Language is.
				If Me.LsLev(J) Then
					.Item(I, 3).Value = "Open"
				Else
					.Item(I, 3).Value = "Close"
				End If
				.Item(I, 4).Value = Me.FC911_Type(J)
				.Item(I, 5).Value = Me.unit(J)
				.Item(I, 6).Value = Me.Speed1(J)
				.Item(I, 7).Value = Me.Speed2(J)
				.Item(I, 8).Value = Me.Speed3(J)
				.Item(I, 9).Value = Me.Speed4(J)
				' Row 10 is always written blank; it and row 3 are greyed for each column at the
				' end of the loop body.
				.Item(I, 10).Value = ""
				.Item(I, 11).Value = Me.MaxSpeed(J)
				.Item(I, 12).Value = Me.RateSpeed(J)
				.Item(I, 13).Value = Me.Pitch(J)
				.Item(I, 14).Value = Me.Dist(J)
				.Item(I, 15).Value = Me.Turn(J)
				If Language Then
					If Me.SetPos(J) Then
						.Item(I, 16).Value = "する"
					Else
						.Item(I, 16).Value = "しない"
					End If
				Else
					If Me.SetPos(J) Then
						.Item(I, 16).Value = My.Resources.str568
					Else
						.Item(I, 16).Value = My.Resources.str569
					End If
				End If
				.Item(I, 10).Style.BackColor = Color.LightGray
				.Item(I, 3).Style.BackColor = Color.LightGray
			Next 
			RedAtNotUse(FGridFC)
			SetNotUseProperty(FGridFC)
			.CurrentCell = .Item(2, 2)
		End With
	End Sub
	
	''' <summary>
	''' Dispatches on d_GridType: 2 and 6 share the CSG editor, and 4 chooses between the Bio and
	''' 2XX editors from Check_Bio_Dev(MarkType). Any value without a Case does nothing, leaving the
	''' combo boxes as they were.
	''' </summary>
	Private Sub ReadyInput(ByRef WkKeyAscii As Short)
		Select Case d_GridType
            Case 1
                ReadyInputMINI()
            Case 2, 6
                ReadyInputCSG()
			Case 3
				ReadyInput102()
            Case 4
                If Check_Bio_Dev((MarkType)) Then
                    ReadyInputBio()
                Else
                    ReadyInput2XX()
                End If
            Case 5
                ReadyInputMS()
			Case 8
				ReadyInputOMEC
			Case 12
				ReadyInputFC
        End Select
	End Sub
	
	
	''' <summary>
	''' Lays the combo box over Grid's current cell, in coordinates of Grid's container, and empties
	''' it. The Y position assumes every row shown has the current cell's height.
	''' </summary>
	Private Sub SetInputArea(ByRef Grid As DataGridView, ByRef Cmb As ComboBox)
		Dim I As Integer
		Dim RowNo As Integer
		Dim YoffSet As Integer
		With Grid
			'-----< Y-Position >-----
			RowNo = .CurrentCell.RowIndex - .FirstDisplayedScrollingRowIndex - 1
			YoffSet = .CurrentCell.Size.Height * RowNo
			YoffSet = YoffSet + .Top + .ColumnHeadersHeight
			YoffSet = YoffSet + 3
			Cmb.Top = YoffSet
			'-----< X-Position >-----
			Cmb.Left = .Left + .Columns(0).Width + .Columns(1).Width
			For I = 2 To .CurrentCell.ColumnIndex - 1
				Cmb.Left = Cmb.Left + .Columns(I).Width
			Next 
			Cmb.Left = Cmb.Left + 2
			'-----< Width Height >-----
			Cmb.Width = .CurrentCell.Size.Width - 2
			Cmb.Height = .CurrentCell.Size.Height + 2
		End With
		' Clearing here is what lets each ReadyInput routine add its items without stacking them
		' on the previous cell's choices; rows with no Case in those routines are left with an
		' empty list.
		Cmb.Items.Clear()
	End Sub
	
	''' <summary>
	''' Handles rows 1, 4 and 13 of FGridMINI. Row 3 and every other row get the positioned, emptied
	''' box but no items, and this routine makes no Visible or Focus call for them.
	''' </summary>
	Private Sub ReadyInputMINI()
		Call SetInputArea(FGridMINI, CmbInputMINI)
		With FGridMINI
			Select Case .CurrentCell.RowIndex
				Case 1
					If Language Then
						CmbInputMINI.Items.Add("使用する")
						CmbInputMINI.Items.Add("使用しない")
						' Only an exact match with the first item selects index 0; any other text,
						' including an empty cell, selects the second item.
						If .CurrentCell.Value = "使用する" Then
							CmbInputMINI.SelectedIndex = 0
						Else
							CmbInputMINI.SelectedIndex = 1
						End If
					Else
						CmbInputMINI.Items.Add(My.Resources.str564)
						CmbInputMINI.Items.Add(My.Resources.str565)
						If .CurrentCell.Value = My.Resources.str564 Then
							CmbInputMINI.SelectedIndex = 0
						Else
							CmbInputMINI.SelectedIndex = 1
						End If
					End If
					CmbInputMINI.Visible = True
					CmbInputMINI.Focus()
				Case 3
				Case 4
					' Row 4 offers pulse or micrometre ("パルス"/"μｍ" or str194/str195) as the unit.
					If Language Then
						CmbInputMINI.Items.Add("パルス")
						CmbInputMINI.Items.Add("μｍ")
						If .CurrentCell.Value = "パルス" Then
							CmbInputMINI.SelectedIndex = 0
						Else
							CmbInputMINI.SelectedIndex = 1
						End If
					Else
						CmbInputMINI.Items.Add(My.Resources.str194)
						CmbInputMINI.Items.Add(My.Resources.str195)
						If .CurrentCell.Value = My.Resources.str194 Then
							CmbInputMINI.SelectedIndex = 0
						Else
							CmbInputMINI.SelectedIndex = 1
						End If
					End If
					CmbInputMINI.Visible = True
					CmbInputMINI.Focus()
				Case 13
					If Language Then
						CmbInputMINI.Items.Add("する")
						CmbInputMINI.Items.Add("しない")
						If .CurrentCell.Value = "する" Then
							CmbInputMINI.SelectedIndex = 0
						Else
							CmbInputMINI.SelectedIndex = 1
						End If
					Else
						CmbInputMINI.Items.Add(My.Resources.str568)
						CmbInputMINI.Items.Add(My.Resources.str569)
						If .CurrentCell.Value = My.Resources.str568 Then
							CmbInputMINI.SelectedIndex = 0
						Else
							CmbInputMINI.SelectedIndex = 1
						End If
					End If
					CmbInputMINI.Visible = True
					CmbInputMINI.Focus()
			End Select
		End With
	End Sub
	
	''' <summary>
	''' Editor for FGridCSG; rows 1, 4, 5 and 17 get choices. Row 4 offers three units, and row 5
	''' offers forward or reverse ("正転"/"反転" or str566/str567).
	''' </summary>
	Private Sub ReadyInputCSG()
		Call SetInputArea(FGridCSG, CmbInputCSG)
		With FGridCSG
			Select Case .CurrentCell.RowIndex
				Case 1
					If Language Then
						CmbInputCSG.Items.Add("使用する")
						CmbInputCSG.Items.Add("使用しない")
						If .CurrentCell.Value = "使用する" Then
							CmbInputCSG.SelectedIndex = 0
						Else
							CmbInputCSG.SelectedIndex = 1
						End If
					Else
						CmbInputCSG.Items.Add(My.Resources.str564)
						CmbInputCSG.Items.Add(My.Resources.str565)
						If .CurrentCell.Value = My.Resources.str564 Then
							CmbInputCSG.SelectedIndex = 0
						Else
							CmbInputCSG.SelectedIndex = 1
						End If
					End If
					CmbInputCSG.Visible = True
					CmbInputCSG.Focus()
				Case 4
					If Language Then
						CmbInputCSG.Items.Add("パルス")
						CmbInputCSG.Items.Add("μｍ")
						CmbInputCSG.Items.Add("度")
						' A cell matching neither pulse nor micrometre falls through to the third
						' item, degrees, so blank or unknown text is preselected as degrees.
						If .CurrentCell.Value = "パルス" Then
							CmbInputCSG.SelectedIndex = 0
						ElseIf .CurrentCell.Value = "μｍ" Then 
							CmbInputCSG.SelectedIndex = 1
						Else
							CmbInputCSG.SelectedIndex = 2
						End If
					Else
						CmbInputCSG.Items.Add(My.Resources.str194)
						CmbInputCSG.Items.Add(My.Resources.str195)
						CmbInputCSG.Items.Add(My.Resources.str590)
						If .CurrentCell.Value = My.Resources.str194 Then
							CmbInputCSG.SelectedIndex = 0
						ElseIf .CurrentCell.Value = My.Resources.str195 Then 
							CmbInputCSG.SelectedIndex = 1
						Else
							CmbInputCSG.SelectedIndex = 2
						End If
					End If
					CmbInputCSG.Visible = True
					CmbInputCSG.Focus()
				Case 5
					If Language Then
						CmbInputCSG.Items.Add("正転")
						CmbInputCSG.Items.Add("反転")
						If .CurrentCell.Value = "正転" Then
							CmbInputCSG.SelectedIndex = 0
						Else
							CmbInputCSG.SelectedIndex = 1
						End If
					Else
						CmbInputCSG.Items.Add(My.Resources.str566)
						CmbInputCSG.Items.Add(My.Resources.str567)
						If .CurrentCell.Value = My.Resources.str566 Then
							CmbInputCSG.SelectedIndex = 0
						Else
							CmbInputCSG.SelectedIndex = 1
						End If
					End If
					CmbInputCSG.Visible = True
					CmbInputCSG.Focus()
				Case 17
					If Language Then
						CmbInputCSG.Items.Add("する")
						CmbInputCSG.Items.Add("しない")
						If .CurrentCell.Value = "する" Then
							CmbInputCSG.SelectedIndex = 0
						Else
							CmbInputCSG.SelectedIndex = 1
						End If
					Else
						CmbInputCSG.Items.Add(My.Resources.str568)
						CmbInputCSG.Items.Add(My.Resources.str569)
						If .CurrentCell.Value = My.Resources.str568 Then
							CmbInputCSG.SelectedIndex = 0
						Else
							CmbInputCSG.SelectedIndex = 1
						End If
					End If
					CmbInputCSG.Visible = True
					CmbInputCSG.Focus()
			End Select
		End With
	End Sub
	
	''' <summary>
	''' Same pattern for FGrid102, with rows 1, 3, 4, 5 and 16. Row 3 depends on the unit shown in
	''' row 4 of the same column.
	''' </summary>
	Private Sub ReadyInput102()
		Call SetInputArea(FGrid102, CmbInput102)
		With FGrid102
			Select Case .CurrentCell.RowIndex
				Case 1
					If Language Then
						CmbInput102.Items.Add("使用する")
						CmbInput102.Items.Add("使用しない")
						If .CurrentCell.Value = "使用する" Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					Else
						CmbInput102.Items.Add(My.Resources.str564)
						CmbInput102.Items.Add(My.Resources.str565)
						If .CurrentCell.Value = My.Resources.str564 Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					End If
					CmbInput102.Visible = True
					CmbInput102.Focus()
				Case 3
					' Row 3 offers step values only when row 4 of the current column holds the
					' micrometre text in either language. Otherwise the list stays empty and this
					' routine does not show the box.
					If .Item(.CurrentCell.ColumnIndex, 4).Value = "μｍ" Or .Item(.CurrentCell.ColumnIndex, 4).Value = My.Resources.str195 Then
						CmbInput102.Items.Add("0.5")
						CmbInput102.Items.Add("1")
						CmbInput102.Items.Add("2")
                        ' Cell text is compared with CStr of each number, so a cell holding "2"
                        ' selects index 2. Unmatched text, such as "0.25" or a blank cell, selects
                        ' the first item, 0.5.
                        Select Case .CurrentCell.Value
                            Case CStr(0.5)
                                CmbInput102.SelectedIndex = 0
                            Case CStr(1)
                                CmbInput102.SelectedIndex = 1
                            Case CStr(2)
                                CmbInput102.SelectedIndex = 2
                            Case Else
                                CmbInput102.SelectedIndex = 0
                        End Select
                        CmbInput102.Visible = True
                        CmbInput102.Focus()
                    End If
                Case 4
					If Language Then
						CmbInput102.Items.Add("パルス")
						CmbInput102.Items.Add("μｍ")
						If .CurrentCell.Value = "パルス" Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					Else
						CmbInput102.Items.Add(My.Resources.str194)
						CmbInput102.Items.Add(My.Resources.str195)
						If .CurrentCell.Value = My.Resources.str194 Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					End If
					CmbInput102.Visible = True
					CmbInput102.Focus()
				Case 5
					If Language Then
						CmbInput102.Items.Add("正転")
						CmbInput102.Items.Add("反転")
						If .CurrentCell.Value = "正転" Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					Else
						CmbInput102.Items.Add(My.Resources.str566)
						CmbInput102.Items.Add(My.Resources.str567)
						If .CurrentCell.Value = My.Resources.str566 Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					End If
					CmbInput102.Visible = True
					CmbInput102.Focus()
				Case 16
					If Language Then
						CmbInput102.Items.Add("する")
						CmbInput102.Items.Add("しない")
						If .CurrentCell.Value = "する" Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					Else
						CmbInput102.Items.Add(My.Resources.str568)
						CmbInput102.Items.Add(My.Resources.str569)
						If .CurrentCell.Value = My.Resources.str568 Then
							CmbInput102.SelectedIndex = 0
						Else
							CmbInput102.SelectedIndex = 1
						End If
					End If
					CmbInput102.Visible = True
					CmbInput102.Focus()
			End Select
		End With
	End Sub
	
	''' <summary>
	''' Editor for FGrid2XX when Check_Bio_Dev rejects MarkType. It handles rows 1, 4 and 15, and
	''' its row 4 offers pulse, micrometre and degrees with the same fall-through to degrees as the
	''' CSG editor.
	''' </summary>
	Private Sub ReadyInput2XX()
		Call SetInputArea(FGrid2XX, CmbInput2XX)
		With FGrid2XX
			Select Case .CurrentCell.RowIndex
				Case 1
					If Language Then
						CmbInput2XX.Items.Add("使用する")
						CmbInput2XX.Items.Add("使用しない")
						If .CurrentCell.Value = "使用する" Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					Else
						CmbInput2XX.Items.Add(My.Resources.str564)
						CmbInput2XX.Items.Add(My.Resources.str565)
						If .CurrentCell.Value = My.Resources.str564 Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					End If
					CmbInput2XX.Visible = True
					CmbInput2XX.Focus()
				Case 4
					If Language Then
						CmbInput2XX.Items.Add("パルス")
						CmbInput2XX.Items.Add("μｍ")
						CmbInput2XX.Items.Add("度")
						If .CurrentCell.Value = "パルス" Then
							CmbInput2XX.SelectedIndex = 0
						ElseIf .CurrentCell.Value = "μｍ" Then 
							CmbInput2XX.SelectedIndex = 1
						Else
							CmbInput2XX.SelectedIndex = 2
						End If
					Else
						CmbInput2XX.Items.Add(My.Resources.str194)
						CmbInput2XX.Items.Add(My.Resources.str195)
						CmbInput2XX.Items.Add(My.Resources.str590)
						If .CurrentCell.Value = My.Resources.str194 Then
							CmbInput2XX.SelectedIndex = 0
						ElseIf .CurrentCell.Value = My.Resources.str195 Then 
							CmbInput2XX.SelectedIndex = 1
						Else
							CmbInput2XX.SelectedIndex = 2
						End If
					End If
					CmbInput2XX.Visible = True
					CmbInput2XX.Focus()
				Case 15
					If Language Then
						CmbInput2XX.Items.Add("する")
						CmbInput2XX.Items.Add("しない")
						If .CurrentCell.Value = "する" Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					Else
						CmbInput2XX.Items.Add(My.Resources.str568)
						CmbInput2XX.Items.Add(My.Resources.str569)
						If .CurrentCell.Value = My.Resources.str568 Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					End If
					CmbInput2XX.Visible = True
					CmbInput2XX.Focus()
			End Select
		End With
	End Sub
	
	''' <summary>
	''' Shares FGrid2XX and CmbInput2XX with ReadyInput2XX and keeps rows 1 and 15 the same. Row 4
	''' offers mm or micrometre instead, and rows 3 and 9 are explicitly given no choice list.
	''' </summary>
	Private Sub ReadyInputBio()
		Call SetInputArea(FGrid2XX, CmbInput2XX)
		With FGrid2XX
			Select Case .CurrentCell.RowIndex
				Case 1
					If Language Then
						CmbInput2XX.Items.Add("使用する")
						CmbInput2XX.Items.Add("使用しない")
						If .CurrentCell.Value = "使用する" Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					Else
						CmbInput2XX.Items.Add(My.Resources.str564)
						CmbInput2XX.Items.Add(My.Resources.str565)
						If .CurrentCell.Value = My.Resources.str564 Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					End If
					CmbInput2XX.Visible = True
					CmbInput2XX.Focus()
				Case 3
				Case 4
					If Language Then
						' "mm" is the same literal in both languages, so the preselection compares
						' against "mm" either way; any other text selects micrometre.
						CmbInput2XX.Items.Add("mm")
						CmbInput2XX.Items.Add("μｍ")
						If .CurrentCell.Value = "mm" Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					Else
						CmbInput2XX.Items.Add("mm")
						CmbInput2XX.Items.Add(My.Resources.str195)
						If .CurrentCell.Value = "mm" Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					End If
					CmbInput2XX.Visible = True
					CmbInput2XX.Focus()
				Case 9
				Case 15
					If Language Then
						CmbInput2XX.Items.Add("する")
						CmbInput2XX.Items.Add("しない")
						If .CurrentCell.Value = "する" Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					Else
						CmbInput2XX.Items.Add(My.Resources.str568)
						CmbInput2XX.Items.Add(My.Resources.str569)
						If .CurrentCell.Value = My.Resources.str568 Then
							CmbInput2XX.SelectedIndex = 0
						Else
							CmbInput2XX.SelectedIndex = 1
						End If
					End If
					CmbInput2XX.Visible = True
					CmbInput2XX.Focus()
			End Select
		End With
	End Sub

End Class
