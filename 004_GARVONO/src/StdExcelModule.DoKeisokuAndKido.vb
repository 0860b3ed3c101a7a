' Runs request/response exchanges with an instrument through a late-bound I/O object, and writes
' the closing footer of a text result file. DoKeisoku and DoKidoEndStr follow the same pattern: an
' optional pre-write wait, then SetIniIFIO, then a dummy-pass loop around a retry loop of write,
' read-wait and read, and finally the reply is split and trimmed into the caller's EditDataT
' array. Settings are read per entry index EnvNum from EnvKeisoku arrays, and the module-level
' StopMeasFlg cuts short waits and loops. DoKido picks one of three repeat strategies by
' Repeat_Type. WriteTextFooter closes the file and clears EmdFileOpenFlg, so it must come after
' all other writes.
Option Strict Off
Option Explicit On

Imports EVRAVIO

Partial Module StdExcelModule
	
	''' <summary>
	''' Appends a blank line, then the start time, stop time and MeasDiffTime, each written as
	''' label, Text_SEPARATOR and value. On any error it reports through Exl_Error, still closes
	''' FileNo and returns False, so the file is closed on both paths.
	''' </summary>
	Public Function WriteTextFooter(ByRef FileNo As Short) As Boolean
		On Error GoTo ErrWriteTextHead
        'フッターデータの書き込み
        Dim str1, str As String
		WriteTextFooter = True
		PrintLine(FileNo, "")
		' Times are not zero-padded, so a start at 09:05:03 is written as 9:5:3. The Else branch
		' below reuses this start-time string without recomputing it.
		str = Hour(StdMeasModule.MeasStartTime) & ":" & Minute(StdMeasModule.MeasStartTime) & ":" & Second(StdMeasModule.MeasStartTime)
		If Language = True Then
			str1 = "測定開始時刻" & Text_SEPARATOR & str
			PrintLine(FileNo, str1)
			str = Hour(StdMeasModule.MeasStopTime) & ":" & Minute(StdMeasModule.MeasStopTime) & ":" & Second(StdMeasModule.MeasStopTime)
			str1 = "測定終了時刻" & Text_SEPARATOR & str
			PrintLine(FileNo, str1)
			str = MeasDiffTime.ToString
			str1 = "測定時間" & Text_SEPARATOR & str
			PrintLine(FileNo, str1)
		Else
            str1 = My.Resources.str1076 & Text_SEPARATOR & str
			PrintLine(FileNo, str1)
			str = Hour(StdMeasModule.MeasStopTime) & ":" & Minute(StdMeasModule.MeasStopTime) & ":" & Second(StdMeasModule.MeasStopTime)
            str1 = My.Resources.str1077 & Text_SEPARATOR & str
			PrintLine(FileNo, str1)
			str = MeasDiffTime.ToString
            str1 = My.Resources.str1078 & Text_SEPARATOR & str
			PrintLine(FileNo, str1)
		End If

		'ファイルクローズ
		FileClose(FileNo)
		' Cleared on both exit paths so callers can tell that no text file is open.
		EmdFileOpenFlg = False

		Exit Function

ErrWriteTextHead: 
		'エラー発生時の処理
		If Language = True Then
            Exl_Error("テキストファイルの書込みでエラーが発生しました。" & vbNewLine & vbNewLine & "(WriteTextFooter " & Err.Number & " " & Err.Description & ")")
		Else
            Exl_Error(My.Resources.str1071 & vbNewLine & vbNewLine & "(WriteTextFooter " & Err.Number & " " & Err.Description & ")")
		End If

		'ファイルクローズ
		FileClose(FileNo)
		EmdFileOpenFlg = False

		'異常終了
		WriteTextFooter = False
	End Function
	
	''' <summary>
	''' Returns True with EditDataT untouched when Wrt_Str is empty. Otherwise it returns whether
	''' the last exchange succeeded, and on failure EditDataT(0) is set to an empty string.
	''' </summary>
	Public Function DoKeisoku(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef EditDataT() As String) As Boolean
        On Error GoTo str001
		Dim i As Short 'ループカウンタ
		Dim retc_timer As Boolean 'リターンコード
		Dim retc As Boolean 'リターンコード
        Dim j As Short
        Dim EditData() As String
		Dim wait_delay As Single
		Dim stdt_timer As Single 'タイマー用の変数
		Dim stdt_date As Object 'タイマー用の変数
        Dim SepPos As Short 'データの区切り文字検索位置
        Dim red_cash As String 'データ読み込みデータ

		Dim readonly_flg As Boolean '読み込みのみの場合に使用
		Dim endjudg As Boolean 'Read_END_STRの場合に使用
		Dim str_red As String 'Read_END_STRの場合に使用
		Dim redstr As String 'Read_END_STRの場合に使用

		DoKeisoku = True

		'書き込み文字列が無い場合は処理を行わない
		If EnvKeisoku.Wrt_Str(EnvNum) = "" Then Exit Function

		If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
			' Write_Wait is scaled by 0.1 before it reaches Check_Timer, so a setting of 25 gives
			' 2.5. DoEvents keeps the form responsive during the wait, so the form can still set
			' StopMeasFlg.
			wait_delay = CSng(EnvKeisoku.Write_Wait(EnvNum) * 0.1)
			stdt_timer = CSng(DateAndTime.Timer)
			stdt_date = Today
			Do 
				System.Windows.Forms.Application.DoEvents()

				retc_timer = Check_Timer(stdt_date, stdt_timer, wait_delay)
			Loop Until retc_timer = True
		End If

        ' If interface setup fails, nothing is sent and the result is False.
        If SetIniIFIO(IF_IO) = False Then
            DoKeisoku = False
            Exit Function
        End If

		readonly_flg = False
		endjudg = False
		redstr = ""
		'終了文字列を含む（READ_END_STR文字列を含む全体を）読み込む
		If SGLCESFlg = True Then
            ' In SGLCESFlg mode, the exact command #READONLY means the device is only read, never
            ' written. Replies are then collected until ReadEndStr arrives.
            If (Len(EnvKeisoku.Wrt_Str(EnvNum)) = 9) And (EnvKeisoku.Wrt_Str(EnvNum) = "#READONLY") Then
				'読み込みのみ
				readonly_flg = True
			Else
				readonly_flg = False
			End If
			endjudg = False
			redstr = ""
		End If

		' Both loops are inclusive. Dummy_Num 2 gives three full passes, and Retry_Num 3 gives up
		' to four attempts per pass. Each successful pass overwrites Red_Str, so only the last
		' pass's reply is kept.
		For j = 0 To EnvKeisoku.Dummy_Num(EnvNum) 'ダミー書き込みループ
			If StopMeasFlg = True Then Exit For
			' redstr is reset per pass only, so in read-only mode any replies gathered before a
			' failed read carry over into the retry.
			redstr = ""
			For i = 0 To EnvKeisoku.Retry_Num(EnvNum) 'リトライ回数ループ
				If StopMeasFlg = True Then Exit For
				retc = True
				If readonly_flg = False Then
					'送信文字列をデバイスに書き込み
					If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
						retc = False
						GoTo SKIP_Y
					Else
						retc = True
					End If
				End If

				'読み込み待機時間（Read_Wait）が指定されているなら
                wait_delay = CSng(EnvKeisoku.Read_Wait(EnvNum) * 0.1)
                ' Unlike Write_Wait, Read_Wait is applied before every read without checking for
                ' zero.
                stdt_timer = CSng(DateAndTime.Timer)
                stdt_date = Today
                Do 
                    System.Windows.Forms.Application.DoEvents()


                    retc_timer = Check_Timer(stdt_date, stdt_timer, wait_delay)
                Loop Until retc_timer = True
' Target of the end-string jump below: later replies are read from here with no new write and no
' read wait.
SKIP_TIMEOUT: 

                'データをデバイスから読み込む
                red_cash = ""
                If IF_IO.SGIORead(red_cash) = False Then
                    retc = False
                Else
                    retc = True
                End If

                '区切り文字(Delimiter)が設定されていたらその0位置に
                '区切り文字がある場合その位置で終了
                If (IF_IO.Delimiter <> "") Then
                    ' InStr is 1-based, so the reply is cut just before the first delimiter. With
                    ' delimiter ";" the reply 12.5;X becomes 12.5, and a delimiter in first
                    ' position leaves an empty string.
                    SepPos = InStr(1, red_cash, IF_IO.Delimiter)
                    If (SepPos <> 0) Then
                        red_cash = Mid(red_cash, 1, SepPos - 1)
                    End If
                End If

				If readonly_flg = True Then '終了文字列に達したかを検証する
                    If (EnvKeisoku.ReadEndStr(EnvNum) <> "") Then '終了文字列
                        ' Example with ReadEndStr END and replies A, B, END: redstr grows to
                        ' "A,B," and Red_Str becomes "A,B,END". A failed read adds nothing but
                        ' still sets endjudg True.
                        If (EnvKeisoku.ReadEndStr(EnvNum) = red_cash) Then
                            EnvKeisoku.Red_Str(EnvNum) = redstr & red_cash
                            endjudg = False
                        Else
                            If retc = True Then redstr = redstr & red_cash & ","
                            endjudg = True
                        End If
                    Else '前と同じで最後はCR
                        EnvKeisoku.Red_Str(EnvNum) = red_cash
                        endjudg = False
                    End If
				Else
					' In normal mode each read replaces Red_Str and clears endjudg, so one reply
					' ends the attempt.
					EnvKeisoku.Red_Str(EnvNum) = red_cash
					endjudg = False
				End If
SKIP_Y: 
				'失敗でリトライ回数>0 でリトライ間隔設定済みなら
				If retc = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
					'リトライ間隔待機
					wait_delay = CSng(EnvKeisoku.Retry_Interval(EnvNum))
					stdt_timer = CSng(DateAndTime.Timer)
					stdt_date = Today
					Do 
						System.Windows.Forms.Application.DoEvents()
						'測定停止ならスキップする
						If StopMeasFlg = True Then Exit Do

						retc_timer = Check_Timer(stdt_date, stdt_timer, wait_delay)
					Loop Until retc_timer = True
				End If
				If retc = True Then
					' Jumps back to read the next reply without writing or waiting again. This
					' repeats until a reply equals ReadEndStr, a read fails or StopMeasFlg is set.
					If endjudg = True Then
						System.Windows.Forms.Application.DoEvents()
						If StopMeasFlg = False Then GoTo SKIP_TIMEOUT
						retc = False
					End If
					Exit For
				End If
			Next i 'リトライ回数ループの終わり
			If retc = True Then i = 0
			' A pass that uses up its retries ends the dummy loop, so no further passes run after
			' a failure.
			If retc = False Then
				Exit For
			End If
		Next j 'ダミー書き込みループの終わり

		' Red_Str is used only when the last attempt succeeded; otherwise the reply is treated as
		' empty.
		If retc = True Then
			str_red = EnvKeisoku.Red_Str(EnvNum)
		Else
			str_red = ""
		End If
        ' An empty reply yields one empty field, and Data_Div 0 keeps the whole reply as one
        ' field. Otherwise the reply is split on Sep_Str: 1,2,3 with separator "," gives three
        ' fields.
        If str_red = "" Then
            '読み込み無し
            ReDim EditData(0)
            EditData(0) = ""
        ElseIf EnvKeisoku.Data_Div(EnvNum) = 0 Then
            ReDim EditData(0)
            EditData(0) = str_red
        Else
            'データ区切り文字で分割する
            EditData = Split(str_red, EnvKeisoku.Sep_Str(EnvNum))
        End If

		'データ切り出し機能が有効かつ、データがある場合はデータを切り出す
        If (str_red <> "") AndAlso EnvKeisoku.Edit_Enable(EnvNum) = True Then
            For i = 0 To UBound(EditData)
                ' Mid is 1-based, so Edit_Start 2 and Edit_Length 4 turn +12.5V into 12.5. A
                ' trailing .0 is then removed, so 00012.0 becomes 00012.
                EditData(i) = Mid(EditData(i), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                If (Len(EditData(i)) >= 2) AndAlso Right(EditData(i), 2) = ".0" Then
                    EditData(i) = Mid(EditData(i), 1, Len(EditData(i)) - 2)
                End If
            Next i
        End If

        ' Copies only as many fields as EditDataT can hold. Extra fields are dropped, and slots
        ' beyond the reply keep their previous contents.
        For i = 0 To UBound(EditData)
            If (i > UBound(EditDataT)) Then
                Exit For
            End If
            EditDataT(i) = EditData(i)
        Next i

		DoKeisoku = retc
		Exit Function

' Any runtime error, including one raised by the late-bound IF_IO calls, ends with False and makes
' no further change to EditDataT.
str001: 
		'測定は失敗したとする
		DoKeisoku = False
	End Function
	
	''' <summary>
	''' Dispatches by Repeat_Type: 0 goes to DoKidoEndStr, while 1 and 2 go to DoKidoEndKaisu and
	''' DoKidoEndTime. An empty Wrt_Str returns True with nothing sent. A Repeat_Type outside 0 to 2
	''' leaves retc at its default False.
	''' </summary>
	Public Function DoKido(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef EditDataT() As String) As Boolean
		On Error GoTo ErrDoKido
		Dim retc As Boolean 'リターンコード

		DoKido = True

		'書き込み文字列が"" の場合は、書き込み動作を行わない
		If EnvKeisoku.Wrt_Str(EnvNum) = "" Then
			Exit Function
		End If
		'繰り返しタイプの選択
		Select Case EnvKeisoku.Repeat_Type(EnvNum)
			Case 0 '終了文字での繰りかえし確認
                retc = DoKidoEndStr(IF_IO, EnvNum, EditDataT)
			Case 1 '規定回数
                retc = DoKidoEndKaisu(IF_IO, EnvNum, EditDataT)
			Case 2 '規定時間
                'メッセージボックスの表示タイミングを設定
                IF_IO.Msg_Show = False
                retc = DoKidoEndTime(IF_IO, EnvNum, EditDataT)
                'メッセージボックスの表示タイミングを設定
                IF_IO.Msg_Show = True
		End Select

		DoKido = retc
		Exit Function

