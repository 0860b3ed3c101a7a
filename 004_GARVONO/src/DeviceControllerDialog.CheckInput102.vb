' Checks the settings entered in grid FGrid102 before they are used, treating each column from
' index 2 onward as one axis and each row as one setting. Columns whose row 1 is not set to "use"
' are skipped. For each used axis, the checks run in this order: decimal places, axis name,
' per-pulse amount, speeds, pitch, distance, pitch against distance, and turn. After all axes
' pass, row 16 is checked once for the whole grid. The first failure shows a message, marks the
' cell through CheckInputErr and returns False. The range fields d_MaxVal and d_MinVal are set
' between checks and changed part way through.
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

	Private Function CheckInput102() As Boolean
		On Error GoTo ErrorHandler

		' Start as passed; each failing check sets False and leaves at once, so only the first bad
		' cell is reported.
		CheckInput102 = True
		Dim i, j, k As Short
		Dim Ax, Ac As String
		Ax = ""
		Ac = ""
		Dim iPitchFlag As Boolean
		Dim iDistFlag As Boolean
		Dim str As String = ""
		Dim nAns As Short
		Dim decMax, decPls, decAns As Decimal
		With FGrid102
			For i = 2 To .ColumnCount - 1
				' Both the literal Japanese text and the resource string are compared, so the
				' check works under either display language. The same applies to the micrometer
				' unit test below.
				If (.Item(i, 1).Value = "使用する") Or (.Item(i, 1).Value = My.Resources.str564) Then
					If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Then
						' j comes from the per-pulse amount in row 3 and limits the decimal places
						' allowed in pitch (row 13) and distance (row 14).
						j = GetSyosuKeta(.Item(i, 3).Value)
                        nAns = CheckSyosuKeta(.Item(i, 13).Value, j)
                        ' nAns is a Short, so it equals True only when the result converted to -1,
                        ' which is what a Boolean True becomes.
                        If nAns <> True Then
                            If Language = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & j & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & j, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid102, 13, i)
                            CheckInput102 = False
                            Exit Function
                        End If
                        nAns = CheckSyosuKeta(.Item(i, 14).Value, j)
                        If nAns <> True Then
                            If Language = True Then
                                MsgBox("移動距離：小数部は" & j & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & j, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid102, 14, i)
                            CheckInput102 = False
                            Exit Function
                        End If
                    End If
                    'CheckAxis 軸チェック
                    If CheckAxisName(.Item(i, 2).Value) = False Then
                        CheckInputErr(FGrid102, 2, i)
                        CheckInput102 = False
                        Exit Function
                    End If
                    'CheckBaseSpeed　ピッチ用　元速度チェック
                    If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Then
                        'CheckBaseSpeed　ピッチ単位が「ミクロン」の時のみ
                        Select Case Val(.Item(i, 3).Value)
                            ' The empty Case accepts exactly 0.5, 1 or 2. Val reads leading
                            ' numeric text, so "1.0" gives 1 and passes, while "1.5" falls to Case
                            ' Else.
                            Case 0.5, 1, 2
                            Case Else
                                If Language = True Then
                                    MsgBox("1ﾊﾟﾙｽ移動量：0.5 , 1 , 2", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1008 & " : 0.5 , 1 , 2", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                End If
                                CheckInputErr(FGrid102, 3, i)
                                CheckInput102 = False
                                Exit Function
                        End Select
                    End If
                    'CheckSpeed　速度チェック
                    For k = 0 To 3
                        ' Rows 6 to 9 each hold one combined speed string. It is split into Ax, Ac
                        ' and str and then checked by CheckSpeed_102.
                        If SeparateSpeed(.Item(i, 6 + k).Value, Ax, Ac, str) = False Then
                            If Language = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid102, 6 + k, i)
                            CheckInput102 = False
                            Exit Function
                        End If
                        nAns = CheckSpeed_102(Ax, Ac, str)
                        If nAns <> 0 Then
                            CheckInputErr(FGrid102, 6 + k, i)
                            CheckInput102 = False
                            Exit Function
                        End If
                    Next
                    'CheckSpeede() 速度チェック
                    nAns = CheckSpeed_102(.Item(i, 10).Value, .Item(i, 11).Value, _
                        .Item(i, 12).Value)
                    If nAns <> 0 Then
                        ' CheckSpeed_102 returns a nonzero code here, and adding 9 turns it into
                        ' the row to mark: 1 marks row 10, 2 marks row 11, 3 marks row 12.
                        CheckInputErr(FGrid102, nAns + 9, i)
                        CheckInput102 = False
                        Exit Function
                    End If

                    'CheckPuls　パルス値チェック
                    If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Then
                        ' With micrometer units the upper limit is 9999999 pulses times the amount
                        ' per pulse. For example, 0.5 gives 4999999.5. Decimal keeps the product
                        ' exact before it is converted to Double.
                        decMax = 9999999
                        decPls = Val(.Item(i, 3).Value)
                        decAns = decMax * decPls
                        d_MaxVal = Convert.ToDouble(decAns)
                        ' iPitchFlag and iDistFlag are always set opposite to each other,
                        ' depending on the unit.
                        iPitchFlag = True
                        iDistFlag = False
                    Else
                        d_MaxVal = 9999999
                        iPitchFlag = False
                        iDistFlag = True
                    End If
                    ' The lower limit is the negated upper limit, for example -4999999.5. Both are
                    ' kept in form fields rather than passed as arguments, so moving these steps
                    ' changes which range the later checks see.
                    decMax = d_MaxVal : decPls = -1
                    decAns = decMax * decPls
                    d_MinVal = Convert.ToDouble(decAns)

                    'CheckPitch
                    nAns = CheckPitch(.Item(i, 13).Value, iPitchFlag, _
                        iDistFlag, Val(.Item(i, 3).Value), Val(.Item(i, 14).Value))
                    If nAns <> True Then
                        CheckInputErr(FGrid102, 13, i)
                        CheckInput102 = False
                        Exit Function
                    End If
                    If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Then
                        ' Before the distance check the lower limit is replaced by the per-pulse
                        ' amount (for example 2 for 2 µm per pulse) or by 1 for other units.
                        d_MinVal = Val(.Item(i, 3).Value)
                    Else
                        d_MinVal = 1
                    End If
                    'CheckDist 移動距離 チェック
                    nAns = CheckDist(.Item(i, 14).Value, iDistFlag)
                    If nAns <> True Then
                        CheckInputErr(FGrid102, 14, i)
                        CheckInput102 = False
                        Exit Function
                    End If
                    'CheckPitchDist 最大ピッチの計算 移動距離/ピッチ
                    nAns = CheckPitchDist(.Item(i, 13).Value, .Item(i, 14).Value)
                    If nAns <> True Then
                        CheckInputErr(FGrid102, 13, i)
                        CheckInput102 = False
                        Exit Function
                    End If
                    'CheckTurn
                    nAns = CheckTurn(.Item(i, 15).Value, .ColumnCount - 2)
                    If nAns <> True Then
                        CheckInputErr(FGrid102, 15, i)
                        CheckInput102 = False
                        Exit Function
                    End If
                End If
            Next
        End With

        ' This runs only after every used axis has passed, and it checks row 16 across the whole
        ' grid; no cell is marked here.
        nAns = CheckUseHokan(FGrid102, 16)
        If nAns <> True Then
            CheckInput102 = False
            Exit Function
        End If

        ' Stops the success path from falling into the error handler.
        Exit Function
ErrorHandler:
        ' Any runtime error above, such as a failed conversion, ends up here. It shows the error
        ' number and description with the form caption and fails the check.
        MsgBox("[" & Me.Text & " CheckInput102]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInput102 = False

    End Function

End Class
