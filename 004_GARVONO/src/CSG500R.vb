' Builds the command strings for a two-axis controller of this type. Each public method checks its
' arguments and returns the text to send. It returns an empty string when the axis, range or
' function is not accepted, or when no command text is produced here. Nothing is sent from this
' class: the caller sends the returned string and, for status queries, passes the reply to
' Get_Coordinate_Value or Get_Stage_Status, which hand parsing to shared helpers. Axis 0 means all
' axes and 1 to 2 means a single axis, and the direction text comes from GetAxisDir and
' GetAxisDir2.
Option Strict Off
Option Explicit On

Friend Class CSG500R

    ''' <summary>
    ''' Axis count reported through Max_Axis; the range checks below use the literal bounds 1 and 2
    ''' rather than this constant, so changing it alone does not widen them.
    ''' </summary>
    Const MaxAxis As Short = 2
    '---マーキングレーザーの種類格納数値
    Private MarkKind As Short 'CSG500TYPE

    Private Sub Class_Initialize_Renamed()
        'csg500rを標準にしておく
        MarkKind = CSG500Type.csg522R '1():csg522r    2():csg532r
    End Sub
    ''' <summary>
    ''' Runs the initializer so MarkKind already holds csg522R before MarkType is first read.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Enum CSG500Type
        csg522R = 1
        CSG532R = 2
    End Enum

    Public Property MarkType() As CSG500Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As CSG500Type)
            MarkKind = Value
        End Set
    End Property

    '軸数を返す
    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property

    '---原点復帰追加↓
    '軸の原点復帰
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir1 As Boolean = False) As String
        '/************************************************************************
        '**　処理内容　
        '**　１．指定された軸の原点復帰を行う
        '**
        '**　パラメータ
        '**　　Dir1:True ==> 負の方向(正の方向指令の場合:HP+
        '**　　Dir1:False==> 正の方向(負の方向指令の場合:HP-(デフォルトはFalse)
        '**
        '**　戻り値　コントローラへの送信文字列
        '*************************************************************************/
        Dim temp1 As Object
        Dim temp As String
        ' Axis 0 homes both axes in one command, using the same Dir1 direction text twice, once
        ' per axis, so "H:W" is followed by GetAxisDir2(Dir1) repeated.
        If (Axis = 0) Then
            '全軸原点復帰
            temp1 = "H:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir1)
            temp = temp1
            ReturnOrigin = temp
        Else
            '指定軸原点復帰
            If (Axis >= 1 And Axis <= 2) Then '----２軸 1-->2
                ' Because + binds tighter than &, CStr(Axis) and the direction text are joined
                ' first and then prefixed; Axis=2 yields "H:2" followed by GetAxisDir2(Dir1). Any
                ' Axis other than 0, 1 or 2, including negatives, falls through to the empty
                ' string.
                temp1 = "H:" & CStr(Axis) + GetAxisDir2(Dir1)
                temp = temp1
                ReturnOrigin = temp
            Else
                '範囲外無効
                ReturnOrigin = ""
            End If
        End If
    End Function

    '軸の論理原点復帰
    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        '/************************************************************************
        '**　処理内容　
        '**　１．指定された軸の論理原点復帰を行う
        '**
        '**　パラメータ　Axis:指定する軸(0:全軸 1〜2"----２軸 1-->2)
        '**
        '**　戻り値　コントローラへの送信文字列
        '*************************************************************************/

        If (Axis = 0) Then
            '全軸原点復帰
            ReturnLogicalOrigin = "R:W"
        Else
            '指定座標を論理原点にする
            If (Axis >= 1 And Axis <= 2) Then '----２軸 1-->2
                ' Axis=1 gives "R:1", 0 gives "R:W" and anything outside 0 to 2 gives an empty
                ' string; this follows the ReturnOrigin pattern but has no direction part.
                ReturnLogicalOrigin = "R:" & CStr(Axis)
            Else
                '範囲外無効
                ReturnLogicalOrigin = ""
            End If
        End If
    End Function

    'レーザー発振
    '動き出し
    Public Function Go() As String
        Dim temp As String
        '---コントローラーの状態は自動で変わる(欠点：Gをいれなくて動き出した場合原因が分からない)
        temp = "G"
        ' Always the bare "G", with no axis or parameters attached.
        Go = temp
    End Function

    'パラメータを指定して移動    
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        Dim temp1 As Object
        Dim temp As String
        ' For all axes only Value1 and value2 are encoded, each as GetAxisDir text plus "P" and
        ' its magnitude, so the sign is carried only by GetAxisDir; Axis=0, Value1=-300,
        ' value2=150 gives "M:W", GetAxisDir(-300), "P300", GetAxisDir(150), "P150".
        If (Axis = 0) Then
            '全軸指定
            temp1 = "M:W" + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1)) + GetAxisDir(value2) + "P" + CStr(Math.Abs(value2))
            temp = temp1
            MoveRelativity = temp
        Else
            '指定軸
            If (Axis >= 1 And Axis <= 2) Then '----２軸 1-->2
                ' A single axis encodes only Value1. Math.Abs throws OverflowException for
                ' Integer.MinValue, so that input raises an error instead of returning a string.
                temp1 = "M:" & CStr(Axis) + GetAxisDir(Value1) + "P" + CStr(Math.Abs(Value1))
                temp = temp1
                MoveRelativity = temp
            Else
                '範囲外無効
                MoveRelativity = ""
            End If
        End If
    End Function

    'パラメータを指定して移動
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        '-----多分存在しない
        MoveAbsolutely = ""
    End Function

    'レーザーをEmergency停止
    Public Function StopStageEmergency() As String
        ' Emergency stop takes no axis and always returns "L:E", while StopStage returns "L:W" for
        ' all axes or "L:1"/"L:2" for one axis.
        StopStageEmergency = "L:E"
    End Function

    'レーザーを停止
    '停止
    Public Function StopStage(ByRef Axis As Short) As String
        '/************************************************************************
        '**　処理内容　
        '**　１．レーザーを停止する
        '**
        '**　パラメータ　Axis:指定する軸(0:全軸 1〜2"----２軸 1-->2)
        '**
        '**　戻り値　コントローラへの送信文字列
        '*************************************************************************/
        If (Axis = 0) Then
            '全軸指定
            StopStage = "L:W"
        Else
            '指定軸
            If (Axis >= 1 And Axis <= 2) Then '----２軸 1-->2
                StopStage = "L:" & CStr(Axis)
            Else
                '範囲外無効
                StopStage = ""
            End If
        End If

    End Function

    'Freeholdモードに設定する
    'コントローラーの状態は自動で変わる(欠点：Cを入れなくても変化したとき原因が分からない)
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        '------Axisは軸の指定         指定範囲(0:全軸 1〜2"----２軸 1-->2)
        '------Mode=0はFREE 1はHOLD
        '/************************************************************************
        '**　処理内容　
        '**　１．指定軸をモータフリーにする
        '**　２．指定軸の自由状態を解除する
        '**
        '**　パラメータ　Axis:指定する軸(0:全軸 1〜2"----２軸 1-->2)
        '**
        '**　戻り値　コントローラへの送信文字列
        '*************************************************************************/
        Dim temp As String
        ' Only axes 1 and 2 are accepted here; unlike the other axis commands, Axis=0 returns an
        ' empty string. CShort(True) is -1 and CShort(False) is 0, so Math.Abs turns Mode into the
        ' digit 1 or 0: Axis=1 with Mode=True gives "C:11", and Axis=2 with Mode=False gives
        ' "C:20".
        If (Axis >= 1 And Axis <= 2) Then '----２軸 1-->2
            'Axis=1~2(ch1と2)
            temp = "C:" & CStr(Axis) & CStr(Math.Abs(CShort(Mode)))
            FreeHold = temp
        Else
            '範囲外無効
            FreeHold = ""
        End If
    End Function

    'ジョグ動作を指定する
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True) As String
        '------Axis =  0  :全軸
        '------Axis = 1~2 :指定軸
        '------Dir1 =  0  :Hold以外 / = 1:Hold
        '------Dir2 =  文字列"+"   / =  文字列　"-"
        '/************************************************************************
        '**　処理内容　
        '**　１．ジョグ移動を行う
        '**
        '**　パラメータ　　Axis: 動作させる軸(0:全軸 1〜2"----２軸 1-->2)
        '**　　　　　　　　Dir1: 方向1(1:+ 0:-)
        '**　　　　　　　　Dir2: 方向2(True:+ False:-)--Hold以外「-」を自動で設定
        '**　戻り値　コントローラへの送信文字列
        '*************************************************************************/
        Dim temp1 As Object
        Dim temp As String
        ' For all axes Dir1 and then Dir2 are each converted through GetAxisDir2 after "J:W"; a
        ' single axis uses Dir1 only and ignores Dir2.
        If (Axis = 0) Then
            '全軸ジョグ移動
            '   全軸
            '   方向指令１--Hold 0:Hold以外  なので
            '"J:W" & Get_Axis_Dir2(Dir1)の結果だけ完成形態となる
            '例  JWC-C-   ---HoldWaitでジョグ+,ジョグ+
            '例  JWC+C-   ---HoldWaitでジョグ-,ジョグ+
            '例  JWC-C+   ---HoldWaitでジョグ+,ジョグ-
            '例  JWC+C+   ---HoldWaitでジョグ-,ジョグ-
            temp1 = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2)
            temp = temp1
            Jog = temp
        Else
            '指定軸ジョグ移動
            If (Axis >= 1 And Axis <= 2) Then '----２軸 1-->2
                temp1 = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
                temp = temp1
                Jog = temp
            Else
                '範囲外無効
                Jog = ""
            End If
        End If
    End Function

    'スピードを設定する
    Public Function Speed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200, Optional ByRef Range As Short = 2) As String
        '--------renge=1(1~200ns)のとき
        '--------slow,fast=parameter【1~200ns】
        '--------slow,fast=parameterを必ず入力
        '--------rate=parameter【0~1000ns】
        '--------renge=2(50~12500ns)のとき
        '--------slow,fast=parameter【50~12500ns】
        '--------slow,fast=parameterを必ず入力
        '--------rate=parameter【0~1000ns】
        Const T1_MIN_1 As Short = 1 '最少値
        Const T1_MAX_1 As Short = 200 '最大値
        Const T1_MIN_2 As Short = 50
        Const T1_MAX_2 As Short = 12500
        Const T2_MIN As Short = 0
        Const T2_MAX As Short = 1000
        '/************************************************************************
        '**　処理内容　
        '**　１．スピードを設定する
        '**
        '**　パラメータ　Range:レンジ(1:1〜200Pulse 2/50〜12500Pulse)
        '**　　　　　　　Slow1:低速値
        '**　　　　　　　fast1:高速値
        '**　　　　　　　Rate1:台形率
        '**　　　　　　　Slow2〜Rate4:省略可(特急用)
        '**　戻り値　コントローラへの送信文字列
        '*************************************************************************/
        Dim temp1 As Object
        Dim temp As String
        ' Range selects the limits: 1 allows 1 to 200 and 2 allows 50 to 12500 for Slow and Fast,
        ' with Rate always 0 to 1000. Both the first and the second speed sets must pass. The
        ' defaults Slow2=1000 and Fast2=5000 are outside range 1, so a Range=1 call must pass
        ' Slow2 and Fast2 explicitly or it returns an empty string. Any Range other than 1 or 2
        ' also returns empty.
        If (Range = 1) Then
            If (Slow1 >= T1_MIN_1 And Slow1 <= T1_MAX_1) And (Fast1 >= T1_MIN_1 And Fast1 <= T1_MAX_1) And (Rate1 >= T2_MIN And Rate1 <= T2_MAX) And (Slow2 >= T1_MIN_1 And Slow2 <= T1_MAX_1) And (Fast2 >= T1_MIN_1 And Fast2 <= T1_MAX_1) And (Rate2 >= T2_MIN And Rate2 <= T2_MAX) Then
                temp1 = "D:" & CStr(Range) + "S" + CStr(Math.Abs(Slow1)) + "F" + CStr(Math.Abs(Fast1)) + "R" + CStr(Math.Abs(Rate1)) + "S" + CStr(Math.Abs(Slow2)) + "F" + CStr(Math.Abs(Fast2)) + "R" + CStr(Math.Abs(Rate2))
                temp = temp1
                Speed = temp
            Else
                '範囲外無効
                Speed = ""
            End If
        ElseIf (Range = 2) Then
            ' Example: Range=2, Slow1=500, Fast1=3000, Rate1=100 with the default second set gives
            ' "D:2S500F3000R100S1000F5000R200". Slow3 to Rate4 are neither checked nor emitted,
            ' and Slow is not required to be below Fast.
            If (Slow1 >= T1_MIN_2 And Slow1 <= T1_MAX_2) And (Fast1 >= T1_MIN_2 And Fast1 <= T1_MAX_2) And (Rate1 >= T2_MIN And Rate1 <= T2_MAX) And (Slow2 >= T1_MIN_2 And Slow2 <= T1_MAX_2) And (Fast2 >= T1_MIN_2 And Fast2 <= T1_MAX_2) And (Rate2 >= T2_MIN And Rate2 <= T2_MAX) Then
                temp1 = "D:" & CStr(Range) + "S" + CStr(Math.Abs(Slow1)) + "F" + CStr(Math.Abs(Fast1)) + "R" + CStr(Math.Abs(Rate1)) + "S" + CStr(Math.Abs(Slow2)) + "F" + CStr(Math.Abs(Fast2)) + "R" + CStr(Math.Abs(Rate2))
                temp = temp1
                Speed = temp
            Else
                '範囲外無効
                Speed = ""
            End If
        Else
            '範囲外無効
            Speed = ""
        End If
    End Function

    '状況応答要求
    Public Function StatusQ() As String
        '----Rから関数名変更
        StatusQ = "Q:"
    End Function
    '状況応答要求２
    Public Function Status2() As String
        Status2 = "!:"
    End Function

    '内部情報
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        ' Only InsideInfo.iVersion produces a command; Axis and MemNumber do not affect the
        ' result, and every other InsideInfo value returns an empty string.
        Select Case Func

            'csg500の内部情報
            Case InsideInfo.iVersion
                InsideInformation = "?:V"

            Case Else
                InsideInformation = ""

        End Select
    End Function

    '座標の値を得る
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Dim temp As String
        ' Parsing is done by inGet_Coordinate_Value; this wrapper only inserts the fixed value 2
        ' between the reply text and the axis.
        temp = inGet_Coordinate_Value(Qstatus, 2, Axis)
        Get_Coordinate_Value = temp
    End Function

    'コントローラーのステータスを返す
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim temp As String
        ' Uses the same delegation as Get_Coordinate_Value, passing the reply, the fixed 2 and the
        ' ACK number to inGet_Stage_Status.
        temp = inGet_Stage_Status(Qstatus, 2, ACKNumber)
        Get_Stage_Status = temp
    End Function

    'ロストモーション補正
    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        ' Returns an empty string whatever the pulses are. This and every following command
        ' through Hist produce no command text here, so callers get the same empty result used
        ' elsewhere for rejected input.
        LostMotionRevision = ""
    End Function

    'Originクリア
    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        ClearOrigin = ""
    End Function

    'Circle移動
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        '-----End=円弧終端座標は位置指定に用いる絶対座標系座標
        '-----Cen=中心座標を始点からの相対座標
        MoveCircle = ""
    End Function

    'Line移動
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        '-----End=終端座標は位置指定に用いる絶対座標系座標
        MoveLine = ""
    End Function

    'アラーム停止軸再度運転
    Public Function ResetAlarm(ByRef Axis As Short) As String
        ResetAlarm = ""
    End Function

    'Wait命令
    Public Function Wait(ByRef wTime As Short) As String
        Wait = ""
    End Function

    'Trigger出力
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        '-----CSG522R-----未調査----
        OutputTrigger = ""
    End Function

    'Division_Count出力
    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        '----CSG522R-----未調査----
        DivisionCount = ""
    End Function

    'I/O確認
    Public Function InputIO() As String
        InputIO = ""

    End Function

    'アウトプットポートの設定
    Public Function OutputIO(ByRef OutData As Short) As String
        OutputIO = ""
    End Function

    'プログラム番号の設定load/reload
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        RemoteControl = ""
    End Function

    'ファンクション設定load/reload
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Fcommand = ""
    End Function

    '内部設定
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = ""
    End Function
    '状況応答要求
    Public Function StatusU() As String
        StatusU = ""
    End Function

    '電圧値を得る
    Public Function Volt() As String
        Dim temp As String
        temp = ""
        Volt = temp
    End Function
    '電圧の値を得る
    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        Dim temp As String
        temp = ""
        Get_Volt_Value = temp
    End Function

    '追従モードを設定する
    Public Function TrackMode(ByRef Mode As Boolean) As String
        TrackMode = ""
    End Function

    'コントローラーの履歴を取得する
    Public Function Hist() As String
        Hist = ""
    End Function
End Class
