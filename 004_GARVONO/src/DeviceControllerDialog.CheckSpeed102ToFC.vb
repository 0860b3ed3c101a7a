' Validation helpers for the device controller dialog that check speed, acceleration, axis-name
' and pulse-rate text typed into a grid. Each CheckSpeed variant applies the same fixed order of
' checks (numeric, then length, then range), with limits that differ by device type. A variant
' stops at the first failure, shows one warning box and returns a code naming the bad field: 1 for
' minimum, 2 for maximum, 3 for time, and 0 when everything passes. SeparateSpeed splits a packed
' "S…F…R…" string into the three fields these checks take. CheckInputErr moves focus back to a
' grid cell and re-arms input handling according to the shared d_GridType setting.
Imports System.Windows.Forms
Imports LangInt
Imports sigma_usb_hit_1221

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks minimum speed, maximum speed and acceleration time with speeds limited to 1..20000
    ''' and time to 0..1000. The ByRef strings are only read here, never changed.
    ''' </summary>
    Private Function CheckSpeed_102(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String) As Short
        '最小速度と最大速度と加速時間のチェック
        Dim MsgTxt As String
        ' Stays 0 through every check, so it is the success value returned at the end.
        Dim e As Short
        e = 0
        ' Language chooses the built-in Japanese text over the resource string; the numeric bounds
        ' shown are the same either way.
        If Language = True Then
            MsgTxt = "最小速度：1～20000"
        Else
            MsgTxt = My.Resources.str553 + " : 1 -> 20000"
        End If

    	' Order matters: IsNumeric screens out text that Val would quietly read as 0, so an empty
    	' or non-numeric entry gets the range message rather than slipping through as a number.
    	If Not IsNumeric(MinVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 1 '入力エラー
            Exit Function
        ElseIf Len(MinVal) > 5 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 1 '入力エラー
            Exit Function
        ElseIf Val(MinVal) < 1 Or Val(MinVal) > 20000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 1 '入力エラー
            Exit Function
        End If
        If Language = True Then
            MsgTxt = "最大速度：1～20000"
        Else
            MsgTxt = My.Resources.str554 + " : 1 -> 20000"
        End If
        If Not IsNumeric(MaxVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 2 '入力エラー
            Exit Function
        ElseIf Len(MaxVal) > 5 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 2 '入力エラー
            Exit Function
        ElseIf Val(MaxVal) < 1 Or Val(MaxVal) > 20000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 2 '入力エラー
            Exit Function
        End If
        ' The cross-field check runs only after both speeds pass on their own. Equal values pass.
        ' A minimum above the maximum is reported as code 1, which points back at the minimum
        ' field.
        If Val(MaxVal) < Val(MinVal) Then
            If Language = True Then
                MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            CheckSpeed_102 = 1 '入力エラー
            Exit Function
        End If
        If Language = True Then
            MsgTxt = "加速時間：0～1000"
        Else
            MsgTxt = My.Resources.str555 + " : 0 -> 1000"
        End If
        ' Unlike the speeds, acceleration time may be 0; the 4-character cap fits "1000" exactly.
        If Not IsNumeric(RateVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 3 '入力エラー
            Exit Function
        ElseIf Len(RateVal) > 4 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 3 '入力エラー
            Exit Function
        ElseIf Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_102 = 3 '入力エラー
            Exit Function
        End If

        ' Reached only when every check passed, so this returns 0.
        CheckSpeed_102 = e
    End Function

    ''' <summary>
    ''' Has the same structure and return codes as CheckSpeed_102, with speeds widened to 1..500000
    ''' and a 6-character cap; the time range stays 0..1000.
    ''' </summary>
    Private Function CheckSpeed_2XX(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String) As Short
        '最小・最大速度と加速時間のチェック
        Dim MsgTxt As String
        Dim e As Short
        e = 0
        If Language = True Then
            MsgTxt = "最小速度：1～500000"
        Else
            MsgTxt = My.Resources.str553 + " : 1 -> 500000"
        End If
    	If Not IsNumeric(MinVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 1 '入力エラー
            Exit Function
        ElseIf Len(MinVal) > 6 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 1 '入力エラー
            Exit Function
        ElseIf Val(MinVal) < 1 Or Val(MinVal) > 500000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 1 '入力エラー
            Exit Function
        End If
        If Language = True Then
            MsgTxt = "最大速度：1～500000"
        Else
            MsgTxt = My.Resources.str554 + " : 1 -> 500000"
        End If
        If Not IsNumeric(MaxVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 2 '入力エラー
            Exit Function
        ElseIf Len(MaxVal) > 6 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 2 '入力エラー
            Exit Function
        ElseIf Val(MaxVal) < 1 Or Val(MaxVal) > 500000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 2 '入力エラー
            Exit Function
        End If

        If Val(MaxVal) < Val(MinVal) Then
            If Language = True Then
                MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            CheckSpeed_2XX = 1 '入力エラー
            Exit Function
        End If

        If Language = True Then
            MsgTxt = "加速時間：0～1000"
        Else
            MsgTxt = My.Resources.str555 + " : 0 -> 1000"
        End If
        If Not IsNumeric(RateVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 3 '入力エラー
            Exit Function
        ElseIf Len(RateVal) > 4 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 3 '入力エラー
            Exit Function
        ElseIf Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_2XX = 3 '入力エラー
            Exit Function
        End If

        CheckSpeed_2XX = e
    End Function

	''' <summary>
	''' Checks only the maximum speed and the acceleration/deceleration time, and MinVal is never
	''' read. Speed bounds depend on MType. Returns 2 for a bad speed, 3 for a bad time, and 0
	''' otherwise.
	''' </summary>
	Private Function CheckSpeed_Bio(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String, ByRef MType As Short) As Short
		'速度と加減速時間のチェック
        Dim MsgTxt As String
        Dim e As Short
        Dim MaxSpeed As Integer
        Dim MinSpeed As Integer
        e = 0

        ' Every listed machine gets a maximum of 4000000. For an MType not listed, both bounds
        ' keep their default of 0, so only a value of 0 passes the range check below.
        Select Case MType
            Case eMACHINE.SGBIO, eMACHINE.SGBIO4
                MinSpeed = 1
                MaxSpeed = 4000000
            Case eMACHINE.SGBIO_XY, eMACHINE.SGBIO_XY4
                MinSpeed = 1
                MaxSpeed = 4000000
            ' These two machine types raise the lower bound to 5, so "3" fails here but passes for
            ' the other listed types.
            Case eMACHINE.SGBIO_FC4, eMACHINE.SGBIO4_FC4
                MinSpeed = 5
                MaxSpeed = 4000000
            Case eMACHINE.SGBIO_FC, eMACHINE.SGBIO4_FC
                MinSpeed = 1
                MaxSpeed = 4000000
        End Select

        ' The message is built from the chosen bounds, so it always shows the range actually
        ' applied, for example "1～4000000" or "5～4000000".
        If Language = True Then
            MsgTxt = "最大速度：" & MinSpeed & "～" & MaxSpeed
        Else
            MsgTxt = My.Resources.str554 + " : " + MinSpeed.ToString + " -> " + MaxSpeed.ToString
        End If
		If Not IsNumeric(MaxVal) = True Then
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
			CheckSpeed_Bio = 2 '入力エラー
			Exit Function
        ElseIf Len(MaxVal) > 7 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_Bio = 2 '入力エラー
            Exit Function
        ElseIf Val(MaxVal) < MinSpeed Or Val(MaxVal) > MaxSpeed Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_Bio = 2 '入力エラー
            Exit Function
        End If
        If Language = True Then
            MsgTxt = "加減速時間：0～1000"
        Else
            MsgTxt = My.Resources.str555 + " : 0 -> 1000"
        End If
		If Not IsNumeric(RateVal) = True Then
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
			CheckSpeed_Bio = 3 '入力エラー
			Exit Function
        ElseIf Len(RateVal) > 4 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_Bio = 3 '入力エラー
            Exit Function
        ElseIf Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_Bio = 3 '入力エラー
            Exit Function
        End If

        CheckSpeed_Bio = e
    End Function

    ''' <summary>
    ''' Has the same flow and codes as CheckSpeed_102, but both speeds must be 100..30000. "99"
    ''' passes the numeric and length checks and then fails the range check.
    ''' </summary>
    Private Function CheckSpeed_PAT(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String) As Short
        '最小・最大速度と加速時間のチェック
        Dim MsgTxt As String
        Dim e As Short
        e = 0
        If Language = True Then
            MsgTxt = "最小速度：100～30000"
        Else
            MsgTxt = My.Resources.str553 + " : 100 -> 30000"
        End If

        If Not IsNumeric(MinVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 1 '入力エラー
            Exit Function
        ElseIf Len(MinVal) > 5 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 1 '入力エラー
            Exit Function
        ElseIf Val(MinVal) < 100 Or Val(MinVal) > 30000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 1 '入力エラー
            Exit Function
        End If
        If Language = True Then
            MsgTxt = "最大速度：100～30000"
        Else
            MsgTxt = My.Resources.str554 + " : 100 -> 30000"
        End If
        If Not IsNumeric(MaxVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 2 '入力エラー
            Exit Function
        ElseIf Len(MaxVal) > 5 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 2 '入力エラー
            Exit Function
        ElseIf Val(MaxVal) < 100 Or Val(MaxVal) > 30000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 2 '入力エラー
            Exit Function
        End If

        If Val(MaxVal) < Val(MinVal) Then
            If Language = True Then
                MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            CheckSpeed_PAT = 1 '入力エラー
            Exit Function
        End If

        If Language = True Then
            MsgTxt = "加速時間：0～1000"
        Else
            MsgTxt = My.Resources.str555 + " : 0 -> 1000"
        End If
        If Not IsNumeric(RateVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 3 '入力エラー
            Exit Function
        ElseIf Len(RateVal) > 4 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 3 '入力エラー
            Exit Function
        ElseIf Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PAT = 3 '入力エラー
            Exit Function
        End If

        CheckSpeed_PAT = e
    End Function

    ''' <summary>
    ''' Has the same flow as the other speed checks with the widest limits: speeds 1..999999999 with
    ''' a 9-character cap. Acceleration time here must be at least 1, not 0.
    ''' </summary>
    Private Function CheckSpeed_PGCHIT(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String) As Short
        '最小・最大速度と加速時間のチェック
        Dim MsgTxt As String
        Dim e As Short
        e = 0
        If Language = True Then
            MsgTxt = "最小速度：1～999999999"
        Else
            MsgTxt = My.Resources.str553 + " : 1 -> 999999999"
        End If

        If Not IsNumeric(MinVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 1 '入力エラー
            Exit Function
        ElseIf Len(MinVal) > 9 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 1 '入力エラー
            Exit Function
        ElseIf Val(MinVal) < 1 Or Val(MinVal) > 999999999 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 1 '入力エラー
            Exit Function
        End If

        If Language = True Then
            MsgTxt = "最大速度：1～999999999"
        Else
            MsgTxt = My.Resources.str554 + " : 1 -> 999999999"
        End If
        If Not IsNumeric(MaxVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 2 '入力エラー
            Exit Function
        ElseIf Len(MaxVal) > 9 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 2 '入力エラー
            Exit Function
        ElseIf Val(MaxVal) < 1 Or Val(MaxVal) > 999999999 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 2 '入力エラー
            Exit Function
        End If

        If Val(MaxVal) < Val(MinVal) Then
            If Language = True Then
                MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            CheckSpeed_PGCHIT = 1 '入力エラー
            Exit Function
        End If

        If Language = True Then
            MsgTxt = "加速時間：1～1000"
        Else
            MsgTxt = My.Resources.str555 + " : 1 -> 1000"
        End If
        If Not IsNumeric(RateVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 3 '入力エラー
            Exit Function
        ElseIf Len(RateVal) > 4 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 3 '入力エラー
            Exit Function
        ElseIf Val(RateVal) < 1 Or Val(RateVal) > 1000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_PGCHIT = 3 '入力エラー
            Exit Function
        End If

        CheckSpeed_PGCHIT = e
    End Function

    ''' <summary>
    ''' Takes a single speed and a time, with no minimum speed field. Speed must be 1..6000000, and
    ''' failures return 2 so the code matches the maximum-speed position used elsewhere.
    ''' </summary>
    Private Function CheckSpeed_FC(ByRef MaxVal As String, ByRef RateVal As String) As Short
        '速度と加減速時間のチェック
        Dim MsgTxt As String
        Dim e As Short
        e = 0
        If Language = True Then
            MsgTxt = "速度：1 ～ 6000000"
        Else
            MsgTxt = My.Resources.str554 + " : 1 - 6000000"
        End If
        If Not IsNumeric(MaxVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_FC = 2 '入力エラー
            Exit Function
        ElseIf Len(MaxVal) > 7 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_FC = 2 '入力エラー
            Exit Function
        ElseIf Val(MaxVal) < 1 Or Val(MaxVal) > 6000000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_FC = 2 '入力エラー
            Exit Function
        End If
        If Language = True Then
            MsgTxt = "加減速時間：10 ～ 2000"
        Else
            MsgTxt = My.Resources.str555 + " : 10 - 2000"
        End If
        If Not IsNumeric(RateVal) = True Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_FC = 3 '入力エラー
            Exit Function
        ElseIf Len(RateVal) > 4 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_FC = 3 '入力エラー
            Exit Function
        ElseIf Val(RateVal) < 10 Or Val(RateVal) > 2000 Then
            MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            CheckSpeed_FC = 3 '入力エラー
            Exit Function
        End If

        CheckSpeed_FC = e
    End Function

    ''' <summary>
    ''' Splits "S&lt;min&gt;F&lt;max&gt;R&lt;rate&gt;" into its three parts. It returns False when
    ''' the string is empty, does not begin with "S", or lacks an "F" after it or an "R" after that
    ''' "F". The parts are not checked as numbers here. On failure the outputs may be partly
    ''' overwritten.
    ''' </summary>
    Private Function SeparateSpeed(ByRef SpeedStr As String, ByRef MinStr As String, ByRef MaxStr As String, ByRef RateStr As String) As Boolean
		'Return False:文字列の構造エラー
		'SpeedStr をSxxFxxRxxに分ける
		Dim e1, e2 As Short
		SeparateSpeed = True
		If SpeedStr = "" Then
			SeparateSpeed = False
			Exit Function
		ElseIf Not (Mid(SpeedStr, 1, 1) = "S") Then 'SpeedStr = SXXFXXRXX
			SeparateSpeed = False
			Exit Function
		Else
			MinStr = ""
			' The search for "F" starts at position 2, just past the leading "S". For
			' "S100F2000R50", e1 is 5.
			e1 = InStr(2, SpeedStr, "F")
			If e1 = 0 Then
				SeparateSpeed = False
				Exit Function
			Else
				' Takes the text between "S" and "F": Mid(s, 2, 5 - 2) gives "100". For "SF…", e1
				' is 2, so this yields an empty string, which later fails IsNumeric.
				MinStr = Mid(SpeedStr, 2, e1 - 2) 'MinStr=XX
				MaxStr = ""
				' Searches for "R" only after the "F", so an "R" placed earlier is ignored. For
				' the example, e2 is 10.
				e2 = InStr(e1 + 1, SpeedStr, "R")
				If e2 = 0 Then
					SeparateSpeed = False
					Exit Function
				Else
					MaxStr = Mid(SpeedStr, e1 + 1, e2 - e1 - 1) 'MaxStr=XX
					' Takes everything after "R" to the end: Mid(s, 11, 12 - 10) gives "50". If
					' "R" is the last character, RateStr becomes empty.
					RateStr = Mid(SpeedStr, e2 + 1, Len(SpeedStr) - e2) 'RateStr=XX
				End If
			End If
		End If
	End Function

	''' <summary>
	''' Returns the user to the failing cell after a validation error, then calls the ReadyInput
	''' routine that matches the grid type currently shown.
	''' </summary>
	Private Sub CheckInputErr(ByRef Grid As DataGridView, ByRef Row As Short, ByRef Col As Short)
		' The DataGridView indexer takes the column first and then the row, which is why the order
		' here is (Col, Row).
		Grid.CurrentCell = Grid(Col, Row)
		Grid.Focus()
		' Grid types not listed here only get the focus move, with no ReadyInput call.
		Select Case d_GridType
			Case eSEL.MINI
				ReadyInputMINI()
            Case eSEL.CSG, eSEL.CSG_LA
                ReadyInputCSG()
            Case eSEL.SG102
                ReadyInput102()
            Case eSEL.SG200
                ReadyInput2XX()
            Case eSEL.MS
                ReadyInputMS()
            Case eSEL.OMEC
                ReadyInputOMEC()
            Case eSEL.ECCSG
                ReadyInputECC()
            Case eSEL.FC
                ReadyInputFC()
		End Select
	End Sub

	''' <summary>
	''' Only an empty string is rejected; a name made only of spaces is not "" and passes.
	''' </summary>
	Private Function CheckAxisName(ByRef Txt As String) As Boolean
		If Txt = "" Then
			If Language = True Then
                MsgBox("軸名称：文字列", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1004, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
			End If
			CheckAxisName = False
        Else
            CheckAxisName = True
        End If
    End Function

    ''' <summary>
    ''' Only Val is used, with no IsNumeric check, so non-numeric text reads as 0 and fails the
    ''' lower bound. Val reads only leading digits, so "12abc" is taken as 12 and passes.
    ''' </summary>
    Private Function CheckPulseRate(ByRef Txt As String) As Boolean
        'Return False:入力値範囲外
        'チェック範囲 0.000000000000001 ～ 1000000000000000
        If Val(Txt) < 0.000000000000001 Or Val(Txt) > 1000000000000000 Then
            ' The same bounds appear in the message text, so changing the range above means
            ' changing both message strings too.
            If Language = True Then
                MsgBox("1ﾊﾟﾙｽ移動量：0.000000000000001～1000000000000000", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1008 + " : 0.000000000000001 -> 1000000000000000", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            CheckPulseRate = False
        Else
            CheckPulseRate = True
        End If
    End Function

End Class
