' Finishes an Excel-instruction measurement and maintains the shared Plan settings that drive it.
' AfterMeasMain runs after measuring: in Plan.type 1 it moves each assigned axis back to its start
' coordinate, then records the stop time, writes the instruction file name into the Title sheet,
' and closes the CSV file with a footer. InitPlan resets Plan to defaults, in which -1 marks an
' unassigned device, controller or axis; Update_Plan_MTAxis and the checks rely on that marker.
' CheckExcelMeas validates a plan before measuring and finishes with CheckExcelComm. DispMeasErr
' and DispMeasErr2 route errors by Plan.type: type 2 goes to Exl_Error, and type 1 shows a dialog
' only while PlanDispErrFlg is set.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Partial Module StdExcelModule 'Excel専用モジュール

    '計測結果出力用

    '移動終了判定用

    '計測関係
    '------------------------------------------------------------------------------------------------------------------------
    '-- 関数名   : AfterMeasMain
    '-- 説明     : 計測終了処理
    '--
    '-- 返り値   : Boolean
    '-- 引数     : None
    '------------------------------------------------------------------------------------------------------------------------
    Public Function AfterMeasMain() As Boolean
        ' The result starts True. Only the exception handler and a failed CSV footer turn it
        ' False, so errors while returning axes are reported to the user but do not fail the
        ' function.
        AfterMeasMain = True
        Try

            Dim Ax As Short
            Dim bSuccess As Boolean
            Dim WorkBookObj As Object
            Dim WorkSheetObj As Object

            'スローモードの場合、計測終了座標復帰
            If Plan.type = 1 Then
                If Plan.ReturnToStartPosition Then
                    ' When DispMeasErr reports that the user chose to abort, Exit For skips the
                    ' remaining axes, but timing, Excel and CSV processing still run.
                    For Ax = 0 To Plan.AxesCount - 1
                        ' AxisIx is -1 for an unassigned axis. Otherwise it is 1-based, which is
                        ' why MarkCtl is indexed with AxisIx - 1.
                        If Plan.Axis(Ax).AxisIx <> -1 Then
                            If Language Then
                                FrmDuring.LblRow.Text = "計測開始座標に復帰中"
                            Else
                                FrmDuring.LblRow.Text = My.Resources.str1096
                            End If
                            bSuccess = SetIniIFIO(MarkCtl(Plan.Axis(Ax).EnvIx, Plan.Axis(Ax).AxisIx - 1).IOobj)
                            If Not bSuccess Then
                                If Language Then
                                    If DispMeasErr("計測開始座標に復帰中にエラーが発生しました。") Then Exit For
                                Else
                                    If DispMeasErr(My.Resources.str1097) Then Exit For
                                End If
                            End If
                            If EnvController.ControllerType(Plan.Axis(Ax).EnvIx) = 78 Then
                                Thread.Sleep(1500)
                            End If
                            ' With HighSpeedFlg set, no fresh read is made, so CurrentPosition
                            ' keeps whatever value was last stored for the axis.
                            If Not HighSpeedFlg Then MarkCtl(Plan.Axis(Ax).EnvIx, Plan.Axis(Ax).AxisIx - 1).GetPosition()

                            Dim StartPos As Object '開始座標
                            Dim CurPos As Object '現在座標
                            Dim Dif As Object '補正量

                            ' Move receives the difference, not the absolute start coordinate. For
                            ' example, a start of 10.0 and a current position of 12.5 give Dif =
                            ' -2.5. StartPosT is text; Val yields 0 for non-numeric text.
                            StartPos = CDec(Val(StartPosT(Ax)))
                            CurPos = CDec(MarkCtl(Plan.Axis(Ax).EnvIx, Plan.Axis(Ax).AxisIx - 1).CurrentPosition)
                            Dif = StartPos - CurPos
                            If EnvController.ControllerType(Plan.Axis(Ax).EnvIx) = 78 Then
                                Dim prate As Object
                                ' For type-78 controllers the difference is divided by the pulse
                                ' rate, and a zero rate leaves it unscaled. For example, -2.5 /
                                ' 0.001 gives -2500.
                                prate = EnvController.PulseRate(Plan.Axis(Ax).EnvIx, Plan.Axis(Ax).AxisIx)
                                If prate <> 0 Then Dif = Dif / prate
                            End If
                            Dim pos As Double
                            pos = Dif
                            If EnvController.ControllerType(Plan.Axis(Ax).EnvIx) = 78 Then
                                ' Type-78 distances are rounded to 5 decimals, so -2500.0000004
                                ' becomes -2500.
                                pos = Math.Round(pos, 5)
                            End If
                            bSuccess = MarkCtl(Plan.Axis(Ax).EnvIx, Plan.Axis(Ax).AxisIx - 1).Move(pos)
                            If Not bSuccess Then
                                If Language Then
                                    If DispMeasErr("計測開始座標に復帰中にエラーが発生しました。") Then Exit For
                                Else
                                    If DispMeasErr(My.Resources.str1097) Then Exit For
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            ' The stop time is taken after the return moves, so MeasDiffTime includes the time
            ' spent returning.
            MeasStopTime = Now()
            MeasDiffTime = MeasStopTime - MeasStartTime

            '計測後ファイル処理
            '***エクセル指示書関連処理***
            '結果をエクセル指示書に書き出し
            If Plan.ExcelFileName <> "" Then
                ' Comment is filled from Plan before DispTitleInExcel runs, so it is already in
                ' place for that call.
                Comment = Plan.Comment
                DispTitleInExcel()
                ' Only the first open workbook named DispBookName is searched. In it, cells A5 and
                ' B5 of the sheet named "Title" get the label and the instruction file name. If
                ' the book or sheet is absent, nothing is written and no error is raised.
                For Each WorkBookObj In xlApp.workbooks
                    If WorkBookObj.Name = DispBookName Then
                        For Each WorkSheetObj In WorkBookObj.worksheets
                            If WorkSheetObj.Name = "Title" Then
                                If Language Then
                                    WorkSheetObj.Cells(5, 1).value = "指示ファイル名"
                                Else
                                    WorkSheetObj.Cells(5, 1).value = My.Resources.str1094    'Instruction file
                                End If
                                WorkSheetObj.Cells(5, 2).value = Plan.InstructionFileName
                                Exit For
                            End If
                        Next WorkSheetObj
                        Exit For
                    End If
                Next WorkBookObj
            End If

            '***CSVファイル出力***
            '計測結果をCSVファイルに書き込み
            If Plan.type = 1 Then
                If Plan.CsvFileName <> "" Then
                    ' FileNo must still be open from the measurement. A footer failure returns
                    ' False at once.
                    If Not WriteTextFooter(FileNo) Then AfterMeasMain = False : Exit Function
                End If
            End If
        Catch ex As Exception
            If Language Then
                ' The Japanese message adds the full exception text, while the English one gives
                ' only the Err number and description.
                Exl_Error("Excel指示計測終了処理でエラーが発生しました。" & vbCrLf & vbCrLf & "(" & "AfterMeasMain" & " " & Err.Number & " " & Err.Description & ")" & vbCrLf & ex.ToString)
            Else
                Exl_Error(My.Resources.str1098 & vbCrLf & vbCrLf & "(" & "AfterMeasMain" & " " & Err.Number & " " & Err.Description & ")")
            End If
            Return False
        End Try

    End Function

    '*************************************************************************
    '** 関数名 ：InitPlan()								**
    '** 機能 ： PLAN_PARAM構造を初期化する					**
    '** 引数 ： なし								**
    '** 戻り値：なし								**
    '*************************************************************************
    Public Sub InitPlan()
        Dim Ax As Short

        ' Plan.Initialize runs before the loops. The loops use UBound, so every slot in the arrays
        ' it leaves is reset, not just the first MTsCount or AxesCount entries.
        Plan.type = 1
        Plan.MTsCount = 0
        Plan.Initialize()
        For Ax = 0 To UBound(Plan.MT)
            Plan.MT(Ax).DevIx = -1
            Plan.MT(Ax).EnvIx = -1
        Next
        Plan.AxesCount = 0
        For Ax = 0 To UBound(Plan.Axis)
            Plan.Axis(Ax).DevIx = -1
            Plan.Axis(Ax).EnvIx = -1
            Plan.Axis(Ax).AxisIx = -1
            Plan.Axis(Ax).DevType = -1
        Next
        Plan.ExcelFileName = ""
        Plan.CsvFileName = ""
        Plan.Comment = ""
        Plan.InstructionFileName = ""
        Plan.MultiSheet = False
        ' By default axes return to their start position, errors are shown as dialogs
        ' (PlanDispErrFlg), and "END" is the end-cell string.
        Plan.ReturnToStartPosition = True
        Plan.MarkDevice = -1
        Plan.MarkString = ""
        Plan.NoMarkString = ""
        Plan.MarkRead = False
        MainForm.TxtInstFile.Text = ""
        PlanDispErrFlg = True
        PlanInstStartMsgFlg = False
        Plan.ClearStartPosFlg = False
        PlanEndCellStr = "END"
        PlanEndStrFlg = False
    End Sub
    '*************************************************************************
    '** 関数名 ：Update_Plan_MTAxis						**
    '** 機能 ： PLAN_PARAM内のMT軸、拡張軸のIX番号を更新する			**
    '** 引数 ： DelDevNo							**
    '** 戻り値：なし								**
    '*************************************************************************
    '機器を削除した場合MT軸、拡張軸のIX番号更新
    Public Sub Update_Plan_MTAxis(ByRef DelDevNo As Short)
        ' After device DelDevNo is removed, every index above it shifts down by one, and EnvIx is
        ' looked up again for the new index. For example, deleting device 2 turns DevIx 4 into 3
        ' with EnvIx = Dev_Env(3). Entries equal to DelDevNo are left unchanged, and only the
        ' first MTsCount and AxesCount entries are visited.
        Dim i As Short
        For i = 0 To Plan.MTsCount - 1
            If Plan.MT(i).DevIx > DelDevNo Then
                Plan.MT(i).DevIx = Plan.MT(i).DevIx - 1
                Plan.MT(i).EnvIx = DeviceList.Dev_Env(Plan.MT(i).DevIx)
            End If
        Next i
        For i = 0 To Plan.AxesCount - 1
            If Plan.Axis(i).DevIx > DelDevNo Then
                Plan.Axis(i).DevIx = Plan.Axis(i).DevIx - 1
                Plan.Axis(i).EnvIx = DeviceList.Dev_Env(Plan.Axis(i).DevIx)
            End If
        Next i
        ' An unassigned MarkDevice of -1 is never greater than a non-negative DelDevNo, so it
        ' stays -1.
        If Plan.MarkDevice > DelDevNo Then
            Plan.MarkDevice = Plan.MarkDevice - 1
        End If
    End Sub
    '*************************************************************************
    '** 関数名 ：CheckExcelMeas()							**
    '** 機能 ：コントローラ、デバイスは通信が確立された状態かチェック	**
    '** 引数 ：なし								**
    '** 戻り値：真		通信が確立されていた場合			**
    '*************************************************************************
    Public Function CheckExcelMeas() As Boolean
        ' The checks run in order, and the first failure shows its message and returns False: no
        ' instruction file, no axes (taken to mean a malformed file), any axis without a device,
        ' then any device that cannot communicate.
        CheckExcelMeas = False

        If Plan.InstructionFileName = "" Then
            If Language Then
                MsgBox("指示ファイルを指定してください。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1057, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Function
        End If

        If Plan.AxesCount = 0 Then
            If Language Then
                MsgBox(Plan.InstructionFileName & vbCrLf & "の形式が不正です。" & vbCrLf & "指示ファイルを選択し直してください。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of " & Plan.InstructionFileName & " is not right." & vbCrLf & "Rechoose an instruction file.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Function
        End If

        Dim i As Short
        For i = 0 To Plan.AxesCount - 1
            If Plan.Axis(i).DevIx = -1 Then
                If Language Then
                    MsgBox("対応機器を指定してください。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox(My.Resources.str1099, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Function
            End If
        Next

        If Not CheckExcelComm() Then
            If Language Then
                MsgBox("通信できない機器が存在します。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1045, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Function
        End If
        CheckExcelMeas = True
    End Function
    '*************************************************************************
    '** 関数名 ：CheckExcelComm()							**
    '** 機能 ：コントローラ、デバイスは通信が確立された状態かチェック	**
    '** 引数 ：なし								**
    '** 戻り値：真	通信が確立されていた場合				**
    '*************************************************************************
    Public Function CheckExcelComm() As Boolean
        ' Every axis must have a device whose Dev_State is 1. In type 2, an assigned mark device
        ' must also be in state 1. DevIx -1 fails here too, so the function gives a result even
        ' when called without CheckExcelMeas.
        CheckExcelComm = False
        Dim i As Short
        For i = 0 To Plan.AxesCount - 1
            If Plan.Axis(i).DevIx = -1 Then Exit Function
            If DeviceList.Dev_State(Plan.Axis(i).DevIx) <> 1 Then
                Exit Function
            End If
        Next i
        If Plan.type = 2 Then
            If Plan.MarkDevice <> -1 Then
                If DeviceList.Dev_State(Plan.MarkDevice) <> 1 Then Exit Function
            End If
        End If
        CheckExcelComm = True
    End Function
    Public Function SetIniIFIO(ByRef IFIO As Object) As Boolean
        ' Maps a failed Set_IO_Ini to False and returns True otherwise.
        SetIniIFIO = True
        If Not Set_IO_Ini(IFIO) Then
            SetIniIFIO = False
            Exit Function
        End If
    End Function
    '*************************************************************************
    '** 関数名 ： DispMeasErr2()						     **
    '** 機能 ：エラーメッセージを表示する				     **
    '** 引数 ：String	メッセージ					     **
    '** 戻り値：Short	MsgBox						     **
    '*************************************************************************
    Public Function DispMeasErr2(ByRef Msg As String) As Short
        ' Returns a MsgBoxResult value. Type 2 logs through Exl_Error and returns Ignore, so the
        ' caller carries on. Type 1 returns the Abort/Retry/Ignore choice, or Ignore when dialogs
        ' are off. Any other type falls through and returns 0, which matches no MsgBoxResult
        ' value.
        If Plan.type = 2 Then
            Exl_Error(Msg)
            Return MsgBoxResult.Ignore
        ElseIf Plan.type = 1 Then

            If PlanDispErrFlg Then
                ' FrmDuring is shown topmost before the dialog, so the progress window stays
                ' visible around the prompt.
                FrmDuring.TopMost = True
                FrmDuring.Show()
                If Language Then
                    Return MsgBox(Msg & vbCrLf & vbCrLf & _
                                        "[中止]　 …計測を中断します" & vbCrLf & _
                                        "[再試行]…現在行を再試行します" & vbCrLf & _
                                        "[無視]　 …エラーを無視して計測を続けます", _
                                        MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    Return MsgBox(Msg & vbCrLf & vbCrLf & My.Resources.str1108 & _
                                        vbCrLf & My.Resources.str1109 & _
                                        vbCrLf & My.Resources.str1110, _
                                        MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
            Else
                Return MsgBoxResult.Ignore
            End If
        End If
    End Function
    ''' <summary>
    ''' True means abort. It is returned only in type 1 with PlanDispErrFlg set and a Yes answer;
    ''' AfterMeasMain uses it to leave its axis loop. Every other path returns False, including
    ''' other types, where the function falls through with the Boolean default.
    ''' </summary>
    Public Function DispMeasErr(ByRef Msg As String) As Boolean
        If Plan.type = 2 Then
            Exl_Error(Msg)
            Return False
        ElseIf Plan.type = 1 Then
            If PlanDispErrFlg Then

                FrmDuring.TopMost = True
                FrmDuring.Show()
                Dim res As Short
                If Language Then
                    res = MsgBox(Msg & vbCrLf & "計測を中断しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    res = MsgBox(Msg & vbCrLf & My.Resources.str1102, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                If res = MsgBoxResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If
    End Function
    Private Sub ReadySameMove()
        ' ReDim with AxesCount as the upper bound gives AxesCount + 1 slots, which covers indexes
        ' 0 to AxesCount - 1. MoveDoneT is cleared to its default values.
        ReDim MoveDoneT(Plan.AxesCount)
        ReDim SameMoveColT(Plan.AxesCount)
        Dim i As Short
        Dim j As Short

        For i = 0 To Plan.AxesCount - 1

            SameMoveColT(i) = -1

        Next


        ' Axes on a controller whose Hokan flag is set are grouped under the index of the first
        ' such axis, and all other axes keep -1. For example, axes with EnvIx 3, 5, 3, where only
        ' Hokan(3) is set, give {0, -1, 0}. Later axes join a group by EnvIx alone, whatever their
        ' AxisIx.
        For i = 0 To Plan.AxesCount - 1

            If SameMoveColT(i) = -1 Then
                If Plan.Axis(i).AxisIx <> -1 Then
                    If EnvController.Hokan(Plan.Axis(i).EnvIx) Then
                        SameMoveColT(i) = i
                        For j = i + 1 To Plan.AxesCount - 1

                            If Plan.Axis(j).EnvIx = Plan.Axis(i).EnvIx Then
                                SameMoveColT(j) = i
                            End If

                        Next
                    End If
                End If
            End If

        Next

    End Sub


    Public Function xComm_ExtDev(ByRef strCommand As String) As Boolean

        Dim nLenStr As Short
        Dim strDev As String
        Dim strWork() As String

        xComm_ExtDev = True

        On Error GoTo ErrExit

        ' A command needs at least two comma-separated fields, so UBound must be at least 1. For
        ' example, "DLL5" alone returns False.
        strWork = Split(strCommand, ",")
        nLenStr = UBound(strWork)
        If nLenStr < 1 Then
            Return False
        End If

        ' Commands whose first field does not begin with DLL in any letter case skip to the end
        ' and return the initial True without doing anything.
        If VB.Left(UCase(strWork(0)), 3) = "DLL" Then

            ' The text after the three letters is the device number. Val reads its leading digits,
            ' so "DLL5,GO" gives 5, and 0, 101 or non-numeric text is rejected.
            strDev = Mid(strWork(0), 4, Len(strWork(0)) - 3)

            '機器番号は1〜100でなければならないエラー処理
            If Val(strDev) < 1 Or Val(strDev) > 100 Then
                Return False
            End If

            ' The whole command string, not just the number, is passed to xComm_DLLCall, and its
            ' result becomes this function's result.
            If xComm_DLLCall(strCommand) Then
                Return True
            Else
                Return False
            End If

        End If

        Return xComm_ExtDev

' Any runtime error while parsing or calling makes the function return False.
ErrExit:
        Return False

    End Function
End Module
