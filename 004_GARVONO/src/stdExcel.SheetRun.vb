' Runs a script kept in worksheet cells, one cell at a time, with the current position held in Rw
' and Cl. In run mode a loop reads each cell's text into CellStr and passes it to Exl_ProgramRun;
' step mode does the same but waits for StepRunForm to set StepRunType first. Exl_ProgramRun picks
' a handler from the text's prefix, then Exl_ProgramRun_Sub moves to the next cell and uses
' LoopTbl and NowLoopLevel to jump back to the start of an active loop. Blank cells go to
' Exl_BlankProc or Exl_BlankLoopProc, which act on SpaceCell_Flg and Dir_Flg. Any step can clear
' the shared StartFlg, and every caller checks it to end the run.
Option Strict Off
Option Explicit On
Partial Module stdExcel
#Region "コンソール実行"
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'ZN[g	
    'IN:   
    'OUT:  ʏ폜
    'READ: Ȃ
    '
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function Exl_StartSheetRun(ByRef InstNo As Short) As Boolean

        ' Any error not covered by the later Resume Next jumps to ErrEnd, which reports through
        ' Exl_Error_SGTERM and returns False.
        On Error GoTo ErrEnd
        Exl_StartSheetRun = True
        xlApp.Visible = True
        CancelDialog.All_Stop = True
        CancelDialog.TopMost = True
        ' The dialog is shown modeless and kept on top, and the DoEvents in the loop keeps it
        ' responsive while cells run. The loop ends only when StartFlg is cleared or
        ' Exl_ProgramRun fails.
        CancelDialog.Show()
        While StartFlg
            System.Windows.Forms.Application.DoEvents()
            ' The current cell is marked with True before it runs and unmarked with False
            ' afterwards, so only the active cell stays marked.
            Exl_CurPosColor(True)
            ' Failures while activating the workbook, selecting the cell or reading its value are
            ' ignored until the handler is restored before the cell runs.
            On Error Resume Next
            xlApp.workbooks(WkInBookName).Activate()
            Call xlInstObj.Activate()
            ' The Then branch is empty, so the cell is selected on the sheet only when text does
            ' not come from the cell table.
            If RunCellTblFlg Then
            Else
                xlInstObj.cells(Rw, Cl).Select()
            End If
            Dim sBuf As String = ""
            If RunCellTblFlg Then
                ' Text from the cell table is used first. The sheet value is read instead whenever
                ' GetCellTbl does not return True for this position.
                If GetCellTbl(Rw, Cl, sBuf) = True Then
                    CellStr = sBuf
                Else
                    CellStr = xlInstObj.cells(Rw, Cl).value
                End If
            Else
                CellStr = xlInstObj.cells(Rw, Cl).value
            End If

            On Error GoTo ErrEnd
            ' On failure the loop ends and False is returned. Exl_ProgramRun has already reported
            ' its own errors, so nothing more is reported here.
            If Exl_ProgramRun(InstNo) = False Then
                StartFlg = False
                Exl_StartSheetRun = False
                Exit While
            End If
            Exl_CurPosColor(False)

        End While
        Exl_CurPosColor(False)
        CancelDialog.Close()
        ' The function returns before the ErrEnd label, so the error report runs only after a real
        ' error.
        Return Exl_StartSheetRun
