' Validates each enabled axis column of the FGrid2XX grid and returns False at the first bad cell,
' or True once every check passes. Each column from index 2 whose row-1 cell holds the Japanese
' "use" label or its resource string is checked in a fixed order: decimal places, axis name, pulse
' rate, the four speed strings, the rows 9–11 speed set, pitch, distance, pitch against distance,
' and turn count. After the loop, CheckUseHokan checks row 15 across the grid. Each failure shows
' a Japanese or resource message according to Language and calls CheckInputErr with the row and
' column. The shared fields d_MaxVal and d_MinVal are set just before CheckPitch and CheckDist, so
' those calls depend on this order.
Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	
	'2XX行データチェック
	Private Function CheckInput2XX() As Boolean
		' Runtime errors from grid access, Val or CDbl jump to the handler at the end, which
		' reports the error and returns False.
		On Error GoTo CheckInput_Renamed_Error
		
		Dim bPulseUnit As Boolean
		Dim ErrLine As Short
		Dim i, wByte As Short
        Dim RETCOD As String
        Dim buf As String = ""
        RETCOD = ""
        Dim bOtherUnit As Boolean
        Dim wRize As String = ""
		Dim wInt As Short
		' Stays True only if the code reaches Exit Function without an early Return False.
		CheckInput2XX = True
		
		'入力データチェック (2XX行)
        With FGrid2XX
            ' Columns are axes and rows are fields, so .Item(ErrLine, n) reads field n of one
            ' axis; columns 0 and 1 are never checked.
            For ErrLine = 2 To .ColumnCount - 1
                If .Item(ErrLine, 1).Value = "使用する" Or .Item(ErrLine, 1).Value = My.Resources.str564 Then
                    'パルスレート
                    If .Item(ErrLine, 4).Value = "μｍ" Or .Item(ErrLine, 4).Value = My.Resources.str195 Or .Item(ErrLine, 4).Value = "度" Or .Item(ErrLine, 4).Value = My.Resources.str590 Then
                        '小数点以下チェック
                        If CheckSyosuKeta(.Item(ErrLine, 3).Value, 15) <> -1 Then
                            If Language = True Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は15桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : Decimal places is to 15.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 3, ErrLine)
                            Return False
                        End If
                        ' The decimal-place count of the row-3 pulse rate becomes the limit for
                        ' pitch (row 12) and distance (row 13), tying their precision to one
                        ' pulse's movement.
                        wByte = GetSyosuKeta(.Item(ErrLine, 3).Value)
                        '移動ピッチ(2XX行)
                        If CheckSyosuKeta(.Item(ErrLine, 12).Value, wByte) <> -1 Then
                            If Language = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & wByte & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & wByte, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 12, ErrLine)
                            Return False
                        End If
                        '移動距離(2XX行)
                        If CheckSyosuKeta(.Item(ErrLine, 13).Value, wByte) <> -1 Then
                            If Language = True Then
                                MsgBox("移動距離：小数部は" & wByte & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & wByte, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 13, ErrLine)
                            Return False
                        End If
                    End If
                    '軸名
                    If CheckAxisName(.Item(ErrLine, 2).Value) = False Then
                        CheckInputErr(FGrid2XX, 2, ErrLine)
                        Return False
                    End If
                    'パルスレート
                    If .Item(ErrLine, 4).Value = "μｍ" Or .Item(ErrLine, 4).Value = My.Resources.str195 Or .Item(ErrLine, 4).Value = "度" Or .Item(ErrLine, 4).Value = My.Resources.str590 Then
                        If CheckPulseRate(.Item(ErrLine, 3).Value) = False Then
                            CheckInputErr(FGrid2XX, 3, ErrLine)
                            Return False
                        End If
                    End If
                    '速度指定
                    For i = 0 To 3
                        ' buf, RETCOD and wRize are overwritten on each of the four passes over
                        ' rows 5–8 and then handed straight to CheckSpeed_2XX.
                        If SeparateSpeed(.Item(ErrLine, 5 + i).Value, buf, RETCOD, wRize) = False Then
                            If Language = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 5 + i, ErrLine)
                            Return False
                        End If
                        '速度
                        If CheckSpeed_2XX(buf, RETCOD, wRize) <> 0 Then
                            CheckInputErr(FGrid2XX, 5 + i, ErrLine)
                            Return False
                        End If
                    Next

                    '高速・低速・バイパス・超低速加速/減速度（2XX)
                    wInt = CheckSpeed_2XX(.Item(ErrLine, 9).Value, .Item(ErrLine, 10).Value, .Item(ErrLine, 11).Value)
                    If wInt <> 0 Then
                        ' A nonzero wInt points at the failing row: 1 maps to row 9, 2 to row 10
                        ' and 3 to row 11.
                        CheckInputErr(FGrid2XX, wInt + 8, ErrLine)
                        Return False
                    End If

                    If .Item(ErrLine, 4).Value = "μｍ" Or .Item(ErrLine, 4).Value = My.Resources.str195 Or .Item(ErrLine, 4).Value = "度" Or .Item(ErrLine, 4).Value = My.Resources.str590 Then
                        Dim d_Pulse As Decimal
                        Dim d_PulseRate As Decimal
                        Dim dLimt As Decimal
                        ' With a unit of μm or degrees, the upper bound is 9999999 pulses times
                        ' the pulse rate, so a rate of 0.5 gives d_MaxVal = 4999999.5.
                        d_Pulse = 9999999
                        d_PulseRate = Val(.Item(ErrLine, 3).Value)
                        dLimt = d_Pulse * d_PulseRate
                        d_MaxVal = CDbl(dLimt)
                        ' bPulseUnit and bOtherUnit are always set as opposites here, and
                        ' CheckPitch receives both.
                        bPulseUnit = True
                        bOtherUnit = False
                    Else
                        ' For any other unit, 9999999 is used directly as the bound.
                        d_MaxVal = 9999999  '最大移動量[mm]
                        bPulseUnit = False
                        bOtherUnit = True
                    End If

                    Dim dMax As Decimal
                    Dim dMaxMinus As Decimal
                    dMax = d_MaxVal
                    dMaxMinus = -1
                    ' Negating the bound makes the pitch range symmetric, so a rate of 0.5 allows
                    ' pitch from -4999999.5 to 4999999.5.
                    d_MinVal = dMax * dMaxMinus

                    '移動ピッチ(2XX行)
                    If CheckPitch(.Item(ErrLine, 12).Value, bPulseUnit, bOtherUnit, Val(.Item(ErrLine, 3).Value), Val(.Item(ErrLine, 13).Value)) <> -1 Then
                        CheckInputErr(FGrid2XX, 12, ErrLine)
                        Return False
                    End If

                    If .Item(ErrLine, 4).Value = "μｍ" Or .Item(ErrLine, 4).Value = My.Resources.str195 Or .Item(ErrLine, 4).Value = "度" Or .Item(ErrLine, 4).Value = My.Resources.str590 Then
                        ' CheckDist sees a different lower bound than CheckPitch: one pulse's
                        ' movement for μm or degrees, or 1 otherwise. d_MaxVal is left unchanged.
                        d_MinVal = Val(.Item(ErrLine, 3).Value)
                    Else
                        d_MinVal = 1
                    End If
                    '移動距離
                    If CheckDist(.Item(ErrLine, 13).Value, bOtherUnit) <> -1 Then
                        CheckInputErr(FGrid2XX, 13, ErrLine)
                        Return False
                    End If
                    '移動ピッチと移動距離
                    If CheckPitchDist(.Item(ErrLine, 12).Value, .Item(ErrLine, 13).Value) <> -1 Then
                        ' A pitch-versus-distance failure highlights the pitch cell in row 12, not
                        ' the distance cell.
                        CheckInputErr(FGrid2XX, 12, ErrLine)
                        Return False
                    End If
                    'ターン数（2XX)
                    If CheckTurn(.Item(ErrLine, 14).Value, .ColumnCount - 2) <> -1 Then
                        CheckInputErr(FGrid2XX, 14, ErrLine)
                        Return False
                    End If
                End If
            Next
        End With

		
		'補間分割チェック
        If CheckUseHokan(FGrid2XX, 15) <> -1 Then Return False

		' Leaving here keeps the True result and skips the error handler below.
		Exit Function
		
CheckInput_Renamed_Error: 
		' The message names the form caption and this function, then gives the error number and
		' description.
		MsgBox("[" & Me.Text & " CheckInput2XX]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		Return False
	End Function
	
End Class
