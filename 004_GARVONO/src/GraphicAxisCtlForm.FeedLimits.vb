' Sets per-axis feed limits, loads and saves position files, and routes zoom option changes for
' the graphic axis control form. SetmFRValue fills mFRValue for each of the AxisCnt slots from
' Mark_Type, each axis's unit and pulse rate, and limit-switch settings read through
' EnvController. The file handlers disable PctArea and PctAreaZ with SetPctEnable(False) before
' showing a dialog and call SetPctEnable(True) on every exit path they reach. A position file is
' text: a header line holding the memory number after ']', then one comma-separated line per DGV1
' column, which loading writes back into rows 1 to 3 of the column named in the first field.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works as a one-shot latch on Acc_Flg: the first call sets the flag and returns True, and
    ''' every later call returns False until some other code clears Acc_Flg.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Acc_Flg = True Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If

    End Function

    ''' <summary>
    ''' Fills mFRValue(0 to AxisCnt-1), one slot per position in GraphicAxisCtl.Axis for this
    ''' controller. Slots whose axis number is 0 are skipped and keep their earlier value, except
    ''' under Mark_Type 77 and 78. A Mark_Type matching no branch leaves the whole array unchanged.
    ''' </summary>
    Private Sub SetmFRValue()
        Dim CurAxis As Short
        Dim i As Short


        ' Most branches share one rule: axes in either pulse unit get the raw limit, and other
        ' axes get that limit scaled by the axis pulse rate.
        If Mark_Type = 4 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    ' The unit matches either the literal string or resource str194, so both
                    ' spellings of the unit are treated the same.
                    If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999
                    Else
                        ' CDec keeps the product in Decimal. For example, a pulse rate of 0.005
                        ' gives 99999 * 0.005 = 499.995.
                        mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                    End If
                End If
            Next i
        ElseIf Mark_Type = 5 Then
            ' Both AnsMode branches assign the same values, so the AnsMode setting does not change
            ' the result for Mark_Type 5.
            If EnvController.AnsMode(CtlNum) = True Then
                For i = 1 To AxisCnt
                    CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                    If CurAxis <> 0 Then
                        If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999
                        Else
                            mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                        End If
                    End If
                Next i
            Else
                For i = 1 To AxisCnt
                    CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                    If CurAxis <> 0 Then
                        If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999
                        Else
                            mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                        End If
                    End If
                Next i
            End If
        ElseIf Mark_Type = 1 Or Mark_Type = 2 Or Mark_Type = 3 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999
                    Else
                        mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                    End If
                End If
            Next i

        ElseIf Mark_Type = 6 Or Mark_Type = 7 Or Mark_Type = 24 Or Mark_Type = 9 Or Mark_Type = 71 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999
                    Else
                        mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                    End If
                End If
            Next i
        ElseIf Mark_Type = 10 Or Mark_Type = 11 Or Mark_Type = 60 Or Mark_Type = 61 Or Mark_Type = 74 Or Mark_Type = 73 Or Mark_Type = 75 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    ' From here on, some types also check LsLev. When it is False the scaled limit
                    ' is replaced by a fixed value that ignores unit and pulse rate.
                    If EnvController.LsLev(CtlNum, CurAxis) = True Then
                        If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999
                        Else
                            mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                        End If
                    Else
                        mFRValue(i - 1) = 99999
                    End If
                End If
            Next i
        ElseIf Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 12 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.LsLev(CtlNum, CurAxis) = True Then
                        If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999
                        Else
                            mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                        End If
                    Else
                        ' Unlike the 99999 used by the previous branch, this fallback applies when
                        ' LsLev is False for Mark_Type 12, 13 and 14.
                        mFRValue(i - 1) = 999.999
                    End If
                End If
            Next i
        ElseIf Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 33 Or Mark_Type = 34 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.LsLev(CtlNum, CurAxis) = True Then
                        If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                            mFRValue(i - 1) = 99999
                        Else
                            mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                        End If
                    Else
                        ' Fallback for Mark_Type 31 to 34 when LsLev is False.
                        mFRValue(i - 1) = 999999.0#
                    End If
                End If
            Next i
        ElseIf Mark_Type = 15 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999
                    Else
                        mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                    End If
                End If
            Next i
        ElseIf Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                        ' Mark_Type 50 to 53 use 32767 as the base limit, for pulse-unit axes and
                        ' scaled axes alike. For example, a pulse rate of 0.01 gives 327.67.
                        mFRValue(i - 1) = 32767
                    Else
                        mFRValue(i - 1) = CDec(32767) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                    End If
                End If
            Next i
        ElseIf Mark_Type = 62 Or Mark_Type = 63 Or Mark_Type = 64 Or Mark_Type = 65 Or Mark_Type = 66 Or Mark_Type = 67 Or Mark_Type = 68 Or Mark_Type = 69 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    ' Unit handling and scaling for these types are left to Chg_Unit2_Bio, which
                    ' is passed the base value, the pulse rate and the unit string.
                    mFRValue(i - 1) = Chg_Unit2_Bio(99999990.0#, EnvController.PulseRate(CtlNum, CurAxis), EnvController.unit(CtlNum, CurAxis))
                End If
            Next i
        ElseIf Mark_Type = 70 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999
                    Else
                        mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                    End If
                End If
            Next i
        ElseIf Mark_Type = 72 Then
            For i = 1 To AxisCnt
                CurAxis = GraphicAxisCtl.Axis(CtlNum, i - 1)
                If CurAxis <> 0 Then
                    If EnvController.unit(CtlNum, CurAxis) = "パルス" Or EnvController.unit(CtlNum, CurAxis) = My.Resources.str194 Then
                        mFRValue(i - 1) = 99999
                    Else
                        mFRValue(i - 1) = CDec(99999) * CDec(EnvController.PulseRate(CtlNum, CurAxis))
                    End If
                End If
            Next i
        ElseIf Mark_Type = 77 Then
            For i = 1 To AxisCnt
                ' Every slot is set here, including slots whose axis number is 0, with no unit or
                ' pulse-rate lookup.
                mFRValue(i - 1) = 999999
            Next i
        ElseIf Mark_Type = 78 Then
            For i = 1 To AxisCnt
                mFRValue(i - 1) = 999999
            Next i
        End If

    End Sub


    ''' <summary>
    ''' Disabling is immediate. Enabling first pumps the message loop with DoEvents until
    ''' Check_Timer reports that the interval has passed, so queued UI input is processed while
    ''' PctArea and PctAreaZ are still disabled.
    ''' </summary>
    Private Sub SetPctEnable(ByRef Flg As Boolean)
        Dim a As Object
        If Flg = False Then
            PctArea.Enabled = False
            PctAreaZ.Enabled = False
        Else
            Dim start As Single
            ' The start time (Timer) and the current date are both passed to Check_Timer, which
            ' decides when the wait ends.
            start = Microsoft.VisualBasic.Timer
            a = Today
            While True
                System.Windows.Forms.Application.DoEvents()
                If Check_Timer(a, start, 1) = True Then Exit While
            End While
            PctArea.Enabled = True
            PctAreaZ.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Reads a position file chosen by the user into GraphicAxisCtl.MemoryNum and DGV1. Any runtime
    ''' error after the file is opened goes to ErrReadFile, which reports the error number and text
    ''' and re-enables the picture areas.
    ''' </summary>
    Public Sub mnuFileLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileLoad.Click
        Dim buf As String
        Dim FileNum As Short
        Dim i As Short
        Dim TmpStr As String
        Dim TmpMemNum As Short
        Dim TmpS() As String

        ' The picture areas stay disabled from here until every exit, including a cancelled
        ' dialog.
        SetPctEnable(False)
        With CDlFileOpen
            .Title = "Load Position File"
            .Filter = "Position File(*.sgp) | *.sgp"
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                SetPctEnable(True)
                Exit Sub
            End If
        End With

        On Error GoTo ErrReadFile
        FileNum = FreeFile
        FileOpen(FileNum, CDlFileOpen.FileName, OpenMode.Input)
        buf = LineInput(FileNum)

        ' The memory number is whatever follows the first ']'. For example, "[MemoryNum]12" gives
        ' "12", and Val makes it 12. A header with no ']' is treated as a read error.
        i = InStr(buf, "]")
        If i = 0 Then GoTo ErrReadFile

        TmpStr = Mid(buf, i + 1, Len(buf) - i)
        TmpMemNum = Val(TmpStr)
        GraphicAxisCtl.MemoryNum(CtlNum) = TmpMemNum
        ' ReadyDGV1 runs after MemoryNum is updated and before any data line is written into DGV1.
        Call ReadyDGV1()

        While EOF(FileNum) = False
            buf = LineInput(FileNum)
            ' Each line must hold at least four fields: the column index, then values for rows 1
            ' to 3. A shorter line or a non-numeric index raises an error and ends the load
            ' through ErrReadFile, leaving the rows read so far in place.
            TmpS = Split(buf, ",")

            For i = 1 To 3
                DGV1(CInt(TmpS(0)), i).Value = TmpS(i)
            Next i
        End While

        FileClose(FileNum)
        SetPctEnable(True)
        Exit Sub

