' Runs one complete measurement pass in Excel: either an automatic test or a check of test
' results, then opening the setting workbook, then each named sheet in turn through
' Exl_StartSheet. Before each sheet, the shared state Rw, Cl, OldIF, OldID and StartFlg is reset.
' Afterwards, workbooks may be closed, Excel quit, and the process ended, with any runtime error
' reported and returning False.
Imports GARVONO.stdDefine
Imports GARVONO.StdModule

Partial Module stdExcel

    '*------------------------------------------------------------------------------
    '*  NAME: Exl_Start() 
    '*  機能：シート検索ＳＴＡＲＴ
    '*  戻値：
    '*   Boolean: True or False
    '*     False 異常終了
    '*  備考：
    '*------------------------------------------------------------------------------

    Public Function Exl_Start() As Boolean

        On Error GoTo Exl_Start_Err

        Dim i As Short
        Dim wb As Object 'シートをCloseする場合は、Variantでないとエラーになる
        Dim ans As Boolean
        ' ans starts True, and only a failed sheet turns it False; the loop still goes on to the
        ' remaining sheets.
        ans = True

        If Auto_Test = True Then
            TestDuringForm.Show()
            If Exl_AutoTest() = False Then
                TestDuringForm.Close()
                Exl_Start = False
                Exit Function
            End If
            TestDuringForm.Close()
        ElseIf Exl_ConfirmTestResult() = False Then
            ' The result is never set on this path, so the function returns the Boolean default
            ' False.
            Exit Function
        End If

        '測定設定シートOPEN
        If Exl_CheckInstBookOpen() = False Then
            Exl_Start = False
            Exit Function
        End If

        'EXCELデフォルトの表示モード設定
        xlApp.Visible = True
        With xlApp
            Select Case WindowSize
                Case 0
                Case 1
                    .WindowState = CShort(-4137)
                Case 2
                    .WindowState = CShort(-4140)
            End Select
        End With

        AllStartFlg = True

        '指定されたシートが終る迄、ＬＯＯＰ
        For i = 0 To 127

            ' Slots with an empty name are skipped; each named sheet starts at row 1, column 1,
            ' with OldIF and OldID at -1.
            If InstSheet(i).Name <> "" Then
                Rw = 1
                Cl = 1
                OldIF = -1
                OldID = -1
                StartFlg = True

                If Exl_StartSheet(i) = False Then
                    ans = False
                End If
            End If
            ' AllStartFlg is set True before the loop, so only code reached through Exl_StartSheet
            ' can clear it and skip the remaining slots.
            If Not AllStartFlg Then
                Exit For
            End If
        Next

        With xlApp
            .Visible = True
        End With

        If ExlClose = True Then
            For Each wb In xlApp.workbooks
                ' With ExlCloseMsg set, Close and Quit get no save option, leaving Excel's own
                ' prompts; otherwise every workbook is saved and alerts are turned off before
                ' quitting.
                If ExlCloseMsg Then
                    wb.Close()
                Else
                    wb.Close(savechanges:=True)
                End If
            Next
            If ExlCloseMsg Then
                xlApp.Quit()
            Else
                With xlApp
                    .DisplayAlerts = False
                    .Quit()
                End With
            End If
        End If

        'エクセルプロセスの終了
        Exl_Quit()

        If BeepSound = True Then
            Console.Beep(1000, 3000)
        End If

        Exl_Start = ans
        Exit Function

Exl_Start_Err:
        ' The error number and description go to Exl_Error_SGTERM, prefixed with this function's
        ' name.
        Call Exl_Error_SGTERM("[Exl_Start]" & vbCrLf & Err.Number & " " & Err.Description)

        Exl_Start = False

    End Function

End Module
