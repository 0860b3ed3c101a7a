''' <summary>
''' Builds the text command strings for an OMEC2 unit. MarkType selects one of two variants, BF or
''' BG, and each builder checks its arguments against that variant. A builder returns the command
''' text, or an empty string when the request is refused; nothing is sent from this class. BF, the
''' default, only accepts single-axis stage commands. BG also accepts the combined axis code 3, the
''' logical-origin reset and the Status2 request. GrpNum is accepted but never affects the output,
''' reply text is handed to shared parsing helpers, and the later builders always return an empty
''' string.
''' </summary>
Class OMEC2
    Enum OMEC2Type
        OMEC2BF = 50
        OMEC2BG = 51
    End Enum

#Region "定数"
    ''' <summary>
    ''' Only reported through Max_Axis. The builders check axis numbers with literals from 0 to 3,
    ''' so changing this value alone changes no command.
    ''' </summary>
    Const MaxAxis As Short = 2 'ミラー軸数
#End Region

#Region "変数"
    ''' <summary>
    ''' Holds the selected variant as a Short, and MarkType converts it to and from the enum. A
    ''' value that is neither member counts as "not BG", so the combined-axis branches refuse it. It
    ''' also counts as "not BF", so ResetLogicalOrigin and Status2 treat it like BG.
    ''' </summary>
    Private MarkKind As Short
