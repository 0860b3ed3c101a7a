' Builds short text commands for a controller with three axes and reads values back out of its
' status replies. Most builders follow one pattern: a letter and a colon, then "W" for axis 0 (all
' axes) or the digit for axes 1 to 3, and an empty string for any other axis number. Coordinate
' and stage-status parsing is passed on to shared routines along with MaxAxis, while
' Get_Volt_Value splits its comma-separated reply itself. Many later builders return an empty
' string whatever their arguments. No call order is needed, since no builder reads or changes
' object state.
Option Strict Off
Option Explicit On
Friend Class FINE503
	
	''' <summary>
	''' The single member's value, 33, is what every new instance starts with as its mark kind.
	''' </summary>
	Enum FINE503Type
		FINE503 = 33
    End Enum
	
	''' <summary>
	''' Passed to the shared parsers and used as the bound in Get_Volt_Value; the builders check 1
	''' to 3 with their own literals, so changing this constant alone does not change which axes
	''' they accept.
	''' </summary>
	Private Const MaxAxis As Short = 3
	Private MarkKind As Short
	
    ''' <summary>
    ''' Run from New, so MarkKind already holds the enum value before any caller reads MarkType.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

        MarkKind = FINE503Type.FINE503
	End Sub
	
	Public Sub New()
		
		MyBase.New()
        Class_Initialize_Renamed()
	End Sub
	
    Public Property MarkType() As FINE503Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As FINE503Type)
            MarkKind = Value
        End Set
    End Property


    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property


    ''' <summary>
    ''' Dir_Renamed is never read, so only the axis decides the result: Axis 0 gives "H:W", Axis 2
    ''' gives "H:2", and Axis 5 gives "".
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir_Renamed As Boolean = True) As String

        If Axis = 0 Then
            ReturnOrigin = "H:W"
        ElseIf Axis >= 1 And Axis <= 3 Then
            ReturnOrigin = "H:" & Axis
        Else
            ReturnOrigin = ""
        End If

    End Function

    ''' <summary>
    ''' Same axis rule as ReturnOrigin with an "R:" prefix, for example Axis 3 gives "R:3".
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String

        If Axis = 0 Then
            ReturnLogicalOrigin = "R:W"
        ElseIf Axis >= 1 And Axis <= 3 Then
            ReturnLogicalOrigin = "R:" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If

    End Function

    Public Function [Go]() As String
        Go = "G:"
    End Function

    ''' <summary>
    ''' For axis 0, three segments are built from Value1 to value3, each with GetAxisDir3's text for
    ''' the value, then "P", then the magnitude; value4 is never used. For a single axis only Value1
    ''' is sent, for example Axis 1 with Value1 -2.5 gives "M:1" &amp; GetAxisDir3(-2.5) &amp;
    ''' "P2.5". The number text comes from the default Double-to-String conversion.
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String

        If Axis = 0 Then
            MoveRelativity = "M:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(value2) & "P" & Math.Abs(value2) & GetAxisDir3(value3) & "P" & Math.Abs(value3)
        ElseIf Axis >= 1 And Axis <= 3 Then
            MoveRelativity = "M:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveRelativity = ""
        End If

    End Function

    ''' <summary>
    ''' Same layout as MoveRelativity, but with the "A:" prefix in place of "M:".
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef value2 As Double = 0, Optional ByRef value3 As Double = 0, Optional ByRef value4 As Double = 0) As String

        If Axis = 0 Then
            MoveAbsolutely = "A:W" & GetAxisDir3(Value1) & "P" & Math.Abs(Value1) & GetAxisDir3(value2) & "P" & Math.Abs(value2) & GetAxisDir3(value3) & "P" & Math.Abs(value3)
        ElseIf Axis >= 1 And Axis <= 3 Then
            MoveAbsolutely = "A:" & Axis & GetAxisDir3(Value1) & "P" & Math.Abs(Value1)
        Else
            MoveAbsolutely = ""
        End If

    End Function

    ''' <summary>
    ''' Takes no axis, so the same fixed string is returned on every call.
    ''' </summary>
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function

    Public Function StopStage(ByRef Axis As Short) As String

        If Axis = 0 Then
            StopStage = "L:W"
        ElseIf Axis >= 1 And Axis <= 3 Then
            StopStage = "L:" & Axis
        Else
            StopStage = ""
        End If

    End Function

    ''' <summary>
    ''' Returns "" for every Axis and Mode.
    ''' </summary>
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String

        FreeHold = ""

    End Function

    ''' <summary>
    ''' For axis 0, three direction codes from Dir1 to Dir3 are appended and Dir4 is ignored. CStr
    ''' is needed in the single-axis branch because, with Option Strict Off, "+" between a Short and
    ''' a String would try numeric addition rather than joining text.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String

        If Axis = 0 Then
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + GetAxisDir2(Dir3)
        ElseIf Axis >= 1 And Axis <= 3 Then
            Jog = "J:" & (CStr(Axis) + GetAxisDir2(Dir1))
        Else
            Jog = ""
        End If

    End Function

    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function

    Public Function Status2() As String

        Status2 = "!:"
    End Function

    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String

        ' MaxAxis is passed along so the shared parser knows how many axis fields the reply
        ' carries.
        Get_Coordinate_Value = inGet_Coordinate_Value(Qstatus, MaxAxis, Axis)

    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String

        Get_Stage_Status = inGet_Stage_Status(Qstatus, MaxAxis, ACKNumber)

    End Function

    ''' <summary>
    ''' There is no range check on the speed query: Axis 0 gives "?:DW" and any other value is
    ''' inserted as is, so Axis 7 gives "?:D7". MemNumber is never read.
    ''' </summary>
    Public Function InsideInformation(ByRef Func As StdModule.InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String

        Select Case Func
            Case InsideInfo.iVersion
                InsideInformation = "?:V"
            Case InsideInfo.iSpeed
                If Axis = 0 Then
                    InsideInformation = "?:DW"
                Else
                    InsideInformation = "?:D" & Axis
                End If
            Case InsideInfo.iNmae
                InsideInformation = "?:N"
            Case Else
                InsideInformation = ""
        End Select

    End Function

    ''' <summary>
    ''' Only MemorySW produces text, where True gives "F:MU" and False gives "F:MD"; PgNumber is
    ''' ignored.
    ''' </summary>
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String

        Select Case Func
            Case FcmdFunction.MemorySW
                If Load = True Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If
            Case Else
                Fcommand = ""
        End Select

    End Function

    Public Function StatusU() As String
        StatusU = "U:"
    End Function

    ''' <summary>
    ''' Expects a reply of three comma-separated fields. S(1) is the position just before the first
    ''' field, S(2) and S(3) are the comma positions, and S(4) is one past the end, so field k lies
    ''' between S(k) and S(k+1). For "12,34,56" S holds 0, 3, 6, 9, and Axis 2 gives Mid(reply, 4,
    ''' 2) = "34".
    ''' </summary>
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String

        Dim Category As Short

        ' The bounds are 0 to MaxAxis + 1, and index 0 is never used.
        Dim S((MaxAxis + 1)) As Short

        ' With Option Strict Off the 0 is converted to "0", which is what an out-of-range axis, or
        ' a reply missing a comma, returns.
        Get_Volt_Value = 0
        If Axis < 1 Or Axis > MaxAxis Then
            Exit Function
        End If

        S(1) = 0
        S(2) = InStr(S(1) + 1, Ustatus, ",")
        S(3) = InStr(S(2) + 1, Ustatus, ",")
        S(4) = Len(Ustatus) + 1

        ' Only S(2) and S(3) can be zero, because InStr returns 0 when no comma is found; S(4) is
        ' at least 1. Visual Basic labels ignore case, so Out_sub refers to the out_sub label.
        For Category = 2 To 4
            If S(Category) = 0 Then
                GoTo Out_sub
            End If
        Next 

        Get_Volt_Value = Mid(Ustatus, S(Axis) + 1, S(Axis + 1) - S(Axis) - 1)

out_sub: 

    End Function

    Public Function Old_Volt() As String
        Old_Volt = "V:"
    End Function

    ''' <summary>
    ''' Same axis rule as the other builders, for example Axis 0 gives "V:W" and Axis 1 gives "V:1".
    ''' </summary>
    Public Function Volt(ByRef Axis As Short) As String

        If Axis = 0 Then
            Volt = "V:W"
        ElseIf Axis >= 1 And Axis <= 3 Then
            Volt = "V:" & Axis
        Else
            Volt = ""
        End If

    End Function

    Public Function TrackMode(ByRef Mode As Boolean) As String

        ' The digit is inverted relative to the flag: True sends "K:0" and False sends "K:1".
        If Mode = True Then
            TrackMode = "K:0"
        Else
            TrackMode = "K:1"
        End If

    End Function

    Public Function Hist() As String
        Hist = "@:"
    End Function

    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String

        ' The first three sets of slow, fast and rate are checked even for a single-axis request.
        ' Slow and fast must be 1 to 12000 and rate 0 to 12000; the fourth set and Range are
        ' neither checked nor used.
        If Slow1 < 1 Or Slow1 > 12000 Or Fast1 < 1 Or Fast1 > 12000 Or Rate1 < 0 Or Rate1 > 12000 Or Slow2 < 1 Or Slow2 > 12000 Or Fast2 < 1 Or Fast2 > 12000 Or Rate2 < 0 Or Rate2 > 12000 Or Slow3 < 1 Or Slow3 > 12000 Or Fast3 < 1 Or Fast3 > 12000 Or Rate3 < 0 Or Rate3 > 12000 Then
            Speed = ""
            Exit Function
        End If

        ' Axis 0 sends only the first set, for example 100, 2000, 50 gives "D:W100S2000S50S". A
        ' single axis sends the axis digit and Slow1 only, so Axis 2 with Slow1 500 gives
        ' "D:2500S".
        If Axis = 0 Then
            Speed = "D:W" & Math.Abs(Slow1) & "S" & Math.Abs(Fast1) & "S" & Math.Abs(Rate1) & "S"

        ElseIf Axis >= 1 And Axis <= 3 Then
            Speed = "D:" & Axis & Math.Abs(Slow1) & "S"
        Else
            Speed = ""
        End If

    End Function

    Public Function ExFcommand(ByRef Func As FcmdFunction, ByRef Load As LoadDir, ByRef PgNumber As ProgramNo) As String

        ' For Program, the program number is placed between "F:P" and the direction letter, U for
        ' UpLoad and D for any other LoadDir.
        Select Case Func
            Case FcmdFunction.Program
                If Load = LoadDir.UpLoad Then
                    ExFcommand = "F:P" & PgNumber & "U"
                Else
                    ExFcommand = "F:P" & PgNumber & "D"
                End If
            Case FcmdFunction.MemorySW
                If Load = LoadDir.UpLoad Then
                    ExFcommand = "F:MU"
                Else
                    ExFcommand = "F:MD"
                End If
            Case Else
                ExFcommand = ""
        End Select

    End Function

    ''' <summary>
    ''' PgNumber is read only in the PgNumber case; each other function maps to a fixed two-letter
    ''' code.
    ''' </summary>
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String

        Select Case Func
            Case ProgramFunction.Remote
                RemoteControl = "P:R"
            Case ProgramFunction.Host
                RemoteControl = "P:H"
            Case ProgramFunction.PgNumber
                RemoteControl = "P:P" & PgNumber
            Case ProgramFunction.PgStart
                RemoteControl = "P:S"
            Case ProgramFunction.PgEnd
                RemoteControl = "P:E"
            Case ProgramFunction.PgPauseOn
                RemoteControl = "P:U0"
            Case ProgramFunction.PgPauseOff
                RemoteControl = "P:U1"
            Case ProgramFunction.PgCompNo
                RemoteControl = "P:C0"
            Case ProgramFunction.PgCompYes
                RemoteControl = "P:C1"
            Case ProgramFunction.TrgNo
                RemoteControl = "P:T0"
            Case ProgramFunction.TrgYes
                RemoteControl = "P:T1"
            Case Else
                RemoteControl = ""
        End Select

    End Function

    Public  _
    Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String

        ' Both pulse counts are ignored, and the result is empty for any input.
        LostMotionRevision = ""
        'Pulse はパルスモータでないため指定できません

    End Function

    'オリジンリセットを行う関数
    'value 2〜4 パラメータなし
    Public  _
    Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, _
            Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String

        ClearOrigin = ""
        'ClearOrigin はパルスモータでないため指定できません

    End Function

    '円弧描画コマンド
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, _
            ByRef CenY As Integer) As String

        ' None of the end or centre coordinates are used, and the result is always "".
        MoveCircle = ""  'パラメータを返す

    End Function

    '直線描画コマンド
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String

        MoveLine = ""  'パラメータを返す

    End Function

    '動作軸制御コマンド
    '軸停止|自動停止|状態解除を行う関数
    Public Function ResetAlarm(ByRef Axis As Short) As String

        ' Returns "" for every axis.
        ResetAlarm = ""

    End Function

    'パルス制御コマンド
    'ウェイトを行う関数
    Public Function Wait(ByRef wTime As Short) As String

        ' wTime is never read.
        Wait = ""

    End Function

    '入出力制御コマンド
    'DivisionCounter　コマンド作成
    Public  _
    Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String

        ' Both Axis and DivNum are ignored, so the result is always empty.
        DivisionCount = ""

    End Function

    'トリガー出力を行う関数
    '軸選択用
    '0   Ｘ軸
    '1   Ｙ軸
    '2   Ｚ軸
    '3   Ｕ軸

    '動作選択用
    '0   トリガースタート
    '1   パルス中心トリガースタート
    '2   トリガーストップ

    'タイマー選択用
    '0   トリガー無効
    '1   0.5ms
    '2   1.0ms
    '3   1.5ms
    '4   2.0ms
    '5   2.5ms
    '6   3.0ms
    '7   3.5ms
    '8   4.0ms
    '9   4.5ms

    'パルス選択用
    '0   Ｘテーブル

    
    Public Function OutputTrigger(ByRef Func As StdModule.TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String

        ' None of the trigger, timer, axis or pulse arguments reach the result; every call returns
        ' "".
        OutputTrigger = ""

    End Function

    'ＩＯ制御コマンド
    '外部入出力|外部入力|外部出力の入出力制御をする場合
    'インプット状態の取得
    Public Function InputIO() As String
        ' Always "", with no arguments involved.
        InputIO = ""
    End Function

    'アウトプットのセット・リセットを行う関数
    Public Function OutputIO(ByRef OutData As Short) As String
        ' OutData is never read.
        OutputIO = ""
    End Function

    '単軸動作設定コマンド
    'ソフトメモリスイッチの設定を行う関数
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        ' Returns "" for any switch number and data.
        MemorySwitch = ""
    End Function


End Class
