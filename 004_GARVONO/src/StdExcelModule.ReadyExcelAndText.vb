' Prepares output for measurement results. SetKeisokuT parses a measurement string into a table of
' "W"/"#" items. ReadyExcel counts the result columns per axis into KekkaColNumT and KekkaColCnt,
' builds the column names in FixedColT, sizes the sheet arrays, and sets up the Excel sheet.
' WriteTextHeader then creates the text file and writes its header using those same module-level
' tables, so ReadyExcel must run first. WriteText appends one row of ResultT through the file
' number that WriteTextHeader opened. Each routine reports errors in Japanese or through resource
' strings, depending on Language.
Option Strict Off
Option Explicit On

Imports System.Reflection
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

Partial Module StdExcelModule

    ''' <summary>
    ''' Returns False on any malformed input, and Tbl may then keep the items parsed so far. Tbl is
    ''' filled from index 1, and index 0 is never touched. Example: "w10#1#2" becomes "W10", "#1",
    ''' "#2", and since a "#" item is present nothing is appended.
    ''' </summary>
    Private Function SetKeisokuT(ByRef KeisokuStr As String, ByRef Tbl() As String) As Boolean
        '測定データ文字列から測定データ項目配列を作成

        Dim i As Short
        Dim NewS As String
        Dim OneC As String
        Dim ResultNo As Short
        Dim ChkFlg As Boolean

        SetKeisokuT = True
        ' Upper-casing the input lets a lower-case "w" count as a marker; ByRef means the caller's
        ' string is changed too.
        KeisokuStr = UCase(KeisokuStr)

        For i = 1 To UBound(Tbl)
            Tbl(i) = ""
        Next i

        ChkFlg = False

        ' An empty string passes this check and the parse loop, so it ends up with only the
        ' automatic "#" items added below.
        If KeisokuStr <> "" Then
            If Not (VB.Left(KeisokuStr, 1) = "W") And Not (VB.Left(KeisokuStr, 1) = "#") Then
                SetKeisokuT = False
                Exit Function
            End If
        End If

        ResultNo = 1
        NewS = ""

        For i = 1 To Len(KeisokuStr)
            OneC = Mid(KeisokuStr, i, 1)
            Select Case OneC
                Case "W", "#"   '1項目ごとの先頭
                    ' NewS is empty only at the first character, which the earlier check
                    ' guarantees is a marker.
                    If NewS = "" Then
                        NewS = OneC
                    Else
                        ' A marker that directly follows another marker leaves an item with no
                        ' digits.
                        If Len(NewS) <= 1 Then '1項目が"W"あるいは"#"のみのとき
                            SetKeisokuT = False
                            Exit Function
                        End If
                        If VB.Left(NewS, 1) = "#" Then ChkFlg = True '1項目が"#"のとき
                        If ResultNo > UBound(Tbl) Then
                            SetKeisokuT = False
                            Exit Function
                        End If
                        Tbl(ResultNo) = NewS
                        ResultNo = ResultNo + 1
                        NewS = OneC
                    End If

                    '次の1項目へ

                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    ' A digit is only valid after a marker has started the current item.
                    Select Case VB.Left(NewS, 1)
                        Case "W", "#" '先頭が"W"あるいは"#"
                            NewS = NewS & OneC
                        Case Else
                            SetKeisokuT = False
                            Exit Function
                    End Select

                ' Any character other than W, # or a digit, such as a space or comma, rejects the
                ' whole string.
                Case Else
                    SetKeisokuT = False
                    Exit Function
            End Select
        Next i

        ' Flushes the last item, because no following marker triggered its storage inside the
        ' loop.
        If NewS <> "" Then
            If Len(NewS) <= 1 Then '1項目が"W"あるいは"#"のみのとき
                SetKeisokuT = False
                Exit Function
            End If
            If VB.Left(NewS, 1) = "#" Then ChkFlg = True '1項目が"#"のとき
            If ResultNo > UBound(Tbl) Then 'ResultNoが配列サイズの上限値を超える(ResultNoの途中でW/#が変わった)とき
                SetKeisokuT = False
                Exit Function
            End If
            Tbl(ResultNo) = NewS
            ResultNo = ResultNo + 1
        End If

        ' With no explicit "#" item, one item per MTs entry is appended. Example: "W5" with
        ' Plan.MTsCount = 3 gives "W5", "#1", "#2", "#3", which needs UBound(Tbl) of at least 4.
        If Not ChkFlg Then

            For i = 1 To Plan.MTsCount
                If ResultNo > UBound(Tbl) Then
                    SetKeisokuT = False
                    Exit Function
                End If
                Tbl(ResultNo) = "#" & i
                ResultNo = ResultNo + 1
            Next i
        End If

        ' Each W item must be at most four digits with a value from 1 to 3600. Exit For leaves the
        ' result False.
        For i = 1 To UBound(Tbl)
            If VB.Left(Tbl(i), 1) = "W" Then
                If Len(Tbl(i)) > 5 Then '"W"+4桁
                    SetKeisokuT = False
                    Exit For
                End If

                NewS = Mid(Tbl(i), 2, Len(Tbl(i)) - 1)
                If Not IsNumeric(NewS) Then '"W"以降に数値以外?
                    SetKeisokuT = False
                    Exit For
                End If

                If Val(NewS) < 1 Or Val(NewS) > 3600 Then
                    SetKeisokuT = False
                    Exit For
                End If

            End If
        Next i
    End Function

    ''' <summary>
    ''' Returns False after reporting, either when the column count overflows or on any runtime
    ''' error. An empty Plan.ExcelFileName still builds every column table and returns True without
    ''' touching a workbook.
    ''' </summary>
    Public Function ReadyExcel() As Boolean
        On Error GoTo ReadyExcel_Error

        Dim i As Short, j As Short, k As Short
        Dim s As String

        ReadyExcel = True
        KekkaColCnt = 0

        ReDim KekkaColNumT(Plan.AxesCount - 1)

        ' DevType 1, 3 and 5 take one column each. Types 2 and 4 take Data_Div columns, or one
        ' when Data_Div is 0. Any other type keeps a count of 0 and gets no column. Example: a
        ' type-1 axis plus a type-2 axis with Data_Div 3 gives {1, 3} and KekkaColCnt = 4.
        For i = 0 To Plan.AxesCount - 1
            If Plan.Axis(i).DevType = 1 Then
                KekkaColNumT(i) = 1
                KekkaColCnt = KekkaColCnt + 1
            ElseIf Plan.Axis(i).DevType = 3 Then
                KekkaColNumT(i) = 1
                KekkaColCnt = KekkaColCnt + 1
            ElseIf Plan.Axis(i).DevType = 2 Then
                If EnvKeisoku.Data_Div(Plan.Axis(i).EnvIx) = 0 Then
                    KekkaColNumT(i) = 1
                    KekkaColCnt = KekkaColCnt + 1
                Else
                    KekkaColNumT(i) = EnvKeisoku.Data_Div(Plan.Axis(i).EnvIx)
                    KekkaColCnt = KekkaColCnt + EnvKeisoku.Data_Div(Plan.Axis(i).EnvIx)
                End If
            ElseIf Plan.Axis(i).DevType = 4 Then
                If EnvKeisoku.Data_Div(Plan.Axis(i).EnvIx) = 0 Then
                    KekkaColNumT(i) = 1
                    KekkaColCnt = KekkaColCnt + 1
                Else
                    KekkaColNumT(i) = EnvKeisoku.Data_Div(Plan.Axis(i).EnvIx)
                    KekkaColCnt = KekkaColCnt + EnvKeisoku.Data_Div(Plan.Axis(i).EnvIx)
                End If
            ElseIf Plan.Axis(i).DevType = 5 Then
                KekkaColNumT(i) = 1
                KekkaColCnt = KekkaColCnt + 1
            End If
        Next i

        ' The limit is 256 columns, and plan type 2 needs one more column for the Mark column
        ' written below.
        If KekkaColCnt > 256 Then
            If Language = True Then
                s = "データ数がExcelの列範囲の最大値(256個)を超えています。"
                Exl_Error(s)
            Else
                s = My.Resources.str1074
                Exl_Error(s)
            End If
            ReadyExcel = False
            Exit Function
        End If

        If Plan.type = 2 Then
            If KekkaColCnt + 1 > 256 Then
                If Language = True Then
                    s = "データ数がExcelの列範囲の最大値(256個)を超えています。"
                    Exl_Error(s)
                Else
                    s = My.Resources.str1074
                    Exl_Error(s)
                End If
                ReadyExcel = False
                Exit Function
            End If
        End If

        ' FixedColT is 1-based, with j walking the columns in the same axis order used by
        ' WriteTextHeader.
        ReDim FixedColT(KekkaColCnt)

        j = 1

        For i = 0 To Plan.AxesCount - 1
            If Plan.Axis(i).DevType = 3 Then
                FixedColT(j) = DeviceList.Dev_Name(Plan.Axis(i).DevIx)
                j = j + 1
            ElseIf Plan.Axis(i).DevType = 1 Then
                ' For example, a device "Stage" with axis name "X" gives the column name
                ' "Stage_X".
                FixedColT(j) = DeviceList.Dev_Name(Plan.Axis(i).DevIx) & "_" & EnvController.AxisName(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx)
                j = j + 1
            ElseIf Plan.Axis(i).DevType = 2 Then
                For k = 0 To KekkaColNumT(i) - 1
                    ' A type-2 or type-4 device "DMM" with three columns gives "DMM_Data1",
                    ' "DMM_Data2" and "DMM_Data3".
                    FixedColT(j) = DeviceList.Dev_Name(Plan.Axis(i).DevIx) & "_Data" & k + 1
                    j = j + 1
                Next k
            ElseIf Plan.Axis(i).DevType = 4 Then
                For k = 0 To KekkaColNumT(i) - 1
                    FixedColT(j) = DeviceList.Dev_Name(Plan.Axis(i).DevIx) & "_Data" & k + 1
                    j = j + 1
                Next k
            ElseIf Plan.Axis(i).DevType = 5 Then
                FixedColT(j) = DeviceList.Dev_Name(Plan.Axis(i).DevIx)
                j = j + 1
            End If
        Next i

        ' The fixed column count and the result column count both equal the total computed above,
        ' and ResultTCnt later bounds WriteText's row.
        FixedColTCnt = KekkaColCnt

        ResultTCnt = KekkaColCnt

        ' A single-sheet plan shows one sheet, while a multi-sheet plan shows InstSheetCnt sheets.
        If Plan.MultiSheet = False Then
            ReDim DispSheetNoT(0)
            DispSheetCnt = 1
        Else
            ReDim DispSheetNoT(InstSheetCnt - 1)
            DispSheetCnt = InstSheetCnt
        End If


        DispBookName = ""

        If Plan.ExcelFileName = "" Then
            Exit Function
        End If

        ExcelFileName = Plan.ExcelFileName

        If ReadyExcelFile() = False Then
            ReadyExcel = False
            Exit Function
        End If

        ' Only the first display sheet gets the header cell for type-2 plans: row 1, just after
        ' the last data column, with colour index 40 and a black border.
        With xlApp.workbooks(DispBookName).worksheets(DispSheetNoT(0))
            If Plan.type = 2 Then
                i = FixedColTCnt + 1
                If Language = True Then
                    .Cells(1, i).value = "マーク"
                Else
                    .Cells(1, i).value = "Mark"
                End If
                .Cells(1, i).Interior.ColorIndex = 40
                .Cells(1, i).BorderAround(, , , RGB(0, 0, 0))
            End If
        End With

        Exit Function

