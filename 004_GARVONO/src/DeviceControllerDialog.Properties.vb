' Holds the dialog's settings behind properties, most indexed by axis, that read and write the
' form's d_ fields, so a caller fills them before showing the dialog and reads them back
' afterwards, checking Answer for whether the result was accepted. Several per-axis setters store
' only for axis 1 to 32 and quietly drop other writes; their getters have no such guard. The file
' also builds a prefixed speed string from two speed strings. It also has the handlers for two
' drop-down editors that write the chosen text into the current cell of their grid, recolour and
' lock cells to match, then hide themselves.
Option Strict Off
Option Explicit On
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "
#End Region

    Private Sub Set_Fontvalue()
        ' On Error Resume Next means any failure while reading the form's font is ignored and the
        ' routine simply returns.
        On Error Resume Next
        '----- フォントセット
        Dim Fontvalue As Byte = Font.GdiCharSet   '(=Font.Charset:ANSI=0 , MS Game=255)

    End Sub
    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////   変 数 定 義   /////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '----- OKボタン押されたかどうかの判別用
    '----- 軸毎に使用定義（最大32軸）
    '----- 共通データー用変数
    '＠データ拡張
    '----- MecaPlus用エリアサイズ
    '----- MPS用同期設定
    '----- Pls/Con及びＭＰＳ用入出力設定
    '@mod.2版 2008/11/26
    '@mod.2版 2008/11/26 end
    '== 2012/08/08 ADD START ==
    '----- インターバル機能
    '== 2012/08/08 ADD END ==

    '== 2013/11/29 MOD START ==
    '----- ＥｃｏＳＧ用 アクチュエータータイプ設定
    '@mod.3版 2014/04/15 start
    '@mod.3版 2014/04/15 end
    '----- ＥｃｏＳＧ用 1軸HZ設定
    '----- ＥｃｏＳＧ用 1軸VOLT設定
    '== 2013/11/29 MOD END ==

    '----- 2015/02/03 FC911対応

    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////   プロパティ   /////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Public ReadOnly Property Answer() As Boolean
        Get
            ' Callers can only read the flag; it is set inside the form, e.g. the cancel handler
            ' clears it before closing with DialogResult.Cancel.
            Answer = d_Answer
        End Get
    End Property

    ''' <summary>
    ''' Being the Default property, dlg(3) is the same as dlg.Connect(3); both getter and setter
    ''' index d_Connect directly with no 1 to 32 guard, unlike the Pitch, Dist, Turn, SetPos and
    ''' Sync setters.
    ''' </summary>
    Default Public Property Connect(ByVal Axis As Short) As Boolean
        Get
            Connect = d_Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_Connect(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' IsUsed, LsUse and StageIsUsing are the per-axis use flag Connect under the names the grid
    ''' routines use.
    ''' </summary>
    Public Property IsUsed(ByVal Axis As Short) As Boolean
        Get
            ' Routing through Connect means both names share one flag: setting IsUsed(2) = True
            ' makes Connect(2) True as well.
            IsUsed = Connect(Axis)
        End Get
        Set(ByVal Value As Boolean)
            Connect(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so a change to this flag has to be made through Connect or IsUsed.
    ''' </summary>
    Public ReadOnly Property LsUse(ByVal Axis As Short) As Boolean
        Get
            LsUse = Connect(Axis)
        End Get
    End Property

    Public ReadOnly Property StageIsUsing(ByVal Axis As Short) As Boolean
        Get
            StageIsUsing = Connect(Axis)
        End Get
    End Property

    Public Property AxisName(ByVal Axis As Short) As String
        Get
            AxisName = d_AxisName(Axis)
        End Get
        Set(ByVal Value As String)
            d_AxisName(Axis) = Value
        End Set
    End Property

    ''' <summary>
    ''' MaxSpeed, MinSpeed and RateSpeed are stored independently; nothing here checks that MinSpeed
    ''' stays below MaxSpeed.
    ''' </summary>
    Public Property MaxSpeed(ByVal Axis As Short) As Integer
        Get
            MaxSpeed = d_MaxSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            d_MaxSpeed(Axis) = Value
        End Set
    End Property

    Public Property MinSpeed(ByVal Axis As Short) As Integer
        Get
            MinSpeed = d_MinSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            d_MinSpeed(Axis) = Value
        End Set
    End Property

    Public Property RateSpeed(ByVal Axis As Short) As Integer
        Get
            RateSpeed = d_RateSpeed(Axis)
        End Get
        Set(ByVal Value As Integer)
            d_RateSpeed(Axis) = Value
        End Set
    End Property

    Public Property Range(ByVal Axis As Short) As Short
        Get
            Range = d_Range(Axis)
        End Get
        Set(ByVal Value As Short)
            d_Range(Axis) = Value
        End Set
    End Property

    Public Property PulseRate(ByVal Axis As Short) As Double
        Get
            PulseRate = d_PulseRate(Axis)
        End Get
        Set(ByVal Value As Double)
            d_PulseRate(Axis) = Value
        End Set
    End Property

    Public Property unit(ByVal Axis As Short) As String
        Get
            unit = d_Unit(Axis)
        End Get
        Set(ByVal Value As String)
            d_Unit(Axis) = Value
        End Set
    End Property

    Public Property Speed1(ByVal Axis As Short) As String
        Get
            ' Speed1 to Speed4 are kept as raw text, with no parsing or validation on the way in
            ' or out.
            Speed1 = d_Speed1(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed1(Axis) = Value
        End Set
    End Property

    Public Property Speed2(ByVal Axis As Short) As String
        Get
            Speed2 = d_Speed2(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed2(Axis) = Value
        End Set
    End Property

    Public Property Speed3(ByVal Axis As Short) As String
        Get
            Speed3 = d_Speed3(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed3(Axis) = Value
        End Set
    End Property

    Public Property Speed4(ByVal Axis As Short) As String
        Get
            Speed4 = d_Speed4(Axis)
        End Get
        Set(ByVal Value As String)
            d_Speed4(Axis) = Value
        End Set
    End Property

    Public Property RevDiv(ByVal Axis As Short) As Short
        Get
            RevDiv = d_RevDiv(Axis)
        End Get
        Set(ByVal Value As Short)
            d_RevDiv(Axis) = Value
        End Set
    End Property

    Public Property Resolution(ByVal Axis As Short) As Single
        Get
            Resolution = d_Resolution(Axis)
        End Get
        Set(ByVal Value As Single)
            d_Resolution(Axis) = Value
        End Set
    End Property

    Public Property LsLev(ByVal Axis As Short) As Boolean
        Get
            LsLev = d_LsLev(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_LsLev(Axis) = Value
        End Set
    End Property

    Public Property RevOrigin(ByVal Axis As Short) As Boolean
        Get
            RevOrigin = d_RevOrigin(Axis)
        End Get
        Set(ByVal Value As Boolean)
            d_RevOrigin(Axis) = Value
        End Set
    End Property

    Public Property StopTimeOut() As Short
        Get
            ' StopTimeOut and CmdTimeOut are dialog-wide single values, not per axis.
            StopTimeOut = d_StopTimeOut
        End Get
        Set(ByVal Value As Short)
            d_StopTimeOut = Value
        End Set
    End Property

    Public Property CmdTimeOut() As Short
        Get
            CmdTimeOut = d_CmdTimeOut
        End Get
        Set(ByVal Value As Short)
            d_CmdTimeOut = Value
        End Set
    End Property

    Public Property MarkType() As Short
        Get
            MarkType = d_MarkType
        End Get
        Set(ByVal Value As Short)
            d_MarkType = Value
        End Set
    End Property

    Public Property AnsMode() As Boolean
        Get
            AnsMode = d_AnsMode
        End Get
        Set(ByVal Value As Boolean)
            d_AnsMode = Value
        End Set
    End Property

    '----- MecaPlus用エリアサイズ
    Public Property Pitch(ByVal Axis As Short) As Double
        Get
            Pitch = d_Pitch(Axis)
        End Get
        Set(ByVal Value As Double)
            ' A write for axis 0 or above 32 is skipped without any error, so the previous value
            ' stays; the getter has no guard and indexes d_Pitch directly.
            If Axis >= 1 And Axis <= 32 Then
                d_Pitch(Axis) = Value
            End If
        End Set
    End Property

    Public Property Dist(ByVal Axis As Short) As Double
        Get
            Dist = d_Dist(Axis)
        End Get
        Set(ByVal Value As Double)
            If Axis >= 1 And Axis <= 32 Then
                ' Only the magnitude is kept: assigning -2.5 stores 2.5.
                d_Dist(Axis) = System.Math.Abs(Value)
            End If
        End Set
    End Property

    Public Property Turn(ByVal Axis As Short) As Short
        Get
            Turn = d_Turn(Axis)
        End Get
        Set(ByVal Value As Short)
            ' Both the axis and the value must be in range; Turn(3) = 9 or Turn(40) = 2 leaves the
            ' stored value unchanged.
            If (Axis >= 1 And Axis <= 32) AndAlso (Value >= 1 And Value <= 8) Then
                d_Turn(Axis) = Value
            End If
        End Set
    End Property

    Public Property SetPos(ByVal Axis As Short) As Boolean
        Get
            SetPos = d_SetPos(Axis)
        End Get
        Set(ByVal Value As Boolean)
            ' Same 1 to 32 guard as Pitch; out-of-range writes are ignored.
            If Axis >= 1 And Axis <= 32 Then
                d_SetPos(Axis) = Value
            End If
        End Set
    End Property

    '----- MPS用同期設定
    Public Property Sync(ByVal Axis As Short) As Boolean
        Get
            Sync = d_Sync(Axis)
        End Get
        Set(ByVal Value As Boolean)
            If Axis >= 1 And Axis <= 32 Then
                d_Sync(Axis) = Value
            End If
        End Set
    End Property

    Public Property Trigger() As Boolean
        Get
            ' Trigger, like the I/O settings below, is one value for the whole dialog rather than
            ' one per axis.
            Trigger = d_Trigger
        End Get
        Set(ByVal Value As Boolean)
            d_Trigger = Value
        End Set
    End Property

    '----- Pls/Con及びＭＰＳ用入出力設定
    Public Property IOsign() As Short
        Get
            IOsign = d_IOsign
        End Get
        Set(ByVal Value As Short)
            d_IOsign = Value
        End Set
    End Property

    Public Property IOmode() As Boolean
        Get
            IOmode = d_IOmode
        End Get
        Set(ByVal Value As Boolean)
            d_IOmode = Value
        End Set
    End Property

    Public Property MSHosei() As Double
        Get
            ' Stored exactly as given, with no range check.
            MSHosei = d_MSHosei
        End Get
        Set(ByVal Value As Double)
            d_MSHosei = Value
        End Set
    End Property

    '----- インターバル機能
    Public Property Interval_Enable() As Boolean
        Get
            Interval_Enable = d_Interval_Enable
        End Get
        Set(ByVal Value As Boolean)
            d_Interval_Enable = Value
        End Set
    End Property

    Public Property Interval() As Short
        Get
            ' Interval and Interval_Enable are separate fields; nothing here clears or checks the
            ' interval when the feature is disabled.
            Interval = d_Interval
        End Get
        Set(ByVal Value As Short)
            d_Interval = Value
        End Set
    End Property

    Public Property EnvNum() As Short
        Get
            EnvNum = d_EnvNum
        End Get
        Set(ByVal Value As Short)
            d_EnvNum = Value
        End Set
    End Property

    Public Property Hokan() As Boolean
        Get
            Hokan = d_Hokan
        End Get
        Set(ByVal Value As Boolean)
            d_Hokan = Value
        End Set
    End Property

    '----- ＥｃｏＳＧ用 アクチュエータータイプ設定
    Public Property ECC_ActorType(ByVal Axis As Short) As Integer
        Get
            ECC_ActorType = d_ECC_ActorType(Axis)
        End Get
        Set(ByVal Value As Integer)
            ' The ECC per-axis setters share the 1 to 32 guard, while ECC_InPosition and
            ' ECC_WaitStopType below are single unchecked values.
            If Axis >= 1 And Axis <= 32 Then
                d_ECC_ActorType(Axis) = Value
            End If
        End Set
    End Property

    Public Property ECC_InPosition() As Integer
        Get
            ECC_InPosition = d_ECC_InPosition
        End Get
        Set(ByVal Value As Integer)
            d_ECC_InPosition = Value
        End Set
    End Property

    Public Property ECC_WaitStopType() As Integer
        Get
            ECC_WaitStopType = d_ECC_WaitStopType
        End Get
        Set(ByVal Value As Integer)
            d_ECC_WaitStopType = Value
        End Set
    End Property

    '----- ＥｃｏＳＧ用 1軸HZ設定
    Public Property ECC_AxisHz(ByVal Axis As Short) As Integer
        Get
            ECC_AxisHz = d_ECC_AxisHz(Axis)
        End Get
        Set(ByVal Value As Integer)
            If Axis >= 1 And Axis <= 32 Then
                d_ECC_AxisHz(Axis) = Value
            End If
        End Set
    End Property

    '----- ＥｃｏＳＧ用 1軸VOLT設定
    Public Property ECC_AxisVolt(ByVal Axis As Short) As Integer
        Get
            ECC_AxisVolt = d_ECC_AxisVolt(Axis)
        End Get
        Set(ByVal Value As Integer)
            If Axis >= 1 And Axis <= 32 Then
                d_ECC_AxisVolt(Axis) = Value
            End If
        End Set
    End Property

    '----- FC911対応
    Public Property FC911_Type(ByVal Axis As Short) As Integer
        Get
            FC911_Type = d_FC911_Type(Axis)
        End Get
        Set(ByVal value As Integer)
            ' Unlike the ECC setters, this one has no axis guard and writes d_FC911_Type at
            ' whatever index is given.
            d_FC911_Type(Axis) = value
        End Set
    End Property

    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////   キャンセルボタンのクリックイベント（ここから）   /////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'キャンセルされたことにする
        d_Answer = False
        '画面を閉じる
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////   キャンセルボタンのクリックイベント（ここまで）   /////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '//////////////////////// SX103-W1KD 用速度変換 ////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Function SpeedCnvFrom102To5P(ByRef Speed1 As String, ByRef Speed2 As String) As String
        ' Splits Speed1 at its S, F and R letters and prefixes the result with "2" when all three
        ' numbers fall in range, otherwise "1". Example: "S100F2000R300" gives SFPos 5, SFSpeed
        ' "100", FRPos 10, FSpeed = Mid(6, 6) = "2000R3" (Val reads just 2000), RSpeed "300"; all
        ' in range, so it returns "2S100F2000R300" followed by Speed2.
        Dim SFPos, FRPos As Short
        Dim FSpeed As String
        Dim RSpeed As String
        Dim SFSpeed As String
        Dim T_str As String

        ' Only a string starting with S, and later holding both F and R, gets a "1" or "2" prefix;
        ' every early exit returns Speed1 & Speed2 unprefixed.
        If Microsoft.VisualBasic.Left(Speed1, 1) <> "S" Then
            'Sがない場合は移行コマンドだが、拡張機能がないことからここにはこない
            SpeedCnvFrom102To5P = (Speed1 & Speed2)
            Exit Function
        End If

        'F検索
        SFPos = InStr(2, Speed1, "F")
        ' The search starts at position 2, after the S. For "SF500R10", SFPos is 2, so SFSpeed is
        ' empty and Val gives 0, which later fails the 50 minimum and yields the "1" prefix.
        If SFPos = 0 Then
            'Fがない場合は移行コマンドだが、拡張機能がないことからここにはこない
            SpeedCnvFrom102To5P = (Speed1 & Speed2)
            Exit Function
        End If

        '速度抽出
        'Sの速度抽出
        SFSpeed = Mid(Speed1, 2, SFPos - 2)

        'R検索
        FRPos = InStr(SFPos + 1, Speed1, "R")
        ' R is searched only after the F, so an R appearing before F is not found here and the
        ' string comes back unprefixed.
        If FRPos = 0 Then
            'Rがない場合は移行コマンドだが、拡張機能がないことからここにはこない
            SpeedCnvFrom102To5P = (Speed1 & Speed2)
            Exit Function
        End If

        'F速度抽出
        FSpeed = Mid(Speed1, SFPos + 1, FRPos - SFPos + 1)

        'R速度抽出
        RSpeed = Mid(Speed1, FRPos + 1, Len(Speed1) - FRPos)

        'SX5P読み込み文字列作成20080625
        T_str = "1"
        ' Val turns empty or non-numeric text into 0, so an empty S or F value fails its 50
        ' minimum while an empty R value passes, since 0 is allowed for R.
        If (Val(SFSpeed) >= 50 And Val(SFSpeed) <= 10000) AndAlso (Val(FSpeed) >= 50 And Val(FSpeed) <= 10000) AndAlso (Val(RSpeed) >= 0 And Val(RSpeed) <= 5000) Then
            T_str = "2"
        End If

        '戻し
        SpeedCnvFrom102To5P = T_str & Speed1 & Speed2

    End Function

    '====== 2014/08/08 ADD START ==============================================
    Private Sub CmbInputMINI_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
' Commits the drop-down choice to the current FGridMINI cell. When the edited row is 1, choosing
' index 1 turns that column red and read-only except row 1; any other choice turns it black and
' editable again. The grid is then refocused and the combo hidden.
Dim i As Short
Dim Wx As Short, Wy As Short

        On Error GoTo PROC_ERR

        With FGridMINI

            Wy = CShort(.CurrentCellAddress.Y)
            ' Wx fixes the edited column for the loops below.
            Wx = CShort(.CurrentCellAddress.X)

            ' The text is written before any row test, so the cell takes the new value whichever
            ' row is being edited.
            .CurrentCell.Value = CmbInputMINI.Text

            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInputMINI.SelectedIndex = 1 Then
                        ' The loop starts at row 1, so row 0 of the column keeps its colour.
                        For i = 1 To .RowCount - 1
                            .Item(Wx, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Next i
                        .Columns(Wx).ReadOnly = True
                        ' The column is locked first and row 1 reopened afterwards, so the
                        ' selector cell stays editable and the choice can be switched back.
                        FGridMINI.Item(Wx, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(Wx, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next i
                        .Columns(Wx).ReadOnly = False
                    End If

            End Select
        End With
        'フォーカスを設定
        SetNotUseProperty(FGridMINI)
        ' Hiding happens only after the value is committed; on the error path these steps are
        ' skipped and the combo stays visible.
        CmbInputMINI.Visible = False
        FGridMINI.Focus()

        Exit Sub

PROC_ERR:
        ' The message names the form caption and the handler, then the VB error number and
        ' description.
        MsgBox("[" & Me.Text & " CmbInputMINI_Click]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)

    End Sub
    Private Sub CmbInputMini_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' Leave only hides the combo; the cell value is written solely by the selection handler,
        ' so leaving without choosing keeps the cell as it was.
        CmbInputMINI.Visible = False

    End Sub

    '＠mod.3版 2014/04/17 start
    Private Sub CmbInputCSG_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
' Same commit-and-lock behaviour as the MINI handler, for FGridCSG. In addition, a choice made in
' row 4 shades row 3 of that column. After every change, rows 6 to 9 and 13 are recoloured to
' match row 1 of columns 2 and 3.
Dim i As Short, j As Short
Dim Wx As Short, Wy As Short

        On Error GoTo PROC_ERR

        With FGridCSG

            Wy = CShort(.CurrentCellAddress.Y)
            Wx = CShort(.CurrentCellAddress.X)

            .CurrentCell.Value = CmbInputCSG.Text

            Select Case .CurrentCellAddress.Y
                Case 1
                    If CmbInputCSG.SelectedIndex = 1 Then
                        For i = 1 To .RowCount - 1
                            .Item(Wx, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Next i
                        .Columns(Wx).ReadOnly = True
                        FGridCSG.Item(Wx, 1).ReadOnly = False
                    Else
                        For i = 1 To .RowCount - 1
                            .Item(Wx, i).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                        Next i
                        .Columns(Wx).ReadOnly = False
                    End If
                Case Else
                    ' In row 4, index 0 greys the row 3 cell of the same column; any other index
                    ' returns it to white.
                    If .CurrentCellAddress.Y = 4 Then
                        If CmbInputCSG.SelectedIndex = 0 Then
                            .Item(Wx, 3).Style.BackColor = Color.LightGray
                        Else
                            .Item(Wx, 3).Style.BackColor = Color.White
                        End If
                    End If
            End Select

            ' Each cell is compared both with resource str564 and with the literal text, so either
            ' form counts as in use. This runs whichever row changed: if either column 2 or 3 is
            ' in use, rows 6 to 9 and 13 go black, otherwise red.
            If FGridCSG.Item(2, 1).Value = My.Resources.str564 Or _
                FGridCSG.Item(3, 1).Value = My.Resources.str564 Or _
                FGridCSG.Item(2, 1).Value = "使用する" Or _
                FGridCSG.Item(3, 1).Value = "使用する" Then

                ' Columns 0 and 1 are never recoloured; only columns from 2 up to the last one
                ' are.
                For i = 2 To .ColumnCount - 1
                    .Item(i, 13).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                    For j = 6 To 9
                        .Item(i, j).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H0)
                    Next j
                Next i

            Else
                For i = 2 To .ColumnCount - 1
                    .Item(i, 13).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    For j = 6 To 9
                        .Item(i, j).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Next j
                Next i

            End If

        End With
        'フォーカスを設定
        SetNotUseProperty(FGridCSG)
        CmbInputCSG.Visible = False
        FGridCSG.Focus()

        Exit Sub

PROC_ERR:
        ' Reports the failure with the form caption and handler name; the combo is left visible
        ' because the hide and focus steps were jumped over.
        MsgBox("[" & Me.Text & " CmbInputCSG_Click]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, My.Application.Info.Title)

    End Sub
    '＠mod.3版 2014/04/17 end
    Private Sub CmbInputCSG_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' As with the MINI combo, leaving just hides the editor without touching the cell.
        CmbInputCSG.Visible = False

    End Sub

End Class
