' Validates the per-axis settings in the MINI grid before they are accepted. Grid columns from
' index 2 onward are axes, and the named constants below are row indices. Each column marked for
' use is checked in turn: decimal places for μm units, axis name, speeds, pitch, distance, pitch
' against distance, and turn count. After the loop come the shared speed rows and the
' interpolation selection. The first failure calls CheckInputErr on the offending cell and returns
' False, and d_MaxVal and d_MinVal are reassigned before each CheckPitch and CheckDist call.
Option Explicit On
Option Strict Off
Imports EVRAVIO.clsSGLOG
Partial Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 入力値チェック
    ''' </summary>
    ''' <remarks>入力チェック項目
    ''' (1)軸名称チェック
    ''' (2)駆動速度チェック
    ''' (3)移動ピッチチェック
    ''' (4)移動距離チェック
    ''' (5)ピッチと移動距離数字チェック
    ''' (6)折り返し回数チェック
    ''' (8)手動スピードチェック
    '''</remarks>
    Private Function CheckInputMINI() As Boolean

        ' Any runtime error jumps to err_Renamed, which reports it and makes the result False.
        On Error GoTo err_Renamed

        ' The result defaults to True, so it stays True only when no check returns early and no
        ' error is raised.
        CheckInputMINI = True
        ' These are row indices: Item takes (column, row), and each column is one axis. SPEED1
        ' starts four consecutive speed rows, 5 to 8, and row 9 is checked separately.
        Const SPEED1 As Short = 5
        Const PITCH As Short = 10
        Const DIST As Short = 11
        Const TURN As Short = 12
        Const NAME As Short = 2
        Const S_UND As Short = 4
        Const S_STEP As Short = 13
        Dim i, j As Short
        Dim ires As Short
        Dim ret As Short
        Dim flag, flag7 As Boolean
        Dim res, res1, res2 As Decimal
        With Me.FGridMINI
            ' Columns 0 and 1 are skipped, and row 1 of each column says whether that axis is in
            ' use.
            For ires = 2 To .ColumnCount - 1

                '使用するが選択されている時のみチェックする
                If (.Item(ires, 1).Value = "使用する" Or .Item(ires, 1).Value = My.Resources.str564) Then

                    If (.Item(ires, S_UND).Value = "μｍ" Or .Item(ires, S_UND).Value = My.Resources.str195) Then

                        ' With μm units, the number of decimal places that pitch and distance may
                        ' have is taken from the value in row 3.
                        j = GetSyosuKeta(.Item(ires, 3).Value)

                        ret = CheckSyosuKeta(.Item(ires, PITCH).Value, j)

                        ' ret is a Short, so it is compared against True converted to -1, and any
                        ' other result counts as a failure.
                        If ret <> True Then
                            ' Language selects the Japanese literal message, and otherwise the
                            ' text comes from resources.
                            If Language = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & j & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & j, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(Me.FGridMINI, PITCH, ires)
                            Return False
                        End If

                        ret = CheckSyosuKeta(.Item(ires, DIST).Value, j)

                        If ret <> True Then
                            If Language = True Then
                                MsgBox("移動距離：小数部は" & j & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & j, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(Me.FGridMINI, DIST, ires)
                            Return False
                        End If
                    End If



                    ' (1)軸名称チェック
                    If CheckAxisName(.Item(ires, NAME).Value) = False Then
                        CheckInputErr(Me.FGridMINI, NAME, ires)
                        Return False
                    End If

                    ' (2)駆動速度数値チェック
                    For i = 0 To 3
                        ret = CheckSpeed_MINI(.Item(ires, SPEED1 + i).Value)
                        ' エラー時処理
                        If ret <> 0 Then
                            CheckInputErr(Me.FGridMINI, SPEED1 + i, ires)
                            Return False
                        End If
                    Next i

                    ret = CheckSpeed_MINI(.Item(ires, 9).Value)
                    ' エラー時処理
                    If ret <> 0 Then
                        CheckInputErr(Me.FGridMINI, 9, ires)
                        Return False
                    End If

                    ' 移動ピッチ測定値　μmの場合　入力値の範囲は　Val(0.000)～Val(0.999)
                    ' 測定値　0.001の倍数
                    ' 移動距離測定値　μmの場合　入力値の範囲は　Val(0.000)～0.001 * 2^31
                    ' 移動距離測定値　0.001の倍数
                    ' mmの場合　入力は整数のみとする

                    ' データ設定
                    If (.Item(ires, S_UND).Value = "μｍ" Or .Item(ires, S_UND).Value = My.Resources.str195) Then
                        ' For μm, the upper bound is 2097151 times the row 3 value. For example, a
                        ' row 3 value of 0.001 gives 2097.151.
                        res = Val(&H1FFFFF)
                        res1 = Val(.Item(ires, 3).Value)
                        res2 = res * res1
                        d_MaxVal = res2
                        flag = True
                        flag7 = False
                    Else
                        ' For mm, the bound is 2097151 itself, and flag and flag7 are swapped so
                        ' the unit mode is passed to CheckPitch and CheckDist.
                        d_MaxVal = &H1FFFFF

                        flag = False
                        flag7 = True
                    End If

                    ' The lower bound mirrors the upper one, so 2097.151 gives -2097.151.
                    res = d_MaxVal
                    res1 = -1
                    res2 = res * res1
                    d_MinVal = res2

                    ' CheckPitch also receives the row 3 value and the distance in row 11.
                    ret = CheckPitch(.Item(ires, PITCH).Value, flag, flag7, Val(.Item(ires, 3).Value), Val(.Item(ires, 11).Value))

                    If ret <> True Then
                        CheckInputErr(Me.FGridMINI, PITCH, ires)
                        Return False
                    End If

                    ' データ設定
                    If (.Item(ires, S_UND).Value = "μｍ" Or .Item(ires, S_UND).Value = My.Resources.str195) Then
                        ' Before CheckDist, the lower bound is replaced by the row 3 value for μm,
                        ' or by 1 for mm.
                        d_MinVal = Val(.Item(ires, 3).Value)
                    Else
                        d_MinVal = 1
                    End If

                    ret = CheckDist(.Item(ires, DIST).Value, flag7)

                    If ret <> True Then
                        CheckInputErr(Me.FGridMINI, DIST, ires)
                        Return False
                    End If


                    ret = CheckPitchDist(.Item(ires, PITCH).Value, .Item(ires, DIST).Value)

                    If ret <> True Then
                        CheckInputErr(Me.FGridMINI, PITCH, ires)
                        Return False
                    End If


                    ' The turn count is checked against ColumnCount - 2, which is the number of
                    ' axis columns starting at index 2.
                    ret = CheckTurn(.Item(ires, TURN).Value, .ColumnCount - 2)

                    If ret <> True Then
                        CheckInputErr(Me.FGridMINI, TURN, ires)
                        Return False
                    End If
                End If
            Next ires


            ' 手動スピードデータチェック
            For i = 0 To 3
                ' (9)手動スピードチェック
                ret = CheckSpeed_MINI2(.Item(NAME, SPEED1 + i).Value, .Item(3, SPEED1 + i).Value)
                ' These rows are read from columns 2 and 3, with NAME reused as column index 2. An
                ' error marks speed row SPEED1 + i in column 2.
                If ret <> 0 Then
                    CheckInputErr(Me.FGridMINI, SPEED1 + i, NAME)
                    Return False
                End If
            Next i

            ' Row 9 gets the same two-column check as rows 5 to 8.
            ret = CheckSpeed_MINI2(.Item(NAME, 9).Value, .Item(3, 9).Value)

            If ret <> 0 Then
                CheckInputErr(Me.FGridMINI, 9, NAME)
                Return False
            End If

            ' **** 補間選択項目チェック ****
            If CheckUseHokan(Me.FGridMINI, S_STEP) = False Then
                Return False
            End If
        End With

        ' This exit stops a successful run from falling through into the error handler.
        Exit Function

err_Renamed:
        ' The message shows the form caption, the function name, the error number and its
        ' description.
        MsgBox(("[" & Me.Text & " CheckInputMINI]" & vbCrLf & Err.Number) & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInputMINI = False
    End Function
End Class