ReadyExcel_Error:

        If Language = True Then
            s = "測定データの出力先ファイルの準備でエラーが発生しました。" & vbCrLf & vbCrLf & _
            "(ReadyExcel " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(s)
        Else
            s = My.Resources.str1090 & vbCrLf & vbCrLf & _
            "(ReadyExcel " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(s)
        End If
        ReadyExcel = False

    End Function

    ''' <summary>
    ''' Joins ResultT(0) through ResultT(ResultTCnt - 1) with Text_SEPARATOR, writes them as one
    ''' line, and returns True on success.
    ''' </summary>
    Public Function WriteText(ByRef FileNo As Short) As Boolean
        On Error GoTo WriteText_Error

        Dim i As Short
        Dim s As String
        Dim s1 As String

        WriteText = True

        s1 = ""

        For i = 0 To ResultTCnt - 1
            s1 = s1 & ResultT(i) & Text_SEPARATOR
        Next i

        ' Drops the final character, which is the trailing separator when Text_SEPARATOR is one
        ' character. Example: "1.2,3," becomes "1.2,3".
        s1 = Mid(s1, 1, Len(s1) - 1)

        PrintLine(FileNo, s1)

        Exit Function

WriteText_Error:

        If Language = True Then
            s = "テキストファイルの書込みでエラーが発生しました。" & vbCrLf & vbCrLf & _
            "(WriteText " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(s)
        Else
            s = My.Resources.str1071 & vbCrLf & vbCrLf & _
            "(WriteText " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(s)
        End If

        ' On a write failure the file is closed and the open flag cleared, so the caller must call
        ' WriteTextHeader again before writing more rows.
        FileClose(FileNo)

        EmdFileOpenFlg = False
        WriteText = False

    End Function

    ''' <summary>
    ''' Allocates a new file number into FileNo for WriteText to use later. It opens
    ''' Plan.CsvFileName for output, replacing any existing file, then writes the header block
    ''' followed by one line of column names.
    ''' </summary>
    Public Function WriteTextHeader(ByRef FileNo As Short) As Boolean
        On Error GoTo WriteText_Error

        Dim i As Short, j As Short, k As Short
        Dim s As String, s1 As String

        WriteTextHeader = True

        FileNo = FreeFile()

        FileOpen(FileNo, Plan.CsvFileName, OpenMode.Output)

        ' The flag is raised right after opening, and the error handler resets it when it closes
        ' the file.
        EmdFileOpenFlg = True

        s1 = "[" & "Version" & "]" & Text_SEPARATOR & My.Application.Info.Title & Chr(32) & VerStr

        PrintLine(FileNo, s1)

        If Language = True Then

            s1 = "測定日" & Text_SEPARATOR & MeasStartTime
            PrintLine(FileNo, s1)

            ' With no settings file loaded, the settings line is written with an empty value.
            If EMSFile = "" Then
                s1 = "設定ファイル名" & Text_SEPARATOR & ""
            Else
                s1 = "設定ファイル名" & Text_SEPARATOR & EMSCurPath

            End If

            PrintLine(FileNo, s1)

            s1 = "コメント" & Text_SEPARATOR & Plan.Comment
            PrintLine(FileNo, s1)

            s1 = "[軸情報]" & Text_SEPARATOR & CStr(Plan.AxesCount)
            PrintLine(FileNo, s1)

            s1 = "指示ファイル名" & Text_SEPARATOR & Plan.InstructionFileName
            PrintLine(FileNo, s1)

            s1 = "" & Text_SEPARATOR & ""
            PrintLine(FileNo, s1)

            ' The data line records ResultTCnt, the number of values WriteText puts on each row.
            s1 = "[測定データ]" & Text_SEPARATOR & CStr(ResultTCnt)
            PrintLine(FileNo, s1)

        Else

            s1 = My.Resources.str1075 & Text_SEPARATOR & MeasStartTime
            PrintLine(FileNo, s1)

            If EMSFile = "" Then
                s1 = My.Resources.str1091 & Text_SEPARATOR & ""
            Else
                s1 = My.Resources.str1091 & Text_SEPARATOR & EMSCurPath

            End If

            PrintLine(FileNo, s1)

            s1 = My.Resources.str510 & Text_SEPARATOR & Plan.Comment
            PrintLine(FileNo, s1)

            s1 = My.Resources.str1092 & Text_SEPARATOR & CStr(Plan.AxesCount)
            PrintLine(FileNo, s1)

            s1 = My.Resources.str1094 & Text_SEPARATOR & Plan.InstructionFileName
            PrintLine(FileNo, s1)

            s1 = "" & Text_SEPARATOR & ""
            PrintLine(FileNo, s1)

            s1 = My.Resources.str1093 & Text_SEPARATOR & CStr(ResultTCnt)
            PrintLine(FileNo, s1)

        End If

        s1 = ""
        j = 1

        For i = 0 To Plan.AxesCount - 1
            ' One name per result column: KekkaColNumT(i) columns for axis i.
            For k = 1 To KekkaColNumT(i)

            ' An axis with a valid AxisIx gets its unit in brackets, for example "Stage_X(mm)".
            ' Without an axis index, both language branches write the bare name.
            If Plan.Axis(i).AxisIx <> -1 Then

                s1 = s1 & FixedColT(j) & "(" & EnvController.unit(Plan.Axis(i).EnvIx, Plan.Axis(i).AxisIx) & ")" & Text_SEPARATOR

            Else
                If Language = True Then

                    s1 = s1 & FixedColT(j) & Text_SEPARATOR

                Else

                    s1 = s1 & FixedColT(j) & Text_SEPARATOR

                End If

            End If
            j = j + 1
            Next k

        Next i

        ' Each name is followed by a separator, including the last one on the line.
        PrintLine(FileNo, s1)

        Exit Function

WriteText_Error:

        If Language = True Then
            s = "テキストファイルの書込みでエラーが発生しました。" & vbCrLf & vbCrLf & _
            "(WriteTextHeader " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(s)
        Else
            s = My.Resources.str1071 & vbCrLf & vbCrLf & _
            "(WriteTextHeader " & CStr(Err.Number) & " " & Err.Description & ")"
            Exl_Error(s)
        End If

        ' The file opened above is closed on failure, so FileNo no longer refers to an open file.
        FileClose(FileNo)

        EmdFileOpenFlg = False
        WriteTextHeader = False

    End Function

End Module
