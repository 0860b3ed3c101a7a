' Prepares the Excel-instruction measurement tab from the current Plan and the 32-slot DeviceList,
' and writes the chosen measuring devices back into Plan. ReadyExcelMeasTab builds index tables
' (UsableDevList, CmbMarkTbl, UsableDevT, UsableMeasT) whose positions line up with combo box and
' list box items, so a selected item can be mapped back to a device slot. It then copies Plan
' settings into the tab's controls and splits the instruction file path into InstCurPath and
' InstFile. SetPlanMT is the reverse step, rebuilding Plan.MT from ListMeasDev and its parallel
' ListMeasDevT array, which ReadyExcelMeasTab fills in the same order.
Option Strict Off
Option Explicit On

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub ReadyExcelMeasTab()

        ' Any runtime error jumps to the handler at the end, which restores both cursors and shows
        ' the error number and description instead of leaving the wait cursor on.
        On Error GoTo ErrorHandler

        Me.Cursor = Cursors.WaitCursor
        FrameExcel.Cursor = Cursors.WaitCursor

        Dim i, j, k As Short
        Dim s As String

        ' Zero marks an empty entry, because device slots are numbered from 1, so the test on
        ' UsableDevList(j) below skips cleared entries.
        For i = 0 To 31
            UsableDevList(i) = 0
        Next

        j = 0
        i = 1   '装置リスト配列の0の位置に情報あり
        Do While i <= 32

            ' DeviceList(i) is evaluated as a boolean, and AndAlso skips the state check when it
            ' is false; only slots with Dev_State 1 are collected, packed from index 0.
            If (DeviceList(i) AndAlso (DeviceList.Dev_State(i) = 1)) Then
                UsableDevList(j) = i
                j = j + 1
            End If

            i = i + 1

        Loop

        CmbDevList.Items.Clear()
        For j = 0 To 31
            If UsableDevList(j) Then
                CmbDevList.Items.Add(DeviceList.Dev_Name(UsableDevList(j)))
            End If
        Next
        ' With no usable device the set button is disabled; otherwise the first entry is
        ' preselected so a selection always exists.
        If (CmbDevList.Items.Count = 0) Then
            CmdDevSet.Enabled = False
        Else
            CmdDevSet.Enabled = True
            CmbDevList.SelectedIndex = 0
        End If


        '計測ユーゼーブルの間接参照用配列の初期化
        For i = 0 To 32
            CmbMarkTbl(i).DevIx = -1
            CmbMarkTbl(i).EnvIx = -1
        Next

        '装置リストをマークコンボボックス配列へセット
        j = 1
        i = 1
        Do While i <= 32

            ' Only kinds 3 and 5 go into the mark table, starting at 1 so that entry j matches
            ' item j of CmbMarkDev, whose item 0 is the "none" entry added below.
            If (DeviceList(i) AndAlso ((DeviceList.Dev_kind(i) = 3) Or (DeviceList.Dev_kind(i) = 5)) AndAlso (DeviceList.Dev_State(i) = 1)) Then
                CmbMarkTbl(j).DevIx = i
                CmbMarkTbl(j).EnvIx = DeviceList.Dev_Env(i)
                j = j + 1
            End If

            i = i + 1

        Loop

        '設定されているマーク発生源がある装置のITEMをセット
        CmbMarkDev.Items.Clear()
        If (Language) Then
            CmbMarkDev.Items.Add("なし")
        Else
            CmbMarkDev.Items.Add(My.Resources.str151)
        End If
        For j = 1 To 32
            If (CmbMarkTbl(j).DevIx <> -1) Then
                CmbMarkDev.Items.Add(DeviceList.Dev_Name(CmbMarkTbl(j).DevIx))
            End If
        Next

        '定義されている装置（STG本体のみで、その中の設定されているステージ）と
        'マーク線発生装置で設定されている設定されている装置が混在している
        'マーク発生源は CmbMarkDev に、計測器ＯＫのフグリッドの装置コンボボックス用は
        'UsableDevTRec に設定する。
        '計測器ＯＫのグリッドの装置コンボボックス用は実体のみとマーク発生源の実体を
        '計測器ＯＫのグリッドの装置コンボボックス用に書き換える。
        '計測タイプ、で設定されている 
        'Plan.type = 1の時 マーク発生源（何もしない）
        'Plan.type = 2の時 上で選択された計測器以外で、実体の設定できる機器を設定できる
        'UsableDevTにSTGの一覧を作成 XYZ形ならば３回、ロータリー形ならば１回
        j = 0
        i = 1
        Do While i <= 32
            ' A kind 1 device contributes one entry per axis 1 to 8 that EnvController.Connect
            ' reports, e.g. a device in slot 4 with axes 1, 2 and 3 connected gives three entries
            ' with DevIx 4 and AxisIx 1, 2, 3.
            If (DeviceList(i) AndAlso (DeviceList.Dev_kind(i) = 1) AndAlso DeviceList.Dev_State(i) = 1) Then
                For k = 1 To 8
                    If EnvController.Connect(DeviceList.Dev_Env(i), k) Then
                        UsableDevT(j).DevIx = i
                        UsableDevT(j).EnvIx = DeviceList.Dev_Env(i)
                        UsableDevT(j).AxisIx = k
                        UsableDevT(j).DevType = 1
                        j = j + 1
                    End If
                Next k
            End If
            i = i + 1
        Loop

        'マーク発生源にある装置をセット
        i = 1
        Do While i <= 32
            ' These entries carry AxisIx -1, which the name loop below uses to tell them from
            ' stage axes.
            If (DeviceList(i) AndAlso ((DeviceList.Dev_kind(i) = 3) Or (DeviceList.Dev_kind(i) = 5)) AndAlso DeviceList.Dev_State(i) = 1) Then
                UsableDevT(j).DevIx = i
                UsableDevT(j).EnvIx = DeviceList.Dev_Env(i)
                UsableDevT(j).AxisIx = -1
                UsableDevT(j).DevType = DeviceList.Dev_kind(i)
                j = j + 1
            End If
            i = i + 1
        Loop

        'STG以外の計測器をセット
        i = 1
        Do While i <= 32
            If (DeviceList(i) AndAlso ((DeviceList.Dev_kind(i) = 2) Or (DeviceList.Dev_kind(i) = 4)) AndAlso DeviceList.Dev_State(i) = 1) Then
                UsableDevT(j).DevIx = i
                UsableDevT(j).EnvIx = DeviceList.Dev_Env(i)
                UsableDevT(j).AxisIx = -1
                UsableDevT(j).DevType = DeviceList.Dev_kind(i)
                j = j + 1
            End If
            i = i + 1
        Loop

        ' UsableDevTNum counts stage axes, then kinds 3/5, then kinds 2/4; item i+1 of CmbFGridT
        ' matches UsableDevT(i), because item 0 is "none".
        UsableDevTNum = j

        CmbFGridT.Items.Clear()
        If (Language) Then
            CmbFGridT.Items.Add("なし")
        Else
            CmbFGridT.Items.Add(My.Resources.str151)
        End If
        For i = 0 To (UsableDevTNum - 1)
            If (UsableDevT(i).AxisIx <> -1) Then
                ' Stage axes are shown as device name, underscore, axis name; other devices by
                ' name only.
                s = DeviceList.Dev_Name(UsableDevT(i).DevIx) & "_" & EnvController.AxisName(UsableDevT(i).EnvIx, UsableDevT(i).AxisIx)
            Else
                s = DeviceList.Dev_Name(UsableDevT(i).DevIx)
            End If
            CmbFGridT.Items.Add(s)
        Next

        ' With no instruction file the grid is reset to one blank row of two columns. The
        ' comparison with TxtInstFile runs before TxtInstFile is overwritten below, so ReadyFGridT
        ' is called only when the displayed file differs from the plan's.
        If Plan.InstructionFileName = "" Then

            Plan.AxesCount = 0
            DGV.ColumnCount = 2
            DGV.RowCount = 1
            If Language Then
                DGV.RowHeadersWidth = 100
            Else
                DGV.RowHeadersWidth = 200
            End If
            DGV.Columns(0).Width = 100
            DGV.Columns(1).Width = 100
            DGV.Item(0, 0).Value = ""
            DGV.Item(1, 0).Value = ""

        ElseIf TxtInstFile.Text <> Plan.InstructionFileName Then

            ReadyFGridT()

        End If

        ' FileDialogFlg stays False while the controls are loaded from Plan and becomes True once
        ' the save options, file name and comment are set.
        FileDialogFlg = False

        Select Case Plan.type
            Case 1
                FrameMarkDev.Visible = False
            Case 2
                FrameMarkDev.Visible = True
        End Select

        TxtInstFile.Text = Plan.InstructionFileName
        If Plan.MultiSheet = True Then
            ChkMultiSheet.CheckState = CheckState.Checked
        Else
            ChkMultiSheet.CheckState = CheckState.Unchecked
        End If

        If Plan.ReturnToStartPosition = True Then
            ChkReturnStartPos.CheckState = CheckState.Checked
            LblClearStartPos.Enabled = True
            _OptClearStartPos_0.Enabled = True
            _OptClearStartPos_1.Enabled = True
        Else
            ChkReturnStartPos.CheckState = CheckState.Unchecked
            LblClearStartPos.Enabled = False
            _OptClearStartPos_0.Enabled = False
            _OptClearStartPos_1.Enabled = False
        End If

        If PlanDispErrFlg = True Then
            ChkDispErrMsg.CheckState = CheckState.Checked
        Else
            ChkDispErrMsg.CheckState = CheckState.Unchecked
        End If

        If PlanInstStartMsgFlg = True Then
            ChkInstStartMsg.CheckState = CheckState.Checked
        Else
            ChkInstStartMsg.CheckState = CheckState.Unchecked
        End If

        ' An Excel file name takes precedence over a CSV name; with neither, the no-save option is
        ' chosen and the text box cleared.
        If Plan.ExcelFileName <> "" Then
            _OptSave_2.Checked = True
            TxtSaveFile.Text = Plan.ExcelFileName
        ElseIf Plan.CsvFileName <> "" Then
            _OptSave_1.Checked = True
            TxtSaveFile.Text = Plan.CsvFileName
        Else
            _OptSave_0.Checked = True
            TxtSaveFile.Text = ""
        End If

        TxtComment.Text = Plan.Comment

        FileDialogFlg = True

        If Plan.ClearStartPosFlg = True Then
            _OptClearStartPos_0.Checked = True
        Else
            _OptClearStartPos_1.Checked = True
        End If

        ' A MarkDevice of -1 means no mark device; any other value is used as a DeviceList slot.
        If (Plan.MarkDevice = -1) Then
            If (Language) Then
                LblMarkDev.Text = "なし"
            Else
                LblMarkDev.Text = My.Resources.str151
            End If
        Else
            LblMarkDev.Text = DeviceList.Dev_Name(Plan.MarkDevice)
        End If
        CmbMarkDev.Visible = False

        TxtMark.Text = Plan.MarkString
        TxtNoMark.Text = Plan.NoMarkString

        ListMeasDev.Items.Clear()
        ' ListMeasDevT(j) keeps the slot of list item j. Each item reads name, " - ", interface
        ' and a 1-based number; e.g. Dev_IF 2 with Dev_No 5 at j = 1 gives "Name - GPIB@5 #2". An
        ' interface code other than 1 to 3 adds no interface text.
        For j = 0 To (Plan.MTsCount - 1)
            ListMeasDevT(j) = Plan.MT(j).DevIx
            s = DeviceList.Dev_Name(Plan.MT(j).DevIx) & " - "
            Select Case DeviceList.Dev_IF(Plan.MT(j).DevIx)
                Case 1
                    s = s & "COM" & CInt(DeviceList.Dev_No(Plan.MT(j).DevIx))
                Case 2
                    s = s & "GPIB@" & CInt(DeviceList.Dev_No(Plan.MT(j).DevIx))
                Case 3
                    s = s & "USB@" & CInt(DeviceList.Dev_No(Plan.MT(j).DevIx))
            End Select
            ' The + binds tighter than &, so j + 1 is added before the text is joined.
            s = s & " #" & j + 1
            ListMeasDev.Items.Add(s)
        Next

        LMDTix = ListMeasDev.Items.Count

        If ListMeasDev.Items.Count = 0 Then
            CmdDelete.Enabled = False
        Else
            ListMeasDev.SelectedIndex = 0
            CmdDelete.Enabled = True
        End If


        '....................UsableMeasT と　Plan.MTs の設定.......................
        'UsableMeasT は 計測器のデバイスインデックスが入っている
        'Plan.mt(i).ix は 計測器の計測する行のIXが入っている
        '最初に UsableMeasT に Devices のインデックスを追加する
        'UsedFlg は Plan.MT に使われていることを意味する。
        UMTcnt = 0
        ' Only kind 2 devices become UsableMeasT entries, each marked used when its slot already
        ' appears in ListMeasDevT; the inner Exit For stops at the first match.
        For i = 1 To 32
            If (DeviceList(i) AndAlso (DeviceList.Dev_kind(i) = 2) AndAlso DeviceList.Dev_State(i) = 1) Then
                UsableMeasT(UMTcnt).Idx = i
                UsableMeasT(UMTcnt).UsedFlg = False
                UMTcnt = UMTcnt + 1
            End If
        Next i

        For i = 0 To (UMTcnt - 1)
            For j = 0 To (ListMeasDev.Items.Count - 1)
                If (UsableMeasT(i).Idx = ListMeasDevT(j)) Then
                    UsableMeasT(i).UsedFlg = True
                    Exit For
                End If
            Next j
        Next i

        '.....................計測データの設定........................
        If (Plan.InstructionFileName) = "" Then
            InstCurPath = My.Application.Info.DirectoryPath & "\"
            InstFile = ""
        Else
            ' The path is split at the last backslash, e.g. "C:\data\plan.xls" gives k = 8,
            ' InstCurPath "C:\data\" and InstFile "plan.xls". A name without a backslash falls
            ' back to the application folder and an empty file name.
            k = InStrRev(Plan.InstructionFileName, "\")
            If k = 0 Then
                InstCurPath = My.Application.Info.DirectoryPath & "\"
                InstFile = ""
            Else
                InstCurPath = Strings.Left(Plan.InstructionFileName, k)
                InstFile = Mid$(Plan.InstructionFileName, k + 1)
            End If
        End If
        ' A Plan.type of 2 selects the second measurement type item; every other value selects the
        ' first.
        If (Plan.type = 2) Then
            CmbMeasType.SelectedIndex = 1
        Else
            CmbMeasType.SelectedIndex = 0
        End If

        Me.Cursor = Cursors.Default
        FrameExcel.Cursor = Cursors.Default

        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        FrameExcel.Cursor = Cursors.Default

        ' Language chooses the Japanese literal text; otherwise the message comes from the
        ' resources. The routine name is added so the source of the error can be told apart.
        If (Language) Then
            MsgBox("Excel指示計測タブの表示でエラーが発生しました。" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "(ReadyExcelMeasTab " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(My.Resources.str1062 & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "(ReadyExcelMeasTab " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

    End Sub

    Public Sub SetPlanMT()
        Dim i As Short

        ' Plan.MT is rebuilt in list order from ListMeasDevT, which must stay parallel to the
        ' ListMeasDev items; EnvIx is looked up again from DeviceList rather than kept from the
        ' earlier Plan.
        Plan.MTsCount = ListMeasDev.Items.Count

        For i = 0 To (Plan.MTsCount - 1)
            Plan.MT(i).DevIx = ListMeasDevT(i)
            Plan.MT(i).EnvIx = DeviceList.Dev_Env(ListMeasDevT(i))
        Next i

    End Sub

End Class