ErrEnd:
        Call Exl_Error_SGTERM("[Exl_StartSheetRun]" & vbNewLine & Err.Number & " " & Err.Description)
        Return False
    End Function
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'Zi[g	
    'IN:   
    'OUT:  ʏ폜
    'READ: Ȃ
    '
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function Exl_StartSheetStep(ByRef InstNo As Short) As Boolean
        ' Errors go to ErrEnd2, which reports them. The ErrEnd label is reached only when the loop
        ' ends normally, and it closes the step form.
        On Error GoTo ErrEnd2
        Exl_StartSheetStep = True
        xlApp.Visible = True
        StepRunForm.TopMost = True
        StepRunForm.Show()
        While StartFlg
            System.Windows.Forms.Application.DoEvents()
            Exl_CurPosColor(True)
            On Error Resume Next
            xlApp.workbooks(WkInBookName).Activate()
            Call xlInstObj.Activate()

            ' Unlike run mode, the cell is always selected, even when its text comes from the cell
            ' table.
            xlInstObj.cells(Rw, Cl).Select()

            Dim sBuf As String = ""
            If RunCellTblFlg Then
                If GetCellTbl(Rw, Cl, sBuf) = True Then
                    CellStr = sBuf
                Else
                    CellStr = xlInstObj.cells(Rw, Cl).value
                End If
            Else
                CellStr = xlInstObj.cells(Rw, Cl).value
            End If

            On Error GoTo ErrEnd2
            Dim cellAddr As String
            cellAddr = ""

            ' Exl_CalcRange fills cellAddr by reference, and the result is shown on the form next
            ' to the sheet name.
            Exl_CalcRange(Rw, Cl, cellAddr)
            StepRunForm.LblSheet.Text = xlInstObj.Name
            StepRunForm.LblCell.Text = cellAddr
            ' -1 acts as "no choice yet": the busy-wait keeps pumping messages until StepRunType
            ' is set to 0, 1 or 2 somewhere else.
            StepRunType = -1
            While StepRunType = -1
                System.Windows.Forms.Application.DoEvents()
            End While
            Select Case StepRunType
                ' Choice 0 runs the cell exactly as run mode does, then enables the form's CmdDo
                ' and CmdSkip buttons again.
                Case 0  '±   s 
                    If Exl_ProgramRun(InstNo) = False Then
                        Exl_StartSheetStep = False
                        StartFlg = False
                        Exit While
                    End If
                    StepRunForm.CmdDo.Enabled = True
                    StepRunForm.CmdSkip.Enabled = True
                ' Choice 1 skips the cell without running it. The end string stops the run, a
                ' blank goes through the blank handling, and any other text moves to the cell from
                ' Exl_FindNextCell. LoopTbl is not touched here, so skipping a loop's end cell
                ' does not count an iteration.
                Case 1  '2Xe[v
                    Dim sVal As String = ""
                    Dim t_rw As Integer
                    Dim t_cl As Short

                    sVal = CellStr

                    If EndStr_Flg = True Then
                        If sVal = EndCell_Str Then
                            StartFlg = False
                            Exit While
                        End If
                    End If

                    If sVal = "" Then
                        Call Exl_BlankProc()

                        If StartFlg = False Then
                            Exit While
                        End If
                    Else
                        If Exl_FindNextCell(Rw, Cl, t_rw, t_cl) = True Then
                            Rw = t_rw
                            Cl = t_cl
                        Else
                            StartFlg = False
                        End If
                    End If
                ' Choice 2 sets IO_Read_Stop on RSobj 1 to 8, GPobj 0 to 30, USBobj 1 to 8 and
                ' LANobj 1, then clears StartFlg so the outer loop exits.
                Case 2  '~     
                    Dim i As Short
                    For i = 1 To 8
                        RSobj(i).IO_Read_Stop = True
                    Next i
                    For i = 0 To 30
                        GPobj(i).IO_Read_Stop = True
                    Next i
                    For i = 1 To 8
                        USBobj(i).IO_Read_Stop = True
                    Next i
                    For i = 1 To 1
                        LANobj(i).IO_Read_Stop = True
                    Next i

                    StartFlg = False
            End Select

            Exl_CurPosColor(False)

        End While

' The normal exit path after the loop: it clears the cell mark and closes the step form, and the
' return value is still the one set earlier.
ErrEnd:
        Exl_CurPosColor(False)
        StepRunForm.Close()
        Exit Function
