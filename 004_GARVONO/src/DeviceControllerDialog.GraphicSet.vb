' Opens a settings dialog for the graphic axis display of the environment chosen by EnvNum. The
' dialog is seeded from GraphicAxisCtl and from whichever axis grid d_GridType selects. The
' handler first copies three axis entries and the grid, snap, memory and colour settings into the
' dialog. It then copies a connect flag, name and unit for each axis from the grid's columns.
' After the modal dialog closes, the values are written back to GraphicAxisCtl only when the
' dialog's Answer is True, so a cancel leaves the stored settings unchanged.
Partial Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナの生成されたコード "
	''' <summary>
	''' EnvNum and d_GridType must already hold the current environment and grid kind, since they
	''' decide which stored settings and which grid are read.
	''' </summary>
	Private Sub CmdGraphicSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Declared As Object, so every member access on the dialog below is late-bound and a
        ' misspelt member fails only at run time.
        Dim Form1 As Object
        Dim i As Short
        Dim j As Short

        Form1 = New GraphicAxisCtlSettingsForm

        ' The range 0 to 2 gives three Axis, Area and AxisDir entries, and the write-back loop
        ' uses the same range so the two stay matched.
        For i = 0 To 2
            Form1.Axis(i) = GraphicAxisCtl.Axis(EnvNum, i)
            Form1.Area(i) = GraphicAxisCtl.Area(EnvNum, i)
            Form1.AxisDir(i) = GraphicAxisCtl.AxisDir(EnvNum, i)
        Next

        ' Grid, snap, memory and colour settings hold one value per environment and are indexed by
        ' EnvNum alone.
        Form1.Grid = GraphicAxisCtl.Grid(EnvNum)
        Form1.GridInterval = GraphicAxisCtl.GridInterval(EnvNum)
        Form1.Snap = GraphicAxisCtl.Snap(EnvNum)
        Form1.MemoryNum = GraphicAxisCtl.MemoryNum(EnvNum)
        Form1.GridColor = GraphicAxisCtl.GridColor(EnvNum)
        Form1.GridJikuColor = GraphicAxisCtl.GridJikuColor(EnvNum)
        Form1.AreaBackColor = GraphicAxisCtl.AreaBackColor(EnvNum)

        ' Each case reads one grid in which column i describes dialog axis i - 1. A d_GridType
        ' outside 1 to 12 skips the per-axis copy, leaving Connect, AxisName and unit as the new
        ' dialog starts them.
        Select Case d_GridType
            Case 1
                With FGridMINI
                    ' Columns 0 and 1 are skipped. For ColumnCount 5, columns 2, 3 and 4 fill
                    ' dialog indices 1, 2 and 3, so index 0 is never set here.
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        ' Row 1 holds the use state. Either the Japanese literal or resource
                        ' str564 counts as connected, so the check works whichever language filled
                        ' the grid. Any other value, including an empty cell, gives False.
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        ' Row 2 gives the axis name and row 4 the unit for this grid layout.
                        Form1.AxisName(j) = .Item(i, 2).Value
                        Form1.unit(j) = .Item(i, 4).Value
                    Next
                End With
            ' Grid types 2 and 6 share one grid and one row layout.
            Case 2, 6
                With FGridCSG
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        Form1.unit(j) = .Item(i, 4).Value
                    Next
                End With
            Case 3
                With FGrid102
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        Form1.unit(j) = .Item(i, 4).Value
                    Next
                End With
            Case 4
                With FGrid2XX
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        Form1.unit(j) = .Item(i, 4).Value
                    Next
                End With
            Case 5
                With FGridMS
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        ' This grid keeps the unit in row 5 instead of row 4.
                        Form1.unit(j) = .Item(i, 5).Value
                    Next
                End With
            ' Type 7 reads the same grid and rows as type 4.
            Case 7
                With FGrid2XX
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        Form1.unit(j) = .Item(i, 4).Value
                    Next
                End With
            Case 8
                With FGridOMEC
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        Form1.unit(j) = .Item(i, 4).Value
                    Next
                End With
            Case 9
                With FGridPKA
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        Form1.unit(j) = .Item(i, 4).Value
                    Next
                End With
            Case 10
                With FGridECC
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value


                        ' Language selects which set of row-3 type labels to expect, and the unit
                        ' is derived from that label rather than read from a unit row. For
                        ' example, an English label of Rotator gives milli degree. A label that
                        ' matches no case leaves unit(j) unchanged.
                        If Language Then
                            Select Case .Item(i, 3).Value
                                Case "なし"
                                    Form1.unit(j) = ""
                                Case "ﾎﾟｼﾞｼｮﾅｰ"
                                    Form1.unit(j) = "μm"
                                Case "ﾛｰﾃｰﾀｰ"
                                    Form1.unit(j) = "m°"
                                Case "ｺﾞﾆｵﾒｰﾀ"
                                    Form1.unit(j) = "m°"
                            End Select
                        Else
                            Select Case .Item(i, 3).Value
                                Case "None"
                                    Form1.unit(j) = ""
                                Case "Positioner"
                                    Form1.unit(j) = "um"
                                Case "Rotator"
                                    Form1.unit(j) = "milli degree"
                                Case "Goniometer"
                                    Form1.unit(j) = "milli degree"
                            End Select
                        End If
                    Next
                End With
            Case 11
                With FGridRMC
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        ' Units here come from EnvController rather than from the grid. Because i
                        ' - 1 equals j, grid column 2 reads EnvController.unit(EnvNum, 1).
                        Form1.unit(j) = EnvController.unit(EnvNum, i - 1)
                    Next
                End With
            Case 12
                With FGridFC
                    For i = 2 To .ColumnCount - 1
                        j = i - 1
                        If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then '"Use it"
                            Form1.Connect(j) = True
                        Else
                            Form1.Connect(j) = False
                        End If
                        Form1.AxisName(j) = .Item(i, 2).Value
                        ' As in type 5, row 5 holds the unit here.
                        Form1.unit(j) = .Item(i, 5).Value
                    Next
                End With


        End Select


        ' Execution waits here until the modal dialog closes, so Answer and the edited values are
        ' read only after the user has finished.
        Form1.ShowDialog()


        ' Only an Answer of True commits the changes, and otherwise every edit made in the dialog
        ' is dropped. Connect, AxisName and unit are not copied back here.
        If Form1.Answer = True Then

            For i = 0 To 2
                GraphicAxisCtl.Axis(EnvNum, i) = Form1.Axis(i)
                GraphicAxisCtl.Area(EnvNum, i) = Form1.Area(i)
                GraphicAxisCtl.AxisDir(EnvNum, i) = Form1.AxisDir(i)
            Next

            GraphicAxisCtl.Grid(EnvNum) = Form1.Grid
            GraphicAxisCtl.GridInterval(EnvNum) = Form1.GridInterval
            GraphicAxisCtl.Snap(EnvNum) = Form1.Snap
            GraphicAxisCtl.MemoryNum(EnvNum) = Form1.MemoryNum
            GraphicAxisCtl.GridColor(EnvNum) = Form1.GridColor
            GraphicAxisCtl.GridJikuColor(EnvNum) = Form1.GridJikuColor
            GraphicAxisCtl.AreaBackColor(EnvNum) = Form1.AreaBackColor

        End If
        ' Disposed only after the settings have been read out of Form1 above, since they are taken
        ' from its properties.
        Form1.Dispose()
        Form1 = Nothing
    End Sub
#End Region

End Class