#End Region

    ''' <summary>
    ''' Makes BF the starting variant. A fresh instance therefore refuses the combined axis code and
    ''' the BG-only requests until MarkType is set to BG.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        MarkKind = OMEC2Type.OMEC2BF
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

#Region "プロパティ"
    '------------------------------------------------------
    '機能： 使用するマークを捺す
    '------------------------------------------------------
    Public Property MarkType() As OMEC2Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As OMEC2Type)
            MarkKind = Value
        End Set
    End Property
#End Region

#Region "プロパティ（参照のみ）"
    '------------------------------------------------------
    '機能： マークの軸数を返す
    '------------------------------------------------------
    Public ReadOnly Property Max_Axis() As Short
        Get
            Max_Axis = MaxAxis
        End Get
    End Property
#End Region

#Region "自動生成用コマンド"
    'Stage Control Command:Return to Origin
    '==============================================================================
    '機能： 現在位置からホームポジションに戻る
    '------------------------------------------------------------------------------
    '引数： [in]Axis：リターン実行軸
    '       [in]GrpNum：軸グループ番号（未使用）
    '戻値： コマンド文字列（異常時は""を返す）
    '==============================================================================
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef GrpNum As Short = 1) As String
        ' Axis 0 and Axis 3 both select the combined two-axis form, which only BG accepts. For
        ' example, Axis=3 gives "H3" under BG and "" under BF.
        If ((Axis = 0) Or (Axis = 3)) Then
            If (MarkType = OMEC2Type.OMEC2BG) Then
                ReturnOrigin = "H3"
            Else
                ReturnOrigin = ""
            End If
        ElseIf ((Axis >= 1) And (Axis <= 2)) Then
            ' Axis 1 or 2 is appended directly, so Axis=2 gives "H2" for either variant. Anything
            ' else, such as -1 or 4, falls through to the empty result.
            ReturnOrigin = "H" & Axis
        Else
            ReturnOrigin = ""
        End If
    End Function

    'Stage Control Command:Return to Logical Origin
    '==============================================================================
    '機能： 現在位置から論理原点に戻る
    '------------------------------------------------------------------------------
    '引数： [in]Axis：リターン実行軸
    '       [in]GrpNum：軸グループ番号（未使用）
    '戻値： コマンド文字列（異常時は""を返す）
    '==============================================================================
    Public Function ReturnLogicalOrigin(ByRef Axis As Short, Optional ByRef GrpNum As Short = 1) As String
        ' Uses the same axis rules as ReturnOrigin with the letter R. Under BG, Axis=0 yields
        ' "R3", and Axis=1 yields "R1" for either variant.
        If ((Axis = 0) Or (Axis = 3)) Then
            If (MarkType = OMEC2Type.OMEC2BG) Then
                ReturnLogicalOrigin = "R3"
            Else
                ReturnLogicalOrigin = ""
            End If
        ElseIf ((Axis >= 1) And (Axis <= 2)) Then
            ReturnLogicalOrigin = "R" & Axis
        Else
            ReturnLogicalOrigin = ""
        End If
    End Function

    'Stage Control Command:Release the Logical Origin
    '==============================================================================
    '機能： 設定した論理原点を解除し、制御上の原点をホームポジションに戻す
    '------------------------------------------------------------------------------
    '引数： [in]Axis：リターン実行軸
    '       [in]GrpNum：軸グループ番号（未使用）
    '戻値： コマンド文字列（異常時は""を返す）
    '==============================================================================
    Public Function ResetLogicalOrigin(ByRef Axis As Short, Optional ByRef GrpNum As Short = 1) As String
        ' BF is refused before the axis is examined, so under BF even Axis=1 returns "". After
        ' this test, the ReturnOrigin axis rules apply with the letter N.
        If (MarkType = OMEC2Type.OMEC2BF) Then
            ResetLogicalOrigin = ""
        ElseIf ((Axis = 0) Or (Axis = 3)) Then
            If (MarkType = OMEC2Type.OMEC2BG) Then
                ResetLogicalOrigin = "N3"
            Else
                ResetLogicalOrigin = ""
            End If
        ElseIf ((Axis >= 1) And (Axis <= 2)) Then
            ResetLogicalOrigin = "N" & Axis
        Else
            ResetLogicalOrigin = ""
        End If
    End Function

    'Stage Control Command:Relative Move
    '==============================================================================
    '機能： 現在位置から指定量移動し停止
    '------------------------------------------------------------------------------
    '引数： [in]Axis：設定軸
    '       [in]Value1,Value2：１，２軸目の相対移動距離 OMEC2.BG使用時有効
    '戻値： コマンド文字列（異常時は""を返す）
    '==============================================================================
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef GrpNum As Short = 1) As String
        ' Under BG with Axis 0 or 3, both distances are sent, separated by a comma. Each one is
        ' GetAxisDir3's text for the value followed by its magnitude. For Value1=-1000 and
        ' Value2=500 the result is "M3:" & GetAxisDir3(-1000) & "1000," & GetAxisDir3(500) &
        ' "500".
        If ((Axis = 0) Or (Axis = 3)) Then
            If (MarkType = OMEC2Type.OMEC2BG) Then
                MoveRelativity = "M3:" & GetAxisDir3(Value1) & Math.Abs(Value1) & "," & GetAxisDir3(Value2) & Math.Abs(Value2)
            Else
                MoveRelativity = ""
            End If
        ElseIf ((Axis >= 1) And (Axis <= 2)) Then
            ' The single-axis form ignores Value2 entirely. The magnitude is a Double turned into
            ' text by concatenation, so it is not rounded to a whole number here.
            MoveRelativity = "M" & Axis & ":" & GetAxisDir3(Value1) & Math.Abs(Value1)
        Else
            MoveRelativity = ""
        End If
    End Function

    'Stage Control Command:Absolute Move
    '==============================================================================
    '機能： 現在位置から指定量移動し停止
    '------------------------------------------------------------------------------
    '引数： [in]Axis：設定軸
    '       [in]Value1,Value2：１，２軸目の絶対移動距離 OMEC2.BG使用時有効
    '戻値： コマンド文字列（異常時は""を返す）
    '==============================================================================
    Public Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Double, Optional ByRef Value2 As Double = 0, Optional ByRef GrpNum As Short = 1) As String
        ' Same layout as MoveRelativity with the letter A. The two builders differ only in that
        ' letter.
        If ((Axis = 0) Or (Axis = 3)) Then
            If (MarkType = OMEC2Type.OMEC2BG) Then
                MoveAbsolutely = "A3:" & GetAxisDir3(Value1) & Math.Abs(Value1) & "," & GetAxisDir3(Value2) & Math.Abs(Value2)
            Else
                MoveAbsolutely = ""
            End If
        ElseIf ((Axis >= 1) And (Axis <= 2)) Then
            MoveAbsolutely = "A" & Axis & ":" & GetAxisDir3(Value1) & Math.Abs(Value1)
        Else
            MoveAbsolutely = ""
        End If
    End Function

    'Stage Control Command:Stop
    '==============================================================================
    '機能： 送りを停止する
    '------------------------------------------------------------------------------
    '引数： [in]Axis：スドップ軸
    '       [in]GrpNum：軸グループ番号（未使用）
    '戻値： コマンド文字列（異常時は""を返す）
    '==============================================================================
    Public Function StopStage(ByRef Axis As Short, Optional ByRef GrpNum As Short = 1) As String
        ' Follows the ReturnOrigin rules with the letter L. A stop on both axes at once is
        ' therefore produced only under BG.
        If ((Axis = 0) Or (Axis = 3)) Then
            If (MarkType = OMEC2Type.OMEC2BG) Then
                StopStage = "L3"
            Else
                StopStage = ""
            End If
        ElseIf ((Axis >= 1) And (Axis <= 2)) Then
            StopStage = "L" & Axis
        Else
            StopStage = ""
        End If
    End Function

    'Memory Switch Command:Speed
    '==============================================================================
    '機能： 移動速度を設定する
    '------------------------------------------------------------------------------
    '引数： [in]Svalue：移動速度値
    '戻値： コマンド文字列（異常時は""を返す）
    '==============================================================================
    Public Function Speed(ByRef SValue As Short) As String
        ' &H1F is 31, so accepted speeds run from 0 to 31 inclusive. For example, SValue=10 gives
        ' "D:10" and 32 gives "". MarkType is not consulted.
        If (SValue < 0) Or (SValue > &H1F) Then
            Speed = ""
        Else
            Speed = "D:" & SValue
        End If
    End Function

    'Status Request Command:General Status Request (requesting its execution status)
    '==============================================================================
    '機能： Mark2の下記ステータスを要求する
    '       ・リミットの状態　　　4bit
    '       ・サーボ／フリーの状態　　　1bit
    '       ・現在の座標位置　　　32bit
    '       ・デジタルインのON/OFF状態　　　16bit
    '       ・グループごとの実行状態　　　　　本機能使用しない
    '------------------------------------------------------------------------------
    '引数： [in]Axis：設定軸（１or２可）
    '戻値： コマンド文字列（異常時は""を返す）
    '說明： ステータスQ２の場合の戻り値
    '       一軸：最上位ビットから
    '             ・リミットの状態　　　2bit
    '             　00H:＋方向リミット  01H:−方向リミット　02H:原点　03H:なし
    '             ・サーボ／フリーの状態　　　1bit
    '             　00H:ON(サーボモード)  01H/02H:FREE(フリーモード)
    '             ・現在の座標位置　　　80bit
    '       二，三軸：最上位ビットから
    '             ・リミットの状態　　　4bit
    '             　00H:＋方向リミット  01H:−方向リミット　02H:原点　03H:なし
    '             ・サーボ／フリーの状態　　　1bit
    '             　00H:ON(サーボモード)  01H/02H:FREE(フリーモード)
    '             ・現在の座標位置　　　64bit
    '備考： ２軸マークの場合
    '       ：最上位ビットから
    '　　　　・第１軸の情報
    '　　　　・第２軸の情報
    '==============================================================================
    Public Function StatusQ(ByRef Axis As Short) As String
        ' Only axes 1 and 2 are accepted, and MarkType is not checked. Unlike the move and stop
        ' builders, codes 0 and 3 are refused, so status is requested one axis at a time.
        If (Axis = 1) Or (Axis = 2) Then
            StatusQ = "Q" & Axis
        Else
            StatusQ = ""
        End If
    End Function

    'Status Request Command:Status Request
    '==============================================================================
    '機能： Mark2の下記以外のステータスを要求する
    '       ・内蔵メモリ座標値　　　32bit
    '       ・ワークエリア座標値　　　32bit
    '------------------------------------------------------------------------------
    '引数： [in]PValue：'N': 内蔵メモリ座標値要求　'V': ワークエリア座標値要求
    '                  'D': メモリスイッチの速度値　（大文字で省略可）
    '戻値： コマンド文字列（異常時は""を返す）
    '說明： 内蔵メモリ座標値、ワークエリア座標値,現在速度値,ミラー番号の場合の戻
    '　　　値３２ビットデータ
    '備考： ２軸マーク時
    '             　最上位ビットから　第１軸データ　第２軸データ
    '==============================================================================
    Public Function Status2(Optional ByRef PValue As String = "N") As String
        ' BF gets no request at all. For other variants the letter is upper-cased before matching,
        ' so "v" yields "?:V" and the default builds "?:N". Any other letter returns "".
        If (MarkType = OMEC2Type.OMEC2BF) Then
            Status2 = ""
        Else
            Select Case UCase(PValue)
                Case "N", "V", "D"
                    Status2 = "?:" & UCase(PValue)
                Case Else
                    Status2 = ""
            End Select
        End If
    End Function

    ''' <summary>
    ''' Hands the reply text to the shared helper with the constants 2 and 1. The Axis argument is
    ''' not passed on, so the result does not vary with it.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        Get_Coordinate_Value = inGet_OptCoordinate_Value(Qstatus, 2, 1)
    End Function

    ''' <summary>
    ''' Forwards the reply and ACKNumber with 2 in the position where OMEC4 passes 4. The decoding
    ''' itself happens in that helper, not in this class.
    ''' </summary>
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Get_Stage_Status = inGet_OptStage_Status(Qstatus, 2, ACKNumber)
    End Function

    'System Control Command:System Control
    '==============================================================================
    '機能： コントロールコマンドを実行する
    '------------------------------------------------------------------------------
    '引数： [in]PValue：'1': 設定を初期化する　　'2': ユニットの再起動
    '                　　'3': アラーム状態を解除する　（ＭＡＲＫ2BGは使用しない）
    '                　　'4': 非常停止　　　'5': 配管測定開始
    '戻値： コマンド文字列（異常時は""を返す）
    '說明： PVALUEの値
    '       初期化するデータ  ‥
    '　　　　１：メモリスイッチの設定を初期化する　・・・　1）速度設定値  1F
    '　　　　２：システムコントロールコマンドを実行する
    '　　　　３：内部情報コマンドを実行する
    '　　　　４：オプションコマンドを実行する
    '　　　　５：時間が掛かる処理
    '　　　　６：ワークエリアエリアの座標情報データを設定する
    '　　　　７：内蔵メモリにも座標情報データを設定する
    'PVALUE=5（時間がかかる処理）
    '配管測定中にPVALUE=4（非常停止）を実行した場合　　UNIT STATUSから1CHアラーム発生
    '         これを解除したい場合は、PVALUE=3を実行する
    Public Function SystemCtl(ByRef PValue As Short) As String
        ' Values outside 1 to 5 are refused first, and then 2 and 3 are refused under BG only. For
        ' example, PValue=4 gives "X:4" for both variants, while PValue=3 gives "X:3" under BF and
        ' "" under BG.
        If ((PValue < 1) Or (PValue > 5)) Then
            SystemCtl = ""
        ElseIf ((PValue = 2) Or (PValue = 3)) AndAlso MarkType = OMEC2Type.OMEC2BG Then
            SystemCtl = ""
        Else
            SystemCtl = "X:" & PValue
        End If
    End Function

    'Not used ?
    Public Function Go() As String
        ' This builder and every one after it return an empty string whatever their arguments.
        ' That is the same value used above for a refused request, so callers never get command
        ' text from them.
        Go = ""
    End Function

    Public Function StopStageEmergency() As String
        StopStageEmergency = ""
    End Function

    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        ' None of these later builders assign their ByRef parameters, so the caller's variables
        ' come back unchanged.
        FreeHold = ""
    End Function

    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        Jog = ""
    End Function

    ''' <summary>
    ''' InsideInfo, TriggerFunction, ProgramFunction and FcmdFunction appear only in these
    ''' signatures; no builder here reads a value of those types.
    ''' </summary>
    Public Function InsideInformation(ByRef Func As InsideInfo, Optional ByRef Axis As Short = 1, Optional ByRef MemNumber As Short = 1) As String
        InsideInformation = ""
    End Function

    Public Function ClearOrigin(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef Value2 As Integer = 0, Optional ByRef Value3 As Integer = 0, Optional ByRef Value4 As Integer = 0) As String
        ClearOrigin = ""
    End Function

    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        MoveCircle = ""
    End Function

    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        MoveLine = ""
    End Function

    Public Function ResetAlarm(ByRef Axis As Short) As String
        ResetAlarm = ""
    End Function

    Public Function Wait(ByRef wTime As Short) As String
        Wait = ""
    End Function

    Public Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        DivisionCount = ""
    End Function

    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As Short = 1, Optional ByRef Pulse As Short = 100) As String
        OutputTrigger = ""
    End Function

    Public Function InputIO() As String
        InputIO = ""
    End Function

    Public Function OutputIO(ByRef OutData As Short) As String
        OutputIO = ""
    End Function

    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As Short = 1) As String
        RemoteControl = ""
    End Function

    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As Boolean, ByRef PgNumber As Short) As String
        Fcommand = ""
    End Function

    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        MemorySwitch = ""
    End Function

    Public Function LostMotionRevision(ByRef Pulse1 As Short, ByRef Pulse2 As Short) As String
        LostMotionRevision = ""
    End Function

    Public Function StatusU() As String
        StatusU = ""
    End Function

    Public Function Volt() As String
        Volt = ""
    End Function

    Public Function Get_Volt_Value(ByVal Ustatus As String, ByVal Axis As Short) As String
        ' Returns "" without reading Ustatus, in line with StatusU and Volt, which also produce no
        ' request text.
        Get_Volt_Value = ""
    End Function

    Public Function TrackMode(ByRef Mode As Boolean) As String
        TrackMode = ""
    End Function

    Public Function Hist() As String
        Hist = ""
    End Function
#End Region
End Class
