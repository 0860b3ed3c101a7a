Imports System.Windows.Forms
Imports NationalInstruments.NI4882
Partial Module StdExcelModule
	'＊＊＊関数＊＊＊
	'S:EVRAVIO.DLL の実行

	Private Function xComm_DLLCall(ByRef strCommand As String) As Boolean
		' Runs the EVRAVIO routine named by the first comma-separated field of strCommand, passing
		' the following fields as its arguments, and returns that routine's result. An unknown
		' name or any error gives False. This handler covers the split, the copy and the called
		' routine alike.
		On Error GoTo Err_Handle


		' Counts through the argument fields starting at 1. Because the loop exits once it passes
		' 10, the counter never indexes past vntDLLArg(10), so a Short is ample for every value it
		' takes.
		Dim iCount As Short    '繰り返しカウンタ
		' Holds the highest index Split produced, which equals the number of commas in strCommand.
		' For "DLL007,A,B,C" it is 3, so slots 1 to 3 get "A", "B" and "C" and slots 4 to 10 stay
		' Nothing.
		Dim iMaxNum As Short    '配列の要素数
		Dim strArguments() As String
		' Index 0 is never filled; slots 1 to 10 hold arguments one to ten at the same indexes as
		' in strArguments, so the copy needs no offset.
		Dim vntDLLArg(10) As Object    '渡す引数（最大11）

		'コマンドと引数を抽出
		strArguments = Split(strCommand, ",")
		' UBound gives the count of fields after the name. An empty command splits to one empty
		' element, so this is 0, the loop is skipped and Case Else returns False. iMaxNum is
		' Short, so a command with more than 32767 commas raises an overflow here, which the
		' handler turns into False.
		iMaxNum = UBound(strArguments)

		' Starts at 1 because field 0 is the routine name. Only the Select Case below reads it,
		' and it is never passed as an argument. vntDLLArg is a local array created on each call,
		' so a slot filled by one command never carries into a later command with fewer fields. A
		' trailing comma, as in "DLL002,x,", adds an empty last field, so slot 2 gets "" rather
		' than Nothing.
		For iCount = 1 To iMaxNum
			' vntDLLArg stops at index 10, so the eleventh argument onward is dropped instead of
			' raising an index error. For "DLL005,1,2,3,4,5,6,7,8,9,10,11,12" UBound is 12, and 11
			' and 12 are never passed.
			If iCount > 10 Then Exit For
			' Arguments are copied as raw strings with no trimming, so "DLL012, a" passes " a". An
			' empty field as in "DLL012,,b" passes "" in slot 1, while slots after the last field
			' stay Nothing.
			vntDLLArg(iCount) = strArguments(iCount)
		Next iCount

		'コマンドと引数をもとに関数呼び出し
		Select Case UCase(strArguments(0))

			' Every case passes all ten slots whatever the number of arguments in the command;
			' each slot left unfilled goes over as Nothing.
			Case "DLL001"
				' Only field 0 is upper-cased before matching, so "dll001" and "Dll001" both reach
				' this case. It is not trimmed, so " DLL001" or "DLL001 " falls to Case Else. The
				' whole field must match, so "DLL1" and "DLL001X" match no case. The routine's
				' return value is assigned as this function's Boolean result.
				xComm_DLLCall = EvravioDLL.EVRAVIO_001(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			' Cases are tried in order and the first exact match wins. The labels run from DLL001
			' to DLL100 with no gaps or repeats, so each command runs at most one routine.
			Case "DLL002"
				' Each label DLLnnn calls EVRAVIO_nnn with the same three-digit number, here 002.
				' Adding a routine means adding both a label and a call, because dispatch is a
				' fixed list and not a lookup by name.
				xComm_DLLCall = EvravioDLL.EVRAVIO_002(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL003"
				xComm_DLLCall = EvravioDLL.EVRAVIO_003(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL004"
				xComm_DLLCall = EvravioDLL.EVRAVIO_004(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL005"
				' The routine name in field 0 is not among the ten values passed. Whatever is
				' passed comes only from the fields after the first comma.
				xComm_DLLCall = EvravioDLL.EVRAVIO_005(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL006"
				xComm_DLLCall = EvravioDLL.EVRAVIO_006(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL007"
				xComm_DLLCall = EvravioDLL.EVRAVIO_007(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL008"
				xComm_DLLCall = EvravioDLL.EVRAVIO_008(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL009"
				xComm_DLLCall = EvravioDLL.EVRAVIO_009(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL010"
				xComm_DLLCall = EvravioDLL.EVRAVIO_010(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL011"
				xComm_DLLCall = EvravioDLL.EVRAVIO_011(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL012"
				xComm_DLLCall = EvravioDLL.EVRAVIO_012(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL013"
				xComm_DLLCall = EvravioDLL.EVRAVIO_013(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL014"
				xComm_DLLCall = EvravioDLL.EVRAVIO_014(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL015"
				xComm_DLLCall = EvravioDLL.EVRAVIO_015(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL016"
				xComm_DLLCall = EvravioDLL.EVRAVIO_016(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL017"
				xComm_DLLCall = EvravioDLL.EVRAVIO_017(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL018"
				' The arguments are passed as the text taken from the command, or as Nothing, with
				' no numeric or other conversion here. "DLL018,5" hands over the string "5", not a
				' number.
				xComm_DLLCall = EvravioDLL.EVRAVIO_018(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL019"
				xComm_DLLCall = EvravioDLL.EVRAVIO_019(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL020"
				' Slots map to parameters by position. For "DLL020,A,B" the routine's first
				' parameter gets "A", its second gets "B", and its third to tenth get Nothing.
				xComm_DLLCall = EvravioDLL.EVRAVIO_020(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL021"
				xComm_DLLCall = EvravioDLL.EVRAVIO_021(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL022"
				xComm_DLLCall = EvravioDLL.EVRAVIO_022(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL023"
				xComm_DLLCall = EvravioDLL.EVRAVIO_023(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL024"
				xComm_DLLCall = EvravioDLL.EVRAVIO_024(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL025"
				' If a routine writes through a ByRef parameter, the write lands in the local
				' vntDLLArg, which is discarded when this function returns. strCommand is never
				' reassigned here, so the caller's string comes back as it was passed.
				xComm_DLLCall = EvravioDLL.EVRAVIO_025(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL026"
				xComm_DLLCall = EvravioDLL.EVRAVIO_026(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL027"
				xComm_DLLCall = EvravioDLL.EVRAVIO_027(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL028"
				xComm_DLLCall = EvravioDLL.EVRAVIO_028(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL029"
				xComm_DLLCall = EvravioDLL.EVRAVIO_029(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL030"
				' Every comma splits, so an argument cannot contain one. "DLL030,1,5,x" passes
				' "1", "5" and "x" as three arguments, and any value meant to hold a comma arrives
				' as two, shifting the later ones one slot to the right.
				xComm_DLLCall = EvravioDLL.EVRAVIO_030(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL031"
				xComm_DLLCall = EvravioDLL.EVRAVIO_031(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL032"
				xComm_DLLCall = EvravioDLL.EVRAVIO_032(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL033"
				xComm_DLLCall = EvravioDLL.EVRAVIO_033(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL034"
				xComm_DLLCall = EvravioDLL.EVRAVIO_034(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL035"
				xComm_DLLCall = EvravioDLL.EVRAVIO_035(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL036"
				xComm_DLLCall = EvravioDLL.EVRAVIO_036(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL037"
				xComm_DLLCall = EvravioDLL.EVRAVIO_037(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL038"
				xComm_DLLCall = EvravioDLL.EVRAVIO_038(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL039"
				xComm_DLLCall = EvravioDLL.EVRAVIO_039(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL040"
				' Quote marks get no special handling. In "DLL040,"a,b"" the comma inside the
				' quotes still splits, so slot 1 holds the quote character followed by a, and slot
				' 2 holds b followed by the quote character.
				xComm_DLLCall = EvravioDLL.EVRAVIO_040(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL041"
				xComm_DLLCall = EvravioDLL.EVRAVIO_041(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL042"
				xComm_DLLCall = EvravioDLL.EVRAVIO_042(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL043"
				xComm_DLLCall = EvravioDLL.EVRAVIO_043(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL044"
				xComm_DLLCall = EvravioDLL.EVRAVIO_044(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL045"
				' UCase applies only to the name. "DLL045,abc" passes "abc" in lower case, so any
				' case rules for argument values rest with the routine.
				xComm_DLLCall = EvravioDLL.EVRAVIO_045(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL046"
				xComm_DLLCall = EvravioDLL.EVRAVIO_046(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL047"
				xComm_DLLCall = EvravioDLL.EVRAVIO_047(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL048"
				xComm_DLLCall = EvravioDLL.EVRAVIO_048(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL049"
				xComm_DLLCall = EvravioDLL.EVRAVIO_049(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL050"
				' Worked trace for "dll050,10,ON": UBound is 2, slot 1 gets "10", slot 2 gets "ON"
				' and slots 3 to 10 stay Nothing. UCase turns the name into "DLL050", so this line
				' runs with ten arguments, eight of them Nothing.
				xComm_DLLCall = EvravioDLL.EVRAVIO_050(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL051"
				xComm_DLLCall = EvravioDLL.EVRAVIO_051(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL052"
				xComm_DLLCall = EvravioDLL.EVRAVIO_052(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL053"
				xComm_DLLCall = EvravioDLL.EVRAVIO_053(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL054"
				xComm_DLLCall = EvravioDLL.EVRAVIO_054(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL055"
				xComm_DLLCall = EvravioDLL.EVRAVIO_055(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL056"
				xComm_DLLCall = EvravioDLL.EVRAVIO_056(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL057"
				xComm_DLLCall = EvravioDLL.EVRAVIO_057(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL058"
				xComm_DLLCall = EvravioDLL.EVRAVIO_058(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL059"
				xComm_DLLCall = EvravioDLL.EVRAVIO_059(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL060"
				' A command made of the name alone, such as "DLL060", gives UBound 0. The copy
				' loop does not run, and the routine is still called, with all ten arguments
				' Nothing.
				xComm_DLLCall = EvravioDLL.EVRAVIO_060(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL061"
				xComm_DLLCall = EvravioDLL.EVRAVIO_061(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL062"
				xComm_DLLCall = EvravioDLL.EVRAVIO_062(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL063"
				xComm_DLLCall = EvravioDLL.EVRAVIO_063(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL064"
				xComm_DLLCall = EvravioDLL.EVRAVIO_064(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL065"
				xComm_DLLCall = EvravioDLL.EVRAVIO_065(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL066"
				xComm_DLLCall = EvravioDLL.EVRAVIO_066(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL067"
				xComm_DLLCall = EvravioDLL.EVRAVIO_067(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL068"
				xComm_DLLCall = EvravioDLL.EVRAVIO_068(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL069"
				xComm_DLLCall = EvravioDLL.EVRAVIO_069(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL070"
				xComm_DLLCall = EvravioDLL.EVRAVIO_070(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL071"
				xComm_DLLCall = EvravioDLL.EVRAVIO_071(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL072"
				xComm_DLLCall = EvravioDLL.EVRAVIO_072(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL073"
				xComm_DLLCall = EvravioDLL.EVRAVIO_073(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL074"
				xComm_DLLCall = EvravioDLL.EVRAVIO_074(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL075"
				' A command of only a comma splits into two empty fields. Slot 1 gets "" and the
				' empty name reaches Case Else, so no routine such as this one is called.
				xComm_DLLCall = EvravioDLL.EVRAVIO_075(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL076"
				xComm_DLLCall = EvravioDLL.EVRAVIO_076(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL077"
				xComm_DLLCall = EvravioDLL.EVRAVIO_077(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL078"
				xComm_DLLCall = EvravioDLL.EVRAVIO_078(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL079"
				xComm_DLLCall = EvravioDLL.EVRAVIO_079(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL080"
				xComm_DLLCall = EvravioDLL.EVRAVIO_080(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL081"
				xComm_DLLCall = EvravioDLL.EVRAVIO_081(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL082"
				xComm_DLLCall = EvravioDLL.EVRAVIO_082(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL083"
				xComm_DLLCall = EvravioDLL.EVRAVIO_083(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL084"
				xComm_DLLCall = EvravioDLL.EVRAVIO_084(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL085"
				xComm_DLLCall = EvravioDLL.EVRAVIO_085(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL086"
				xComm_DLLCall = EvravioDLL.EVRAVIO_086(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL087"
				xComm_DLLCall = EvravioDLL.EVRAVIO_087(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL088"
				xComm_DLLCall = EvravioDLL.EVRAVIO_088(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL089"
				xComm_DLLCall = EvravioDLL.EVRAVIO_089(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL090"
				xComm_DLLCall = EvravioDLL.EVRAVIO_090(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL091"
				xComm_DLLCall = EvravioDLL.EVRAVIO_091(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL092"
				xComm_DLLCall = EvravioDLL.EVRAVIO_092(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL093"
				xComm_DLLCall = EvravioDLL.EVRAVIO_093(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL094"
				xComm_DLLCall = EvravioDLL.EVRAVIO_094(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL095"
				xComm_DLLCall = EvravioDLL.EVRAVIO_095(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL096"
				xComm_DLLCall = EvravioDLL.EVRAVIO_096(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL097"
				xComm_DLLCall = EvravioDLL.EVRAVIO_097(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL098"
				xComm_DLLCall = EvravioDLL.EVRAVIO_098(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL099"
				xComm_DLLCall = EvravioDLL.EVRAVIO_099(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			Case "DLL100"
				' This is the last routine case. Only Exit Function follows End Select on the
				' normal path, so the value EVRAVIO_100 returned is what the caller receives.
				xComm_DLLCall = EvravioDLL.EVRAVIO_100(vntDLLArg(1), vntDLLArg(2), vntDLLArg(3), vntDLLArg(4), vntDLLArg(5), vntDLLArg(6), vntDLLArg(7), vntDLLArg(8), vntDLLArg(9), vntDLLArg(10))

			' An unknown name, including DLL000 or DLL101, returns False with no message, so the
			' caller sees the same result as a routine that returned False.
			Case Else
				' This path raises no error, so it never reaches Err_Handle, and PlanDispErrFlg
				' plays no part. The arguments have already been copied by this point but go
				' unused.
				xComm_DLLCall = False
		End Select

		' Leave here before Err_Handle, or every successful call would fall into the handler and
		' return False whatever the routine returned.
		Exit Function

' Control jumps here from any failing statement after On Error was set, from the Split through the
' routine call, and never resumes the line that failed. Any result assigned before the error is
' replaced by the False set below. Nothing the routine did before failing is undone here.
Err_Handle:
		' The message is shown only while PlanDispErrFlg is True; otherwise the failure shows only
		' as the False return. The function name is added so the message can be traced to this
		' dispatcher.
		If PlanDispErrFlg = True Then
			' MsgBox is modal, so while PlanDispErrFlg is True an error keeps this function from
			' returning until the user closes the box. The number and the description come from
			' the Err object as the failing statement left it.
			MsgBox(Err.Number & vbCrLf & Err.Description & vbCrLf & "(xComm_DLLCall)", MsgBoxStyle.Critical)
		End If
		' Any error, including one thrown inside an EVRAVIO routine, ends with False.
		xComm_DLLCall = False

	End Function

End Module
