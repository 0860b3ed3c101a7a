' Lets drop-down editors write into three settings grids (ECC, RMC and FC). Each pair of handlers
' has the same steps. When a combo's selection changes, its text goes into the grid's current
' cell. A choice in row 1 either locks that column in red or unlocks it in black.
' SetNotUseProperty is then run on the same grid, the combo is hidden and focus goes back to the
' grid. A combo is also hidden when it loses focus, so an editor never stays visible without a
' change being applied.
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

#Region "ComboBox EVENTS"

    ''' <summary>
    ''' The grid's current cell, not the sender, decides where the value lands, so the combo must
    ''' have been opened over the intended cell. InputRow is filled but never read, because the
    ''' Select uses the cell address directly.
    ''' </summary>
    Private Sub CmbInputECC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler
        Dim i As Short
        Dim InputRow As Short
        Dim InputCol As Short
        With FGridECC
            InputRow = .CurrentCellAddress.Y ' Active Row of Selected Cell
            InputCol = .CurrentCellAddress.X ' Active Col of Selected Cell

            ' Every row gets the combo's text first. Row-specific handling below then adds to
            ' this.
            .CurrentCell.Value = CmbInputECC.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    ' Selection index 1 in row 1 marks the column as switched off. For example,
                    ' with column 3 and RowCount 6, cells 1 to 5 turn red. Row 0 is not
                    ' recoloured, because the loop starts at 1.
                    If CmbInputECC.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(InputCol, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                        Next
                        .Columns(InputCol).ReadOnly = True
                        ' Row 1 is unlocked again after the whole column is locked, so the user
                        ' can still pick another option to re-enable the column.
                        FGridECC.Item(InputCol, 1).ReadOnly = False
                    Else
                        ' Any other choice restores black text and lifts the column lock, which
                        ' undoes the index 1 branch.
                        For i = 1 To .RowCount - 1
                            .Item(InputCol, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
                        Next
                        .Columns(InputCol).ReadOnly = False
                    End If
            End Select
        End With

        ' This runs after the cell value and the lock state are set, so it sees the new state of
        ' the grid.
        SetNotUseProperty(FGridECC)
        CmbInputECC.Visible = False
        FGridECC.Focus()
        Exit Sub

' If any step fails, the combo is neither hidden nor is focus returned. Only a critical message
' with the form title, error number and description is shown.
ErrorHandler:
        MsgBox("[" & Me.Text & " CmbInputECC_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub

    ''' <summary>
    ''' Hiding on Leave means an editor abandoned without a selection disappears without writing
    ''' anything.
    ''' </summary>
    Private Sub CmbInputECC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CmbInputECC.Visible = False
    End Sub

    ''' <summary>
    ''' This is the same logic as the ECC handler, applied to FGridRMC and CmbInputRMC.
    ''' </summary>
    Private Sub CmbInputRMC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler
        Dim i As Short
        Dim InputRow As Short
        Dim InputCol As Short

        With FGridRMC
            InputRow = .CurrentCellAddress.Y ' Active Row of Selected Cell
            InputCol = .CurrentCellAddress.X ' Active Col of Selected Cell

            .CurrentCell.Value = CmbInputRMC.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInputRMC.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(InputCol, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                        Next
                        .Columns(InputCol).ReadOnly = True
                        FGridRMC.Item(InputCol, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(InputCol, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
                        Next
                        .Columns(InputCol).ReadOnly = False
                    End If
            End Select
        End With

        SetNotUseProperty(FGridRMC)
        CmbInputRMC.Visible = False
        FGridRMC.Focus()
        Exit Sub

ErrorHandler:
        MsgBox("[" & Me.Text & " CmbInputRMC_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub

    Private Sub CmbInputRMC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CmbInputRMC.Visible = False
    End Sub

    ''' <summary>
    ''' This is the same row 1 lock logic as the other grids, plus extra handling for row 4 of
    ''' FGridFC.
    ''' </summary>
    Private Sub CmbInputFC_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrorHandler
        Dim i As Short
        Dim InputRow As Short
        Dim InputCol As Short

        With FGridFC
            InputRow = .CurrentCellAddress.Y ' Active Row of Selected Cell
            InputCol = .CurrentCellAddress.X ' Active Col of Selected Cell

            .CurrentCell.Value = CmbInputFC.Text
            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInputFC.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(InputCol, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
                        Next
                        .Columns(InputCol).ReadOnly = True

                        FGridFC.Item(InputCol, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(InputCol, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
                        Next
                        .Columns(InputCol).ReadOnly = False
                    End If
                Case 3
                Case 4
                    ' In row 4 the text just stored is replaced by a number mapped from the
                    ' selection index: 0→"1", 1→"5", 2→"10", 3→"50", 4→"100". Any other index,
                    ' including -1 for no selection, falls back to "1".
                    If CmbInputFC.SelectedIndex = 0 Then
                        .Item(InputCol, 4).Value = "1"
                    ElseIf CmbInputFC.SelectedIndex = 1 Then
                        .Item(InputCol, 4).Value = "5"
                    ElseIf CmbInputFC.SelectedIndex = 2 Then
                        .Item(InputCol, 4).Value = "10"
                    ElseIf CmbInputFC.SelectedIndex = 3 Then
                        .Item(InputCol, 4).Value = "50"
                    ElseIf CmbInputFC.SelectedIndex = 4 Then
                        .Item(InputCol, 4).Value = "100"
                    Else
                        .Item(InputCol, 4).Value = "1"
                    End If
                Case 5
                    If .Item(InputCol, 5).Value = "nm" Or .Item(InputCol, 5).Value = "Nano" Then
                    ElseIf .Item(InputCol, 5).Value = "μｍ" Or .Item(InputCol, 5).Value = My.Resources.str195 Then
                    ElseIf .Item(InputCol, 5).Value = "mm" Or .Item(InputCol, 5).Value = "Miri" Then
                    ElseIf .Item(InputCol, 5).Value = "度" Or .Item(InputCol, 5).Value = "Degree" Then
                    End If
            End Select

        End With

        SetNotUseProperty(FGridFC)
        CmbInputFC.Visible = False
        FGridFC.Focus()
        Exit Sub
ErrorHandler:
        MsgBox("[" & Me.Text & " CmbInputFC_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub

    ''' <summary>
    ''' This hides the FC editor when focus moves away, matching the ECC and RMC Leave handlers.
    ''' </summary>
    Private Sub CmbInputFC_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        CmbInputFC.Visible = False
    End Sub

#End Region
End Class