ErrEnd2:
        Call Exl_Error_SGTERM("[Exl_StartSheetStep]" & vbNewLine & Err.Number & " " & Err.Description)
        Return False
    End Function

    '----------------------------------------------------------
    '[ v OK
    ' @ \ :     True:  ,    False:  Ȃ
    '----------------------------------------------------------
    Public Function Exl_ProgramRun(ByRef InstNo As Short) As Boolean
        Dim P_Line As Object
        Dim sVal As String
        Dim i As Short
        Dim Cell_No As Integer
        On Error GoTo Errxit
        Exl_ProgramRun = True
        ' P_Line holds the current cell object and is released before a normal exit.
        P_Line = xlInstObj.cells(Rw, Cl) '   Z
        ' In test mode the text is read again straight from the sheet, replacing any cell-table
        ' text that the caller stored in CellStr.
        If RunTestFlg Then
            CellStr = xlInstObj.cells(Rw, Cl).value
        End If

        sVal = CellStr

        '----- I?
        If EndStr_Flg = True Then
            ' A cell matching the end string stops the run, and when EndType is set it also clears
            ' AllStartFlg. The result stays True because this is a normal end.
            If sVal = EndCell_Str Then
                StartFlg = False
                If EndType = True Then
                    AllStartFlg = False
                End If
                Exit Function
            End If
        End If

        '----- uNull v I?
        If sVal = "" Then
            ' A blank cell only moves the position. Nothing runs.
            Call Exl_BlankProc()

            If StartFlg = False Then
                Exit Function
            End If
            '----- uIf v I?
        Else
            ' The prefixes are checked in order, and "PrintSet" must be tested before "Print"
            ' because any "PrintSet" text also starts with "Print". The If, Jump and Loop branches
            ' do not call Exl_ProgramRun_Sub, so the next position is whatever their handler left
            ' in Rw and Cl.
            If Left(sVal, 2) = "If" Then
                If Exl_IfProc(InstNo) = False Then Return False

                If StartFlg = False Then
                    Exit Function
                End If

                '   [v    ?
                If NowLoopLevel > -1 Then

                    ' After the If, the position may have moved, so the active loop is recomputed.
                    ' It is the highest active LoopTbl index whose StartCell..EndCell range holds
                    ' the cell.
                    Cell_No = Exl_CalcCellNo(Rw, Cl)
                    ' Example: with NowLoopLevel 1 and a cell that lies only inside LoopTbl(0)'s
                    ' range, the loop stops at i = 0 and the level drops to 0.
                    For i = NowLoopLevel To 0 Step -1
                        If LoopTbl(i).StartCell <= Cell_No And Cell_No <= LoopTbl(i).EndCell Then
                            Exit For
                        End If
                    Next i
                    ' i reaches -1 only when no entry matched, which means the position is
                    ' outside every loop.
                    If i = -1 Then
                        NowLoopLevel = -1
                    Else
                        NowLoopLevel = i
                    End If

                End If

                '----- uJump v I?
            ElseIf Left(sVal, 4) = "Jump" Then
                ' After a Jump the active loop level is recomputed the same way as after an If.
                ' There is no StartFlg check in this branch.
                If Exl_JumpProc() = False Then Return False


                '   [v    ?
                If NowLoopLevel > -1 Then
                    Cell_No = Exl_CalcCellNo(Rw, Cl)
                    For i = NowLoopLevel To 0 Step -1
                        If LoopTbl(i).StartCell <= Cell_No And Cell_No <= LoopTbl(i).EndCell Then
                            Exit For
                        End If
                    Next i
                    If i = -1 Then
                        NowLoopLevel = -1
                    Else
                        NowLoopLevel = i
                    End If

                End If

                '----- uLoop v I?
            ElseIf Left(sVal, 4) = "Loop" Then
                ' The Loop handler decides the next position itself, and the run stops here if it
                ' cleared StartFlg.
                If Exl_LoopProc(InstNo) = False Then Return False

                If StartFlg = False Then
                    Exit Function
                End If


                '----- uPrintSet v I?
            ElseIf Left(sVal, 8) = "PrintSet" Then
                If Exl_PrintSetProc() = False Then Return False

                '   Zb g
                Call Exl_ProgramRun_Sub()

                If StartFlg = False Then
                    Exit Function
                End If


                '----- uPrint v  I?
            ElseIf Left(sVal, 5) = "Print" Then

                If Exl_PrintProc() = False Then Return False

                '   Zb g
                Call Exl_ProgramRun_Sub()

                If StartFlg = False Then
                    Exit Function
                End If

                '----- uWait v I?
            ElseIf Left(sVal, 2) = WaitFormat Then
                Call Exl_Wait()
                If StartFlg = False Then
                    Exit Function
                End If

                '   Zb g
                Call Exl_ProgramRun_Sub()

                If StartFlg = False Then
                    Exit Function
                End If
            Else

                '----- @\ Av     
                If Exl_NormalProc(InstNo) = False Then Return False

                '   Zb g
                Call Exl_ProgramRun_Sub()

                If StartFlg = False Then
                    Exit Function
                End If
            End If
        End If

        P_Line = Nothing
        Exit Function
