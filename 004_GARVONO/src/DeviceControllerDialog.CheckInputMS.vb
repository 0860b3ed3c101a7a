' Validates the per-axis settings in the grid FGridMS, one column per axis from column 2 on, and
' reports whether they can be accepted. For d_MarkType 31 to 34 the whole job is handed to
' CheckInputFINE. Otherwise each column marked as used is run through a fixed chain of Check*
' helpers covering decimal places, axis name, pulse rate, speed strings and speed values, pitch,
' distance and turn. The first failure highlights the offending cell through CheckInputErr and
' ends the check with False. The range fields d_MaxVal and d_MinVal are rewritten per column
' between steps, so the order of the calls matters.
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form


    Private Function CheckInputMS() As Boolean
        Dim JogSpeed As String, HighSpeed As String, RateSpeed As String
        Dim iCol As Short, i As Short, j As Short, ErrorNo As Short
        Dim ChkFlg As Boolean, ChkFlg2 As Boolean, RetFlg As Boolean
        Dim MaxVal As Decimal, MinVal As Decimal, tmpDecimal As Decimal
        Dim tmpDBL As Double

        ' These mark types skip every grid check below, and CheckInputFINE's Short result is
        ' returned converted to Boolean, so any nonzero value becomes True.
        If d_MarkType = 31 Or d_MarkType = 32 Or d_MarkType = 33 Or d_MarkType = 34 Then
            ErrorNo = CheckInputFINE()
            Return ErrorNo
        End If

        ' The handler is armed only after the delegation branch, so runtime errors inside
        ' CheckInputFINE are not caught here.
        On Error GoTo ErrHandler
        RetFlg = True
        JogSpeed = ""
        HighSpeed = ""
        RateSpeed = ""

        With Me.FGridMS
            ' Columns 0 and 1 are not axes, so the loop starts at 2 and each later column is
            ' validated independently.
            For iCol = 2 To .ColumnCount - 1
                ' Row 1 is compared with both a literal and a resource string, so either language
                ' setting matches; unused axes skip every check.
                If .Item(iCol, 1).Value = "使用する" Or .Item(iCol, 1).Value = My.Resources.str564 Then   '2009/02/18
                    ' Decimal-place limits apply only when row 5 holds one of the four unit
                    ' values. Row 3 "Open" lets the pulse amount in row 4 set the allowed
                    ' precision, and any other mode fixes it at 3 places.
                    If .Item(iCol, 5).Value = "μｍ" Or .Item(iCol, 5).Value = My.Resources.str195 Or .Item(iCol, 5).Value = "度" Or .Item(iCol, 5).Value = My.Resources.str590 Then
                        If .Item(iCol, 3).Value = "Open" Then
                            ErrorNo = CheckSyosuKeta(.Item(iCol, 4).Value, 15)
                            If ErrorNo <> -1 Then
                                If StdModule.Language Then
                                    MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1008 & " : Decimal places is to 15.", MsgBoxStyle.Exclamation, My.Application.Info.Title) '2013/01/23 器種・言語対応
                                End If
                                CheckInputErr(Me.FGridMS, 4, iCol)
                                Return False
                            End If
                            i = GetSyosuKeta(.Item(iCol, 4).Value)
                        Else
                            i = 3
                        End If
                        ' In the CheckSyosuKeta results, -1 means success. Pitch (row 13) and
                        ' distance (row 14) may not have more decimal places than i.
                        ErrorNo = CheckSyosuKeta(.Item(iCol, 13).Value, i)
                        If ErrorNo <> -1 Then
                            If StdModule.Language Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & i & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & i, MsgBoxStyle.Exclamation, My.Application.Info.Title) '2013/01/23 器種・言語対応
                            End If
                            CheckInputErr(Me.FGridMS, 13, iCol)
                            Return False
                        End If
                        ErrorNo = CheckSyosuKeta(.Item(iCol, 14).Value, i)
                        If ErrorNo <> -1 Then
                            If StdModule.Language Then
                                MsgBox("移動距離：小数部は" & i & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & i, MsgBoxStyle.Exclamation, My.Application.Info.Title) '2013/01/23 器種・言語対応
                            End If
                            CheckInputErr(Me.FGridMS, 14, iCol)
                            Return False
                        End If
                    End If
                    ' The axis name in row 2 is checked for every used column, whatever its unit
                    ' or mode.
                    If CheckAxisName(.Item(iCol, 2).Value) = False Then
                        CheckInputErr(Me.FGridMS, 2, iCol)
                        Return False
                    End If

                    If (.Item(iCol, 5).Value = "μｍ" Or .Item(iCol, 5).Value = My.Resources.str195 Or .Item(iCol, 5).Value = "度" Or .Item(iCol, 5).Value = My.Resources.str590) AndAlso (.Item(iCol, 3).Value = "Open") Then
                        If CheckPulseRate(.Item(iCol, 4).Value) = False Then
                            CheckInputErr(Me.FGridMS, 4, iCol)
                            Return False
                        End If
                    End If

                    ' Rows 6 to 9 each hold a combined speed string that SeparateSpeed splits into
                    ' jog, high and rate parts, which are then validated together.
                    For j = 0 To 3
                        If SeparateSpeed(.Item(iCol, 6 + j).Value, JogSpeed, HighSpeed, RateSpeed) = False Then
                            If StdModule.Language Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title) '2013/01/23 器種・言語対応
                            End If
                            CheckInputErr(Me.FGridMS, 6 + j, iCol)
                            Return False
                        End If
                        ' For these mark types, Mode_PGCHIT chooses the checker: False selects
                        ' CheckSpeed_PGCHIT, and True falls back to CheckSpeed_2XX. Unlike the
                        ' other helpers, a nonzero result here means an error.
                        If d_MarkType = 74 Or d_MarkType = 73 Or d_MarkType = 75 Then     '2009/02/18
                            If Mode_PGCHIT = False Then
                                ErrorNo = CheckSpeed_PGCHIT(JogSpeed, HighSpeed, RateSpeed)     '2011/09/21
                            Else
                                ErrorNo = CheckSpeed_2XX(JogSpeed, HighSpeed, RateSpeed)        '2011/09/21
                            End If
                        Else
                            ErrorNo = CheckSpeed_2XX(JogSpeed, HighSpeed, RateSpeed)        '2011/09/21
                        End If

                        If ErrorNo Then
                            CheckInputErr(Me.FGridMS, 6 + j, iCol)
                            Return False
                        End If
                    Next

                    If d_MarkType = 74 Or d_MarkType = 73 Or d_MarkType = 75 Then      '2009/02/18
                        If Mode_PGCHIT = False Then
                            ErrorNo = CheckSpeed_PGCHIT(.Item(iCol, 10).Value, .Item(iCol, 11).Value, .Item(iCol, 12).Value)
                        Else
                            ErrorNo = CheckSpeed_2XX(.Item(iCol, 10).Value, .Item(iCol, 11).Value, .Item(iCol, 12).Value)
                        End If
                    Else
                        ErrorNo = CheckSpeed_2XX(.Item(iCol, 10).Value, .Item(iCol, 11).Value, .Item(iCol, 12).Value)        '2011/09/21
                    End If
                    If ErrorNo Then
                        ' The nonzero code plus 9 picks which of rows 10 to 12 to highlight. For
                        ' example, a code of 2 marks row 11.
                        CheckInputErr(Me.FGridMS, ErrorNo + 9, iCol)
                        Return False
                    End If

                    ' In Open mode with a unit in row 5, the limit scales with the pulse amount.
                    ' For example, with MarkType 12 and pulse 0.5, d_MaxVal = 120000 × 0.5 =
                    ' 60000, and ChkFlg is set. Any other unit keeps the flat limit and sets
                    ' ChkFlg2 instead.
                    If .Item(iCol, 3).Value = "Open" Then
                        If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then    '2009/02/18
                            If .Item(iCol, 5).Value = "μｍ" Or .Item(iCol, 5).Value = My.Resources.str195 Or .Item(iCol, 5).Value = "度" Or .Item(iCol, 5).Value = My.Resources.str590 Then   '2013/01/23 器種・言語対応
                                MaxVal = 120000
                                ' Val reads only a leading number, so a non-numeric pulse amount
                                ' gives 0 and a zero maximum.
                                tmpDecimal = Val(.Item(iCol, 4).Value)
                                MaxVal = MaxVal * tmpDecimal
                                d_MaxVal = MaxVal
                                ChkFlg = True
                                ChkFlg2 = False
                            Else
                                d_MaxVal = 120000
                                ChkFlg = False
                                ChkFlg2 = True
                            End If
                        Else
                            If .Item(iCol, 5).Value = "μｍ" Or .Item(iCol, 5).Value = My.Resources.str195 Or .Item(iCol, 5).Value = "度" Or .Item(iCol, 5).Value = My.Resources.str590 Then
                                MaxVal = 9999999
                                tmpDecimal = Val(.Item(iCol, 4).Value)
                                MaxVal = MaxVal * tmpDecimal
                                d_MaxVal = MaxVal
                                ChkFlg = True
                                ChkFlg2 = False
                            Else
                                d_MaxVal = 9999999
                                ChkFlg = False
                                ChkFlg2 = True
                            End If
                        End If
                        ' tmpDBL carries the pulse amount into CheckPitch. Outside Open mode it is
                        ' fixed at 0.001.
                        tmpDBL = Val(.Item(iCol, 4).Value)
                    Else
                        If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then    '2009/02/18
                            d_MaxVal = 999.999
                        Else
                            d_MaxVal = 9999999
                        End If
                        ChkFlg = False
                        ChkFlg2 = False
                        tmpDBL = 0.001
                    End If

                    MaxVal = d_MaxVal
                    ' The range is made symmetric, so d_MinVal is -d_MaxVal while CheckPitch runs,
                    ' before d_MinVal is replaced below.
                    MinVal = MaxVal * -1
                    d_MinVal = MinVal
                    ' MarkType 73 to 75 skip both CheckPitch and CheckDist, but CheckPitchDist
                    ' still runs for them.
                    If MarkType = 73 Or MarkType = 74 Or MarkType = 75 Then
                    Else
                        ErrorNo = CheckPitch(.Item(iCol, 13).Value, ChkFlg, ChkFlg2, tmpDBL, Val(.Item(iCol, 14).Value))
                        If ErrorNo <> -1 Then
                            CheckInputErr(Me.FGridMS, 13, iCol)
                            Return False
                        End If
                    End If
                    ' d_MinVal is now reset as a lower bound for the distance check. It becomes
                    ' the pulse amount for Open with a unit, 1 for Open without one, and 0.001 or
                    ' 0 outside Open mode.
                    If .Item(iCol, 3).Value = "Open" Then
                        If .Item(iCol, 5).Value = "μｍ" Or .Item(iCol, 5).Value = My.Resources.str195 Or .Item(iCol, 5).Value = "度" Or .Item(iCol, 5).Value = My.Resources.str590 Then
                            d_MinVal = Val(.Item(iCol, 4).Value)
                        Else
                            d_MinVal = 1
                        End If
                    Else
                        If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then    '2009/02/18
                            d_MinVal = 0.001
                        Else
                            d_MinVal = 0
                        End If
                    End If
                    If MarkType = 73 Or MarkType = 74 Or MarkType = 75 Then
                    Else
                        ErrorNo = CheckDist(.Item(iCol, 14).Value, ChkFlg2)
                        If ErrorNo <> -1 Then
                            CheckInputErr(Me.FGridMS, 14, iCol)
                            Return False
                        End If
                    End If
                    ' Any failure in the pitch-distance combination is reported on the pitch row
                    ' 13, not on the distance row.
                    ErrorNo = CheckPitchDist(.Item(iCol, 13).Value, .Item(iCol, 14).Value)
                    If ErrorNo <> -1 Then
                        CheckInputErr(Me.FGridMS, 13, iCol)
                        Return False
                    End If
                    ' ColumnCount - 2 is the number of axis columns the loop visits. For example,
                    ' 6 grid columns give 4 axes.
                    ErrorNo = CheckTurn(.Item(iCol, 15).Value, .ColumnCount - 2)    '警報監視マスクは除く
                    If ErrorNo <> -1 Then
                        CheckInputErr(Me.FGridMS, 15, iCol)
                        Return False
                    End If
                End If
            Next
        End With

        ' Row 16 is checked across the whole grid only after every column has passed. A failure
        ' here returns False without any CheckInputErr call from this method.
        ErrorNo = CheckUseHokan(Me.FGridMS, 16)
        If ErrorNo <> -1 Then
            Return False
        End If

        Return RetFlg

ErrHandler:
        ' Any runtime error in the grid checks is shown with the form caption, the error number
        ' and its description, and validation fails.
        MsgBox("[" & Me.Text & " CheckInputMS]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function

End Class