ErrReadFile:
        MsgBox("Position File Read Error" & vbCrLf & vbCrLf & "(" & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        SetPctEnable(True)
        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Writes the header and every DGV1 column from 1 upward, giving the format that
    ''' mnuFileLoad_Click reads back.
    ''' </summary>
    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        Dim buf As String
        Dim FileNum As Short
        Dim i As Short
        Dim ii As Short

        ' Errors are ignored only while the dialog is prepared and shown. From the FileOpen call
        ' on they go to ErrWriteFile.
        On Error Resume Next
        SetPctEnable(False)
        ii = InStrRev(EMSCurPath, "\")

        With CDlFileSave
            .Title = "Save Position File"
            .Filter = "Position File(*.sgp) | *.sgp"
            .FileName = "SGPFile"
            .OverwritePrompt = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
            Else
                SetPctEnable(True)
                Exit Sub
            End If
        End With

        On Error GoTo ErrWriteFile
        FileNum = FreeFile
        FileOpen(FileNum, CDlFileSave.FileName, OpenMode.Output)
        ' The header has no space after ']', and the load parser reads the number directly after
        ' ']'.
        buf = "[MemoryNum]" & GraphicAxisCtl.MemoryNum(CtlNum)
        PrintLine(FileNum, buf)
        ' Column 0 is not written. Each line is the column index followed by the values in rows 1
        ' to 3, so a column index of 2 with values a, b, c produces "2,a,b,c".
        For i = 1 To DGV1.ColumnCount - 1
            buf = i & "," & DGV1(i, 1).Value & "," & DGV1(i, 2).Value & "," & DGV1(i, 3).Value
            PrintLine(FileNum, buf)
        Next i
        FileClose(FileNum)
        SetPctEnable(True)
        Exit Sub