Errxit:

        ' Errors raised here or in the handlers it calls are reported once, and the False result
        ' makes both run loops stop.
        Call Exl_Error_SGTERM("[Exl_ProgramRun]" & vbNewLine & Err.Number & " " & Err.Description)
        Return False
    End Function

    ''' <summary>
    ''' Moves to the next cell after a command has run. When the current cell is the end cell of the
    ''' innermost active loop, the position goes back to that loop's start and NowTimes is
    ''' incremented. For example, with Times = 3 the pass that raises NowTimes to 4 leaves the loop:
    ''' the position returns to WrittenRow/WrittenCol, the level is popped, and execution continues
    ''' from the cell after it.
    ''' </summary>
    Public Sub Exl_ProgramRun_Sub()
        Dim wRw As Integer
        Dim wCl As Short
        Dim Cell_No As Integer


        If NowLoopLevel > -1 Then   '   [vR s ?

            If Rw = LoopTbl(NowLoopLevel).EndRow And Cl = LoopTbl(NowLoopLevel).EndCol Then
                Rw = LoopTbl(NowLoopLevel).StartRow
                Cl = LoopTbl(NowLoopLevel).StartCol
                LoopTbl(NowLoopLevel).NowTimes = LoopTbl(NowLoopLevel).NowTimes + 1
                ' L [v s ?
                If LoopTbl(NowLoopLevel).NowTimes > LoopTbl(NowLoopLevel).Times Then
                    Rw = LoopTbl(NowLoopLevel).WrittenRow
                    Cl = LoopTbl(NowLoopLevel).WrittenCol
                    NowLoopLevel = NowLoopLevel - 1
                    ' Whenever Exl_FindNextCell returns False there is no next cell, so the run
                    ' ends.
                    If Exl_FindNextCell(Rw, Cl, wRw, wCl) = True Then
                        Rw = wRw
                        Cl = wCl
                    Else
                        StartFlg = False
                    End If
                End If
            Else
                If Exl_FindNextCell(Rw, Cl, wRw, wCl) = True Then
                    Rw = wRw
                    Cl = wCl
                Else
                    StartFlg = False
                End If
            End If
        Else
            If Exl_FindNextCell(Rw, Cl, wRw, wCl) = True Then
                Rw = wRw
                Cl = wCl
            Else
                StartFlg = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Outside a loop, SpaceCell_Flg decides what to do. 0 jumps to the start of the next column
    ''' when Dir_Flg is True, or to the next row otherwise (for example (5,3) becomes (6,1)), and
    ''' stops past MaxCol or MaxRow. 1 searches for the next cell like a normal step, and 2 stops
    ''' the run.
    ''' </summary>
    Public Sub Exl_BlankProc()
        Dim Rtn As Integer
        Dim wRw As Integer
        Dim wCl As Short

        If NowLoopLevel > -1 Then   '   [vR s ?
            ' Inside an active loop a blank must respect the loop's bounds, so the loop-aware
            ' version is used.
            Call Exl_BlankLoopProc()
        Else
            Select Case SpaceCell_Flg
                Case 0  '   sZ̃XLbvGxgȂ̏ꍇ
                    ''''--- v ?
                    If Dir_Flg = True Then  '  GǗ
                        Rw = 1
                        Cl = Cl + 1
                        If Cl > MaxCol Then
                            StartFlg = False
                        End If
                    Else    '  Oǂݍ
                        Rw = Rw + 1
                        Cl = 1
                        If Rw > MaxRow Then
                            StartFlg = False
                        End If
                    End If

                Case 1  '   sZ̃XLbvGxg݂̏ꍇ

                    Rtn = Exl_FindNextCell(Rw, Cl, wRw, wCl)
                    If Rtn = True Then
                        Rw = wRw
                        Cl = wCl
                    Else
                        StartFlg = False
                    End If

                Case 2  '   sZ̏~߂̏ꍇ
                    StartFlg = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Inside a loop with SpaceCell_Flg 0, a blank in the loop's end column (when Dir_Flg is True)
    ''' or end row (otherwise) is treated as reaching the end cell. The position is moved to the end
    ''' cell so that the wrap and count below take effect.
    ''' </summary>
    Public Sub Exl_BlankLoopProc()
        Dim Rtn As Integer
        Dim wRw As Integer
        Dim wCl As Short

        Select Case SpaceCell_Flg
            Case 0  '   sZ̃XLbvGxgȂ̏ꍇ

                '[v IZɗ? ?
                If Dir_Flg = True Then  '   Gǂݍݕ?
                    If Cl = LoopTbl(NowLoopLevel).EndCol Then
                        Rw = LoopTbl(NowLoopLevel).EndRow
                        Cl = LoopTbl(NowLoopLevel).EndCol
                    End If
                Else
                    If Rw = LoopTbl(NowLoopLevel).EndRow Then
                        Rw = LoopTbl(NowLoopLevel).EndRow
                        Cl = LoopTbl(NowLoopLevel).EndCol
                    End If
                End If

                '''--- v ?
                If Rw = LoopTbl(NowLoopLevel).EndRow And Cl = LoopTbl(NowLoopLevel).EndCol Then
                    Rw = LoopTbl(NowLoopLevel).StartRow
                    Cl = LoopTbl(NowLoopLevel).StartCol
                    LoopTbl(NowLoopLevel).NowTimes = LoopTbl(NowLoopLevel).NowTimes + 1
                    ' L [v s ?
                    If LoopTbl(NowLoopLevel).NowTimes > LoopTbl(NowLoopLevel).Times Then
                        Rw = LoopTbl(NowLoopLevel).WrittenRow
                        Cl = LoopTbl(NowLoopLevel).WrittenCol
                        NowLoopLevel = NowLoopLevel - 1
                        If Dir_Flg = True Then  '   ԂłǗ
                            Rw = Rw + 1
                            Cl = Cl
                            If Rw > MaxRow Then
                                Rw = 1
                                Cl = Cl + 1
                                If Cl > MaxCol Then
                                    StartFlg = False
                                End If
                            End If
                        Else                                    '   ԂłǗ
                            Rw = Rw
                            Cl = Cl + 1
                            If Cl > MaxCol Then
                                Rw = Rw + 1
                                Cl = 1
                                If Rw > MaxRow Then
                                    StartFlg = False
                                End If
                            End If
                        End If

                    End If
                Else
                    ' When the blank is not at the loop end, reading goes on in the next column
                    ' from the loop's StartRow, or in the next row from its StartCol. For example,
                    ' with StartCol 2 and Dir_Flg False, (7,5) becomes (8,2).
                    If Dir_Flg = True Then  '   ԂłǗ
                        Rw = LoopTbl(NowLoopLevel).StartRow
                        Cl = Cl + 1
                        If Cl > MaxCol Then
                            StartFlg = False
                        End If
                    Else                    '   Ԃł̓Ǎ?
                        Rw = Rw + 1
                        Cl = LoopTbl(NowLoopLevel).StartCol
                        If Rw > MaxRow Then
                            StartFlg = False
                        End If
                    End If
                End If

            Case 1  '   sZ̃XLbvGxg݂̏ꍇ

                Rtn = Exl_FindNextCell(Rw, Cl, wRw, wCl)
                If Rtn = True Then
                    Rw = wRw
                    Cl = wCl
                Else
                    StartFlg = False
                End If

            Case 2  '   sZ̏~߂̏ꍇ
                StartFlg = False
        End Select


    End Sub

    ''' <summary>
    ''' Pauses for the amount given in the cell text, and does nothing in test mode. The wait ends
    ''' when Check_Timer returns True for the saved start date and time, or as soon as StartFlg is
    ''' cleared.
    ''' </summary>
    Public Sub Exl_Wait()
        Dim Start_Date As Object
        Dim start_tim As Single
        Dim wait_time As Single
        '------ Range(Start_Range_No)Zl "Wait[n["̎w? vVK
        Dim sVal As String
        Dim w_no As Single
        If RunTestFlg Then
            Exit Sub
        End If
        sVal = CellStr

        ' Everything after the first two characters is parsed with Val, so a trailing "1.5" gives
        ' 1.5, and text that is not numeric gives 0.
        w_no = Val(Right(sVal, Len(sVal) - 2))

        start_tim = DateAndTime.Timer '   v Ԃ|֕ێ 
        Start_Date = Today

        Do
            ' Messages are processed on every pass, so the user interface stays responsive and a
            ' stop request can clear StartFlg during the wait.
            System.Windows.Forms.Application.DoEvents()
            '   u~v Va?
            If StartFlg = False Then
                Exit Do
            End If

            '   u Ԍo߁v
            If Check_Timer(Start_Date, start_tim, w_no) = True Then
                Exit Do
            End If
        Loop
    End Sub
#End Region


End Module