ErrDoKido: 
		'測定は失敗したとする
		If EnvKeisoku.Repeat_Type(EnvNum) = 2 Then IF_IO.Msg_Show = True
		DoKido = False

	End Function
	
	''' <summary>
	''' Same exchange as DoKeisoku but with no read-only mode: the command is always written. When
	''' ReadEndStr is set, further replies are read and joined with commas until one equals it.
	''' </summary>
	Public Function DoKidoEndStr(ByRef IF_IO As Object, ByRef EnvNum As Short, ByRef EditDataT() As String) As Boolean
        On Error GoTo str001
		Dim i As Short 'ループカウンタ
		Dim retc_timer As Boolean 'リターンコード
		Dim retc As Boolean 'リターンコード
        Dim j As Short
        Dim EditData() As String
		Dim wait_delay As Single
		Dim stdt_timer As Single 'タイマー用の変数
		Dim stdt_date As Object 'タイマー用の変数
        Dim SepPos As Short 'データの区切り文字検索位置
        Dim red_cash As String 'データ読み込みデータ

		Dim endjudg As Boolean 'Read_END_STRの場合に使用
		Dim str_red As String 'Read_END_STRの場合に使用
		Dim redstr As String 'Read_END_STRの場合に使用

        DoKidoEndStr = True

		'書き込み文字列が無い場合は処理を行わない
		If EnvKeisoku.Wrt_Str(EnvNum) = "" Then Exit Function

		If EnvKeisoku.Write_Wait(EnvNum) <> 0 Then
			wait_delay = CSng(EnvKeisoku.Write_Wait(EnvNum) * 0.1)
			stdt_timer = CSng(DateAndTime.Timer)
			stdt_date = Today
			Do 
				System.Windows.Forms.Application.DoEvents()

				retc_timer = Check_Timer(stdt_date, stdt_timer, wait_delay)
			Loop Until retc_timer = True
		End If

        If SetIniIFIO(IF_IO) = False Then
            DoKidoEndStr = False
            Exit Function
        End If

		endjudg = False
		redstr = ""

		For j = 0 To EnvKeisoku.Dummy_Num(EnvNum) 'ダミー書き込みループ
			If StopMeasFlg = True Then Exit For
            ' Red_Str is cleared at the start of every pass and redstr at every attempt, so a
            ' retry collects replies from scratch.
            EnvKeisoku.Red_Str(EnvNum) = ""
			redstr = ""
			For i = 0 To EnvKeisoku.Retry_Num(EnvNum) 'リトライ回数ループ
				If StopMeasFlg = True Then Exit For
				retc = True
				redstr = ""

                '送信文字列をデバイスに書き込み
                If IF_IO.SGIOWrite(EnvKeisoku.Wrt_Str(EnvNum)) = False Then
                    retc = False
                    GoTo SKIP_Y
                Else
                    retc = True
                End If

				'読み込み待機時間（Read_Wait）が指定されているなら
				wait_delay = CSng(EnvKeisoku.Read_Wait(EnvNum) * 0.1)
				stdt_timer = CSng(DateAndTime.Timer)
				stdt_date = Today
				Do 
					System.Windows.Forms.Application.DoEvents()

					retc_timer = Check_Timer(stdt_date, stdt_timer, wait_delay)
				Loop Until retc_timer = True
