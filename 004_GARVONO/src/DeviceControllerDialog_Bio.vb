' Checks the entries of two grids on DeviceControllerDialog, one for the Bio command and one for
' the PKA command. In each grid every column from index 2 on is a group and each row is one
' setting. Each function walks the groups marked in use and runs a fixed series of checks: decimal
' places, axis name, speed or pulse amount, pitch, distance, distance/pitch ratio and turn count.
' At the first failure it passes the cell to CheckInputErr and returns False, and the grid-wide
' interpolation check runs only after every group passes. Range limits reach the checks through
' the form fields d_MaxVal and d_MinVal, which are reassigned before each call.
Option Strict Off
Option Explicit On
Imports GARVONO.Types
Imports EVRAVIO.FileControl
Imports SGSelect.SelectDataBase

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '=========================================================================================
    ''' <summary>
    '''     Bio ｺﾏﾝﾄﾞ入力のﾁｪｯｸ処理</summary>
    ''' <returns>
    '''     True  : Ok</returns>
    '=========================================================================================
    Private Function CheckInputBio() As Boolean
        ' Any runtime error in the body, such as a cell value that cannot be converted, jumps to
        ' ErrorHandler, which reports it and returns False.
        On Error GoTo ErrorHandler

        ' The result starts as success; only the early Returns and the handler turn it to False.
        CheckInputBio = True
        Dim Kizami As Double    '刻み
        Dim i As Short  'ｶｳﾝﾀ
        Dim k As Short  'ｶｳﾝﾀ
        Dim SyosuKeta As Short
        Dim STR1 As String
        Dim STR2 As String
        Dim KyorishoteiFlag As Boolean
        Dim B As Boolean
        Dim STR As String
        Dim axis As Short

        STR1 = ""
        STR2 = ""
        STR = ""

        '各々の軸
        With FGrid2XX
            ' Item takes (column, row), so i selects a group column and the second index selects
            ' the setting row.
            For i = 2 To FGrid2XX.ColumnCount - 1
                ' A column whose row 1 holds any other value is skipped, and none of its checks
                ' run.
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then    'ﾙｰﾌﾟ動作
                    ' 移動ピッチ, (始点, 用途により)終点 移動距離を計算するのに必要な[小数部桁数]を求める
                    '[注意!]MkType : MK_LIN_POS2_xx=62～65 , MK_LIN_REV2_xx=66～69
                    SyosuKeta = Me.GetSyosuKeta(.Item(i, 3).Value)
                    ' With mm the count from GetSyosuKeta on row 3 is raised by three, so a count
                    ' of 2 lets the pitch and distance carry up to 5 decimals.
                    If .Item(i, 4).Value = "mm" Then
                        SyosuKeta = SyosuKeta + 3
                    End If
                    ' 移動ピッチ 入力ﾁｪｯｸ   
                    If Not Me.CheckSyosuKeta(.Item(i, 12).Value, SyosuKeta) Then
                        ' When Language is True the message is shown in Japanese; otherwise it
                        ' uses the resource text with an English suffix, and the same pattern
                        ' repeats below.
                        If Language = True Then
                            MsgBox("移動ﾋﾟｯﾁ：小数部は" & SyosuKeta & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str556 & " : Decimal places is to " & SyosuKeta, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        ' The failing cell (row 12, column i) goes to CheckInputErr, and the
                        ' return skips every remaining check in this column and in later columns.
                        Call CheckInputErr(FGrid2XX, 12, i)
                        Return (False)
                    End If

                    ' 移動距離 入力ﾁｪｯｸ    
                    If Not Me.CheckSyosuKeta(.Item(i, 13).Value, SyosuKeta) Then
                        If Language = True Then
                            MsgBox("移動距離：小数部は" & SyosuKeta & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str557 & " : Decimal places is to " & SyosuKeta, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        Call CheckInputErr(FGrid2XX, 13, i)
                        Return (False)
                    End If

                    '軸名称
                    If (Not Me.CheckAxisName(.Item(i, 2).Value)) Then
                        Call CheckInputErr(FGrid2XX, 2, i)
                        Return (False)
                    End If

                    ' 速度(XY,Z,R,A)
                    For k = 0 To 3
                        ' Rows 5 to 8 hold the XY, Z, R and A speeds; each is split into three
                        ' strings and then checked by CheckSpeed_Bio, and a failure marks row 5+k
                        ' whatever nonzero value came back.
                        If Not Me.SeparateSpeed(.Item(i, 5 + k).Value, STR1, STR2, STR) Then
                            If Language = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGrid2XX, 5 + k, i)
                            Return (False)
                        Else
                            axis = Me.CheckSpeed_Bio(STR1, STR2, STR, (MarkType))
                            If axis <> 0 Then
                                Call CheckInputErr(FGrid2XX, 5 + k, i)
                                Return (False)
                            End If
                        End If
                    Next
                    ' 速度(I,J)
                    axis = Me.CheckSpeed_Bio(.Item(i, 9).Value, .Item(i, 10).Value, .Item(i, 11).Value, (MarkType))
                    ' Rows 9 to 11 go in unsplit, and the nonzero return chooses the cell to mark:
                    ' 1 marks row 9, 2 marks row 10 and 3 marks row 11.
                    If axis <> 0 Then
                        Call CheckInputErr(FGrid2XX, axis + 8, i)
                        Return (False)
                    End If

                    ' 移動距離,移動ピッチ最大入力値の設定(ﾐﾘﾒｰﾄﾙ/ｲﾝﾁ指定毎)
                    Select Case (.Item(i, 4).Value)
                        ' Row 4 decides the limits, and any unit other than "mm" falls to the inch
                        ' branch.
                        Case "mm"
                            ' MarkType pairs 62/66, 63/67, 64/68 and 65/69 share one step, and
                            ' each maximum is 1000 minus the step, e.g. 1000 − 0.00002 =
                            ' 999.99998.
                            Select Case (MarkType)
                                Case 62, 66 'mm,0.00001刻み 
                                    d_MaxVal = 999.99999
                                    Kizami = 0.00001
                                Case 63, 67 'mm,0.00002刻み
                                    d_MaxVal = 999.99998
                                    Kizami = 0.00002
                                Case 64, 68 'mm,0.00005刻み
                                    d_MaxVal = 999.99995
                                    Kizami = 0.00005
                                Case 65, 69 'mm,0.0001刻み
                                    d_MaxVal = 999.9999
                                    Kizami = 0.0001
                            End Select
                        Case Else           'inch
                            ' The inch steps are a thousand times the mm steps, and each maximum
                            ' is 1000000 minus the step, so 63/67 gives 0.02 and 999999.98.
                            Select Case (MarkType)
                                Case 62, 66 '0.01刻み
                                    d_MaxVal = 999999.99
                                    Kizami = 0.01
                                Case 63, 67 '0.02刻み
                                    d_MaxVal = 999999.98
                                    Kizami = 0.02
                                Case 64, 68 '0.05刻み
                                    d_MaxVal = 999999.95
                                    Kizami = 0.05
                                Case 65, 69 '0.1刻み
                                    d_MaxVal = 999999.9
                                    Kizami = 0.1
                            End Select
                    End Select
                    ' 最大入力値の符号を逆にして [最小入力値] とする
                    d_MinVal = CDbl(CDec(d_MaxVal) * -1)

                    'Form2 : 移動ピッチ入力チェック 2006/06/09 VER9/(Form1.vb : CheckInput)
                    '                               2006/07/13 追加 (Form2)
                    '                               2006/07/20 次の「警告分岐１」に影響する為、ここに移動
                    KyorishoteiFlag = False
                    B = False   'False:移動ピッチ=0を許可しない / True:移動ピッチ=0を許可する
                    If Not Me.CheckPitch(.Item(i, 12).Value, KyorishoteiFlag, B, Kizami, Val(.Item(i, 13).Value)) Then
                        Call CheckInputErr(FGrid2XX, 12, i)
                        Return (False)
                    End If
                    ' 移動ピッチの最小入力値を決定
                    d_MinVal = Kizami

                    'Form2 : 移動距離入力チェック 2006/06/09 VER9/(Form1.vb : CheckInput)
                    '                             2006/07/13 追加 (Form2)
                    B = False   'False:移動距離=0(ver9では不許可) / True:移動ピッチ=0を許可する
                    ' d_MinVal was replaced by Kizami just above, so the distance check gets a
                    ' lower bound of one step (0.00002 for MarkType 63 in mm), while d_MaxVal
                    ' keeps the value set for the pitch.
                    If Not Me.CheckDist(.Item(i, 13).Value, B) Then
                        Call CheckInputErr(FGrid2XX, 13, i)
                        Return (False)
                    End If

                    'Form2 : 移動距離÷移動ピッチの結果が「2～99999」であるかチェック 2006/06/09 VER9/(Form1.vb : CheckInput)
                    '                                                                  2006/07/13 追加 (Form2)
                    If Not Me.CheckPitchDist(.Item(i, 12).Value, .Item(i, 13).Value) Then
                        ' A failed distance/pitch ratio marks the pitch cell, row 12, not the
                        ' distance.
                        Call CheckInputErr(FGrid2XX, 12, i)
                        Return (False)
                    End If

                    'Form2 : 折り返し回数入力チェック 2006/06/09 VER9/(Form1.vb : CheckInput)
                    '                                   2006/07/13 追加 (Form2)
                    If Not Me.CheckTurn(.Item(i, 14).Value, .ColumnCount - 2) Then
                        ' ColumnCount − 2 is the number of group columns; a grid with 10 columns
                        ' has groups 2 to 9, which is 8.
                        Call CheckInputErr(FGrid2XX, 14, i)
                        Return (False)
                    End If
                End If
            Next
        End With

        '*****(ｸﾞﾙｰﾌﾟ8,9)　補間 入力ﾁｪｯｸ
        If Not CheckUseHokan(FGrid2XX, 15) Then
            ' The row 15 interpolation check runs once for the whole grid, after every used column
            ' has passed.
            Return (False)
        End If

        ' Only the success path gets here, so the result stays True and the handler is not
        ' entered.
        Exit Function

        '*****ｴﾗｰﾊﾝﾄﾞﾗ*****
ErrorHandler:
        ' The message names the form caption and this function, followed by the error number and
        ' description.
        MsgBox("[" & MyBase.Text & " CheckInputBio]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInputBio = False

    End Function

    '=========================================================================================
    ''' <summary>
    '''     PKA ｺﾏﾝﾄﾞ入力のﾁｪｯｸ処理</summary>
    ''' <returns>
    '''     True  : Ok</returns>
    '=========================================================================================
    Private Function CheckInputPKA() As Boolean
        ' Same handler pattern as CheckInputBio: a runtime error is reported and the function
        ' returns False.
        On Error GoTo ErrorHandler

        CheckInputPKA = True
        Dim i As Short      'ｶｳﾝﾀ(行)
        Dim SyosuKeta As Short
        Dim KyorishoteiFlag As Boolean
        Dim B As Boolean
        Dim WorkA As Object
        Dim WorkB As Object
        Dim WorkC As Object

        '*****各々のグループ
        With FGridPKA
            ' The column layout matches the Bio grid, but the rows differ: 3 is the per-pulse
            ' amount, 4 the unit, 5 the pitch, 6 the distance, 7 the turns and 8 the
            ' interpolation.
            For i = 2 To FGridPKA.ColumnCount - 1
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then    'ﾙｰﾌﾟ動作
                    ' 始点, 終点 移動距離を計算するのに必要な[小数部桁数]を求める
                    ' [注意!]MkType : MK_LIN_POS2_xx=62～65 , MK_LIN_REV2_xx=66～69
                    If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or
                        (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
                        ' 1ﾊﾟﾙｽ移動量　入力ﾁｪｯｸ   
                        If Not (Me.CheckSyosuKeta(.Item(i, 3).Value, 15)) Then
                            ' Decimal places are checked only for μm or degree units, given as
                            ' literal text or resource text, and the per-pulse amount may have at
                            ' most 15.
                            If Language = True Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : Decimal places is to 15.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridPKA, 3, i)
                            Return (False)
                        End If
                        ' Unlike Bio, no three is added, so the pitch and distance may carry no
                        ' more decimals than GetSyosuKeta counts for the per-pulse amount.
                        SyosuKeta = Me.GetSyosuKeta(.Item(i, 3).Value)
                        ' 移動ピッチ 入力ﾁｪｯｸ   
                        If Not (Me.CheckSyosuKeta(.Item(i, 5).Value, SyosuKeta)) Then
                            If Language = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & SyosuKeta & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & SyosuKeta, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridPKA, 5, i)
                            Return (False)
                        End If
                        ' 移動距離 入力ﾁｪｯｸ   
                        If Not (Me.CheckSyosuKeta(.Item(i, 6).Value, SyosuKeta)) Then
                            If Language = True Then
                                MsgBox("移動距離：小数部は" & SyosuKeta & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & SyosuKeta, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridPKA, 6, i)
                            Return (False)
                        End If
                    End If

                    'Add Start 2008.04.01 final
                    '軸名称
                    If (Not Me.CheckAxisName(.Item(i, 2).Value)) Then
                        Call CheckInputErr(FGridPKA, 2, i)
                        Return (False)
                    End If

                    ' ==== 入力ﾁｪｯｸ : 1ﾊﾟﾙｽ移動量 (Form2 - CheckInput() : 69～)
                    If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or
                        (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
                        ' CheckPulseRate runs only for the μm and degree units; other units skip
                        ' it.
                        If Not Me.CheckPulseRate(.Item(i, 3).Value) Then
                            Call CheckInputErr(FGridPKA, 3, i)
                            Return (False)
                        End If
                    End If
                    ' ==== Form2 : 移動ピッチ入力チェック (Form2 - CheckInput() : 149～)
                    If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or
                        (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
                        ' The maximum is 9999999 × the per-pulse amount, multiplied as Decimal
                        ' through late-bound Object variables; 0.5 gives 4999999.5, and
                        ' non-numeric text gives 0 through Val.
                        WorkA = 9999999D
                        WorkB = CDec(Val(.Item(i, 3).Value))
                        WorkC = WorkA * WorkB
                        d_MaxVal = CDbl(WorkC)       ' 最大入力値  ×1ﾊﾟﾙｽ移動量
                        ' These units disallow a zero pitch (B False) and set KyorishoteiFlag;
                        ' other units get a fixed 9999999.0, B True and the flag False.
                        KyorishoteiFlag = True
                        B = False
                    Else
                        d_MaxVal = 9999999.0  ' 最大入力値
                        KyorishoteiFlag = False
                        B = True
                    End If
                    ' The minimum is the maximum negated through Decimal, so 4999999.5 becomes
                    ' −4999999.5.
                    WorkA = CDec(d_MaxVal)
                    WorkB = -1D
                    WorkC = WorkA * WorkB
                    d_MinVal = CDbl(WorkC)
                    ' Val of the per-pulse amount goes where CheckInputBio passes Kizami, and it
                    ' is passed for every unit.
                    If Not (Me.CheckPitch(.Item(i, 5).Value, KyorishoteiFlag, B, Val(.Item(i, 3).Value), Val(.Item(i, 6).Value))) Then
                        Call CheckInputErr(FGridPKA, 5, i)
                        Return (False)
                    End If
                    ' ==== Form2 : 移動距離入力チェック (Form2 - CheckInput() : 202～)
                    If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or
                        (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
                        ' The distance's lower bound is one per-pulse amount for μm or degree, or
                        ' 1.0 otherwise.
                        d_MinVal = Val(.Item(i, 3).Value)     '1パルス移動量
                    Else
                        d_MinVal = 1.0
                    End If
                    ' B still holds the value chosen for the pitch, so the zero rule for the
                    ' distance also follows the unit.
                    If Not (Me.CheckDist(.Item(i, 6).Value, B)) Then
                        Call CheckInputErr(FGridPKA, 6, i)
                        Return (False)
                    End If
                    ' ==== Form2 : 距離/ﾋﾟｯﾁの値チェック (Form2 - CheckInput() : 237～)
                    If Not (Me.CheckPitchDist(.Item(i, 5).Value, .Item(i, 6).Value)) Then
                        ' A failed distance/pitch ratio marks the pitch cell, row 5.
                        Call CheckInputErr(FGridPKA, 5, i)
                        Return (False)
                    End If
                    ' ==== Form2 : 折り返し回数入力チェック (Form2 - CheckInput() : 644～)
                    If Not (Me.CheckTurn(.Item(i, 7).Value, CShort((.ColumnCount - 2)))) Then
                        ' The group count is converted with CShort before CheckTurn is called.
                        Call CheckInputErr(FGridPKA, 7, i)
                        Return (False)
                    End If
                End If
            Next i
        End With

        '*****(ｸﾞﾙｰﾌﾟ8,9)　補間 入力ﾁｪｯｸ
        If Not CheckUseHokan(FGridPKA, 8) Then
            ' The interpolation check for this grid reads row 8 and runs once after every used
            ' column has passed.
            Return (False)
        End If

        Exit Function

        '*****ｴﾗｰﾊﾝﾄﾞﾗ*****
ErrorHandler:
        MsgBox("[" & MyBase.Text & " CheckInputPKA]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        ' Any error caught by the handler makes the result False, even though it started as True.
        CheckInputPKA = False
    End Function

End Class
