' Validates the per-axis settings in the FGridMS grid, where each column from index 2 onward is
' one axis and each row is one field. For every axis marked as in use, it checks decimal places,
' axis name, pulse rate, pitch, distance, pitch against distance, and turn. It stops at the first
' failure, shows a message and passes the bad cell to CheckInputErr. The pitch and distance limits
' live in the class fields d_MaxVal and d_MinVal, which this method sets right before those
' checks, so the steps must stay in order. A final CheckUseHokan call covers the whole grid.
Option Strict Off
Option Explicit On


Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

#Region "Input check"
    ''' <summary>
    ''' FGridMS UnitType Check 入力前準備
    ''' </summary>
    ''' <returns>チェック結果 True or False 
    ''' Trueはチェック Error No （対応するテキストボックス作成のため）</returns>
    Private Function CheckInputFINE() As Boolean
        ' Any runtime error jumps to Err_, which shows the error and lets the function end without
        ' a Return, so the result is then False by default.
        On Error GoTo Err_

        Dim bGLimt As Boolean '単位種類入力制限フラッグ
        Dim index As Short
        Dim iDecKeta2 As Short '小数点以下の桁数
        Dim bKensa As Short
        ' Never changes, so the result depends only on the early Return False statements and the
        ' error path.
        Dim bErr As Boolean = True ' OK
        Dim bDecMax As Boolean '最大制限有り無しフラグ
        Dim decParam1 As Decimal
        Dim decParam2 As Decimal
        Dim decParam3 As Decimal
        Dim fGraduation As Double
        With Me.FGridMS
            ' Item takes the column first and the row second, so index walks the axis columns and
            ' skips columns 0 and 1.
            For index = 2 To CType(.ColumnCount - 1, Short)
                ' Only axes whose row 1 holds the in-use text, either the literal or the resource,
                ' are validated; all others are skipped.
                If .Item(index, 1).Value = "使用する" _
                    Or .Item(index, 1).Value = My.Resources.Resources.str564 Then '使用する
                    ' The Then branch is empty, so axes whose unit in row 5 is pulse skip all the
                    ' decimal-place checks.
                    If .Item(index, 5).Value = "パルス" _
                        Or .Item(index, 5).Value = My.Resources.Resources.str194 Then
                    Else
                        If .Item(index, 3).Value = "Open" Then
                            ' CheckSyosuKeta returning -1 counts as success; any other value is
                            ' treated as a failure.
                            bKensa = CType(Me.CheckSyosuKeta(.Item(index, 4).Value, 15), Short)
                            If Not bKensa = -1 Then
                                If Language = True Then
                                    MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", _
                                           MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.Resources.str1008 & " : Decimal places is to 15.", _
                                           MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                End If
                                ' The failing field row and axis column go to CheckInputErr before
                                ' returning False, the same pattern every check below follows.
                                Call CheckInputErr(Me.FGridMS, 4, index)
                                Return False
                            End If
                            ' Whatever GetSyosuKeta returns for row 4 becomes the decimal limit
                            ' for pitch in row 13 and distance in row 14.
                            iDecKeta2 = Me.GetSyosuKeta(.Item(index, 4).Value)
                        Else
                            ' When row 3 is not Open, the limit passed for rows 13 and 14 is 0.
                            iDecKeta2 = 0
                        End If
                        bKensa = CType(Me.CheckSyosuKeta(.Item(index, 13).Value, _
                                                         iDecKeta2), Short)
                        If Not bKensa = -1 Then
                            If Language = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & CStr(iDecKeta2) & "桁まで", _
                                       MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.Resources.str556 & " : Decimal places is to " & CStr(iDecKeta2), _
                                       MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(Me.FGridMS, 13, index)
                            Return False
                        End If

                        '-----2014.05.22 Add
                        bKensa = CType(Me.CheckSyosuKeta(.Item(index, 14).Value, _
                                                         iDecKeta2), Short)
                        If Not bKensa = -1 Then
                            If Language = True Then
                                MsgBox("移動距離：小数部は" & CStr(iDecKeta2) & "桁まで", _
                                       MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.Resources.str557 & " : Decimal places is to " & CStr(iDecKeta2), _
                                       MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(Me.FGridMS, 14, index)
                            Return False
                        End If
                        '-----

                    End If

                    '軸名

                    If Me.CheckAxisName(.Item(index, 2).Value) = False Then
                        Call CheckInputErr(Me.FGridMS, 2, index)
                        Return False
                    End If

                    If .Item(index, 5).Value = "パルス" _
                        Or .Item(index, 5).Value = My.Resources.Resources.str194 Then
                    Else
                        ' The pulse rate in row 4 is checked only for Open axes whose unit is not
                        ' pulse, the same axes that get the 15-decimal check above.
                        If .Item(index, 3).Value = "Open" Then
                            'パルスレート
                            If Me.CheckPulseRate(.Item(index, 4).Value) = False Then
                                Call CheckInputErr(Me.FGridMS, 4, index)
                                Return False
                            End If
                        End If
                    End If

                    '入力制限
                    If .Item(index, 3).Value = "Open" Then


                        If .Item(index, 5).Value = "パルス" _
                            Or .Item(index, 5).Value = My.Resources.Resources.str194 Then
                            ' For pulse units, the cap is 120000 itself.
                            d_MaxVal = 120000  '12万パルス 14/11/19
                            bDecMax = False
                            bGLimt = True
                        Else
                            ' For other units, the 120000 cap is scaled by row 4 in Decimal. For
                            ' example, row 4 = 0.005 gives d_MaxVal = 600. Val returns 0 for
                            ' non-numeric text, which makes the cap 0.
                            decParam1 = CType(120000, Decimal)  '12万パルス 14/11/19
                            decParam2 = CType(Val(.Item(index, 4).Value), Decimal)
                            decParam3 = decParam1 * decParam2
                            d_MaxVal = Convert.ToDouble(decParam3)
                            bDecMax = True
                            bGLimt = False
                        End If
                        fGraduation = Val(.Item(index, 4).Value)
                    Else
                        ' Non-Open axes get a fixed cap of 999999 and a graduation of 1.
                        d_MaxVal = 999999
                        bDecMax = False
                        bGLimt = True
                        fGraduation = 1
                    End If

                    ' d_MinVal is set to the negative of d_MaxVal, computed in Decimal, so 600
                    ' becomes -600 and the pitch range is symmetric around zero.
                    decParam1 = CType(d_MaxVal, Decimal)
                    decParam2 = -1
                    decParam3 = decParam1 * decParam2
                    d_MinVal = Convert.ToDouble(decParam3)

                    ' Pitch is checked while d_MinVal still holds the negative value; the distance
                    ' from row 14 is passed in as a number.
                    If Me.CheckPitch(.Item(index, 13).Value, bDecMax, bGLimt, _
                                     fGraduation, Val(.Item(index, 14).Value)) = False Then
                        Call CheckInputErr(Me.FGridMS, 13, index)
                        Return False
                    End If

                    ' d_MinVal is replaced before CheckDist. It becomes 1 for pulse or non-Open
                    ' axes, otherwise row 4 itself, so with 0.005 the pair becomes 0.005 and 600.
                    If .Item(index, 3).Value = "Open" Then
                        If .Item(index, 5).Value = "パルス" _
                            Or .Item(index, 5).Value = My.Resources.Resources.str194 Then
                            d_MinVal = 1
                        Else
                            d_MinVal = Val(.Item(index, 4).Value)
                        End If
                    Else
                        d_MinVal = 1
                    End If

                    If Me.CheckDist(.Item(index, 14).Value, bGLimt) = False Then
                        Call CheckInputErr(Me.FGridMS, 14, index)
                        Return False
                    End If

                    ' Pitch and distance are passed as raw cell values, and a failure is marked on
                    ' the pitch row 13.
                    If Me.CheckPitchDist(.Item(index, 13).Value, _
                                         .Item(index, 14).Value) = False Then
                        Call CheckInputErr(Me.FGridMS, 13, index)
                        Return False
                    End If

                    ' ColumnCount - 2 is the number of axis columns. For example, 6 columns give
                    ' axes 2 to 5, so 4.
                    If Me.CheckTurn(.Item(index, 15).Value, _
                                    CType(.ColumnCount - 2, Short)) = False Then

                        Call CheckInputErr(Me.FGridMS, 15, index)
                        Return False
                    End If
                End If
            Next index
        End With
        '保管機能チェック
        bKensa = CType(CheckUseHokan(Me.FGridMS, 16), Short)
        ' Runs only after every axis has passed; as with CheckSyosuKeta, -1 means success.
        If Not bKensa = -1 Then
            Return False
        End If
        Return bErr

Err_:
        ' Shows the form title, the method name, and the error number and description; execution
        ' then reaches End Function.
        MsgBox("[" & Me.Text & " CheckInputFINE]" & vbCrLf & Err.Number & " " & Err.Description, _
               MsgBoxStyle.Critical, My.Application.Info.Title)

    End Function

#End Region

End Class