SKIP_TIMEOUT: 

                'データをデバイスから読み込む
                red_cash = ""
                If IF_IO.SGIORead(red_cash) = False Then
                    retc = False
                Else
                    retc = True
                End If

                '区切り文字(Delimiter)が設定されていたらその0位置に
                '区切り文字がある場合その位置で終了
                If (IF_IO.Delimiter <> "") Then
                    SepPos = InStr(1, red_cash, IF_IO.Delimiter)
                    If (SepPos <> 0) Then
                        red_cash = Mid(red_cash, 1, SepPos - 1)
                    End If
                End If

                If (EnvKeisoku.ReadEndStr(EnvNum) <> "") Then '終了文字列
                    If (EnvKeisoku.ReadEndStr(EnvNum) = red_cash) Then
                        EnvKeisoku.Red_Str(EnvNum) = redstr & red_cash
                        endjudg = False
                    Else
                        If retc = True Then redstr = redstr & red_cash & ","
                        endjudg = True
                    End If
                Else '前と同じで最後はCR
                    EnvKeisoku.Red_Str(EnvNum) = red_cash
                    endjudg = False
                End If

SKIP_Y: 
				'失敗でリトライ回数>0 でリトライ間隔設定済みなら
				If retc = False And EnvKeisoku.Retry_Interval(EnvNum) > 0 And EnvKeisoku.Retry_Num(EnvNum) > 0 Then
					'リトライ間隔待機
					wait_delay = CSng(EnvKeisoku.Retry_Interval(EnvNum))
					stdt_timer = CSng(DateAndTime.Timer)
					stdt_date = Today
					Do 
						System.Windows.Forms.Application.DoEvents()
						'測定停止ならスキップする
						If StopMeasFlg = True Then Exit Do

						retc_timer = Check_Timer(stdt_date, stdt_timer, wait_delay)
					Loop Until retc_timer = True
				End If
				If retc = True Then
					' While the reply is not yet the end string, control returns to the read step
					' without resending the command. Setting StopMeasFlg turns the pass into a
					' failure.
					If endjudg = True Then
						System.Windows.Forms.Application.DoEvents()
						If StopMeasFlg = False Then GoTo SKIP_TIMEOUT
						retc = False
					End If
					Exit For
				End If
			Next i 'リトライ回数ループの終わり
			If retc = True Then i = 0
			If retc = False Then
				Exit For
			End If
		Next j 'ダミー書き込みループの終わり

		If retc = True Then
			str_red = EnvKeisoku.Red_Str(EnvNum)
		Else
			str_red = ""
		End If
        ' Field splitting, trimming and copying follow the same rules as in DoKeisoku.
        If str_red = "" Then
            '読み込み無し
            ReDim EditData(0)
            EditData(0) = ""
        ElseIf EnvKeisoku.Data_Div(EnvNum) = 0 Then
            ReDim EditData(0)
            EditData(0) = str_red
        Else
			'データ区切り文字で分割する
            EditData = Split(str_red, EnvKeisoku.Sep_Str(EnvNum))
		End If

		'データ切り出し機能が有効かつ、データがある場合はデータを切り出す
        If (str_red <> "") AndAlso EnvKeisoku.Edit_Enable(EnvNum) = True Then
            For i = 0 To UBound(EditData)
                EditData(i) = Mid(EditData(i), EnvKeisoku.Edit_Start(EnvNum), EnvKeisoku.Edit_Length(EnvNum))
                If (Len(EditData(i)) >= 2) AndAlso Right(EditData(i), 2) = ".0" Then
                    EditData(i) = Mid(EditData(i), 1, Len(EditData(i)) - 2)
                End If
            Next i
        End If

        For i = 0 To UBound(EditData)
            If (i > UBound(EditDataT)) Then
                Exit For
            End If
            EditDataT(i) = EditData(i)
        Next i

		DoKidoEndStr = retc
		Exit Function

' Errors end with False, and EditDataT is not updated.
str001: 
		'測定は失敗したとする
        DoKidoEndStr = False
	End Function
End Module