ErrWriteFile:
        MsgBox("Position File Write Error" & vbCrLf & vbCrLf & "(" & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        SetPctEnable(True)
        FileClose(FileNum)
    End Sub
    Private Sub _OptZoom_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_0.CheckedChanged
        ' CheckedChanged also fires on the option that is being cleared, so the Checked test makes
        ' the shared handler run only for the newly selected index. The handlers below follow the
        ' same pattern for indexes 1 to 7.
        If _OptZoom_0.Checked Then Call _OptZoom_CheckedChanged(0)
    End Sub
    Private Sub _OptZoom_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_1.CheckedChanged
        If _OptZoom_1.Checked Then Call _OptZoom_CheckedChanged(1)
    End Sub
    Private Sub _OptZoom_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_2.CheckedChanged
        If _OptZoom_2.Checked Then Call _OptZoom_CheckedChanged(2)
    End Sub
    Private Sub _OptZoom_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_3.CheckedChanged
        If _OptZoom_3.Checked Then Call _OptZoom_CheckedChanged(3)
    End Sub
    Private Sub _OptZoom_4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_4.CheckedChanged
        If _OptZoom_4.Checked Then Call _OptZoom_CheckedChanged(4)
    End Sub
    Private Sub _OptZoom_5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_5.CheckedChanged
        If _OptZoom_5.Checked Then Call _OptZoom_CheckedChanged(5)
    End Sub
    Private Sub _OptZoom_6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_6.CheckedChanged
        If _OptZoom_6.Checked Then Call _OptZoom_CheckedChanged(6)
    End Sub
    Private Sub _OptZoom_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptZoom_7.CheckedChanged
        If _OptZoom_7.Checked Then Call _OptZoom_CheckedChanged(7)
    End Sub
End Class
