' Edits the settings for one device measurement exchange: the string sent, how many parts the data
' is split into, an optional start/length range, retry count and interval, dummy measurement
' count, separator, read wait, read end string, adjustment time and interval. The caller sets the
' public properties before showing the form, and Load copies them into the controls. Each text
' box's Validating handler checks its text and, when it passes, writes it straight back to its
' property. The interval is the exception: it is converted only when OK is clicked. Answer tells
' the caller whether OK closed the dialog, since properties may already hold edited values even
' when it is False.
Option Strict Off
Option Explicit On
Friend Class DiveceKeisokuDialog
    Inherits System.Windows.Forms.Form
    Private d_Wrt_Str As String '送信文字
    Private d_Data_Div As Short '分割数
    Private d_Edit_Enable As Boolean 'データの編集
    Private d_Edit_Start As Short '開始位置
    Private d_Edit_Length As Short '長さ
    Private d_Retry_Num As Short 'リトライ回数
    Private d_Retry_Interval As Short 'リトライ間隔
    Private d_Dummy_Num As Short 'ダミーデータ測定回数
    Private d_SepChar As String '区切り文字
    Private d_ReadWait As Short '読込待ち時間
    Private d_ReadEndStr As String '受信完了文字
    Private d_WriteWait As Short '計測器調整時間
    Private d_Interval_Enable As Boolean 'ｲﾝﾀｰﾊﾞﾙ有効
    Private d_Interval As Short 'ｲﾝﾀｰﾊﾞﾙ時間
    ''' <summary>
    ''' Result for the caller. Only OKButton_Click sets it True, and Load and Cancel set it False,
    ''' so closing the window any other way also leaves it False.
    ''' </summary>
    Private d_Answer As Boolean

    '第2水準フォントの強制はもはや強制でなくリクエストになった
    Private Sub Set_Fontvalue()
        ' Any error raised while reading the form's font is skipped, and execution carries on to
        ' the end of the method.
        On Error Resume Next

        Dim char_set As Byte

        char_set = Me.Font.GdiCharSet
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        ' Marks the dialog as refused before closing, so the caller should not apply the property
        ' values.
        d_Answer = False
        Me.Close()
    End Sub

    Private Sub DiveceKeisokuDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Reset on every load so that a reused instance does not report an earlier OK.
        d_Answer = False

        'データの表示
        TextKeisoku.Text = Wrt_Str
        TextDiv.Text = CStr(Data_Div)
        ' Checking a radio button here also raises its CheckedChanged handler. Setting the frame
        ' and text boxes explicitly keeps them in step with Edit_Enable even when the button was
        ' already checked and no event fires.
        If Edit_Enable = True Then
            OptionEnable.Checked = True
            Edit_Enable = True
            FrameEdit.Enabled = True
            TextStart.Enabled = True
            TextLength.Enabled = True
        Else
            OptionDisable.Checked = True
            Edit_Enable = False
            FrameEdit.Enabled = False
            TextStart.Enabled = False
            TextLength.Enabled = False
        End If
        TextStart.Text = CStr(Edit_Start)
        TextLength.Text = CStr(Edit_Length)

        TextReTry.Text = CStr(Retry_Num)
        TextReTryS.Text = CStr(Retry_Interval)
        TextDummy.Text = CStr(Dummy_Num)
        TextInterval.Text = CStr(Interval)
        ' The interval group is only hidden, not disabled, so OKButton_Click still converts and
        ' stores its text when Interval_Enable is False.
        FrameInterval.Visible = Interval_Enable

        TextSep.Text = SepChar

        TextWait.Text = CStr(ReadWait)
        TextEndRead.Text = ReadEndStr
        TextWriteWait.Text = CStr(WriteWait)

        ' When Language is False, the designer captions are replaced with resource strings, and
        ' two groups get literal English captions.
        If Language = False Then
            Me.Text = My.Resources.str212
            Frame2.Text = My.Resources.str218
            Frame1.Text = My.Resources.str219
            ' Only this branch gives Frame1 an explicit 8-point font.
            Frame1.Font = New System.Drawing.Font("MS UI Gothic", 8)

            Label4.Text = My.Resources.str215
            Label5.Text = My.Resources.str216
            Label6.Text = My.Resources.str217
            ' The three numbered labels are blanked rather than given resource text.
            Label1.Text = ""
            Label2.Text = ""
            Label3.Text = ""

            Frame6.Text = My.Resources.str214
            Frame4.Text = My.Resources.str213
            Frame5.Text = My.Resources.str168
            OptionDisable.Text = My.Resources.str141
            OptionEnable.Text = My.Resources.str140
            Label7.Text = My.Resources.str173
            Label8.Text = My.Resources.str174

            Frame3.Text = My.Resources.str211
            FrameInterval.Text = My.Resources.str136
            OKButton.Text = My.Resources.str142
            CancelButton_Renamed.Text = My.Resources.str144

            FrameReadEnd.Text = "Reading end strings"
            Frame8.Text = "Adjustment time"
        End If
        TextEndRead.Text = ReadEndStr

        ' SGLCESFlg decides whether the adjustment-time group is shown. Its value is loaded into
        ' TextWriteWait either way.
        If SGLCESFlg = True Then
            Frame8.Visible = True
        Else
            Frame8.Visible = False
        End If

        If Language = True Then Set_Fontvalue()
    End Sub


    ''' <summary>
    ''' Stores the interval, then marks the dialog accepted and closes it. The interval is converted
    ''' here with CShort rather than in its Validating handler, so its text is expected to be
    ''' numeric and within Short range at this point. TextInterval_Validating checks 0 to 9999 when
    ''' focus leaves that box.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        '各オプションボックスの項目を各パラメーターに格納

        Interval = CShort(TextInterval.Text)
        d_Answer = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each property below only gets or sets its backing field with no checks. Range rules are
    ''' applied by the Validating handlers, not here.
    ''' </summary>
    Public Property Wrt_Str() As String
        Get
            Return d_Wrt_Str
        End Get
        Set(ByVal Value As String)
            d_Wrt_Str = Value
        End Set
    End Property

    Public Property Data_Div() As Short
        Get
            Return d_Data_Div
        End Get
        Set(ByVal Value As Short)
            d_Data_Div = Value
        End Set
    End Property
    Public Property Edit_Enable() As Boolean
        Get
            Return d_Edit_Enable
        End Get
        Set(ByVal Value As Boolean)
            d_Edit_Enable = Value
        End Set
    End Property
    Public Property Edit_Start() As Short
        Get
            Return d_Edit_Start
        End Get
        Set(ByVal Value As Short)
            d_Edit_Start = Value
        End Set
    End Property

    Public Property Edit_Length() As Short
        Get
            Return d_Edit_Length
        End Get
        Set(ByVal Value As Short)
            d_Edit_Length = Value
        End Set
    End Property
    Public Property Retry_Num() As Short
        Get
            Return d_Retry_Num
        End Get
        Set(ByVal Value As Short)
            d_Retry_Num = Value
        End Set
    End Property
    Public Property Retry_Interval() As Short
        Get
            Return d_Retry_Interval
        End Get
        Set(ByVal Value As Short)
            d_Retry_Interval = Value
        End Set
    End Property
    Public Property Dummy_Num() As Short
        Get
            Return d_Dummy_Num
        End Get
        Set(ByVal Value As Short)
            d_Dummy_Num = Value
        End Set
    End Property
    Public Property Interval_Enable() As Boolean
        Get
            Return d_Interval_Enable
        End Get
        Set(ByVal Value As Boolean)
            d_Interval_Enable = Value
        End Set
    End Property
    Public Property Interval() As Short
        Get
            Return d_Interval
        End Get
        Set(ByVal Value As Short)
            d_Interval = Value
        End Set
    End Property
    Public Property SepChar() As String
        Get
            Return d_SepChar
        End Get
        Set(ByVal Value As String)
            d_SepChar = Value
        End Set
    End Property
    Public Property ReadWait() As Short
        Get
            Return d_ReadWait
        End Get
        Set(ByVal Value As Short)
            d_ReadWait = Value
        End Set
    End Property
    Public Property ReadEndStr() As String
        Get
            Return d_ReadEndStr
        End Get
        Set(ByVal Value As String)
            d_ReadEndStr = Value
        End Set
    End Property
    Public Property WriteWait() As Short
        Get
            Return d_WriteWait
        End Get
        Set(ByVal Value As Short)
            d_WriteWait = Value
        End Set
    End Property
    ''' <summary>
    ''' Read-only for the caller, and True only after OKButton_Click.
    ''' </summary>
    Public ReadOnly Property Answer() As Boolean
        Get
            Return d_Answer
        End Get
    End Property
    Private Sub OptionDisable_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionDisable.CheckedChanged
        ' CheckedChanged fires for both the newly checked and the newly unchecked radio button, so
        ' only the one that became checked acts. Checked is read late-bound through the Object
        ' sender, which Option Strict Off allows.
        If eventSender.Checked Then
            OptionDisable.Checked = True
            Edit_Enable = False
            FrameEdit.Enabled = False
            TextStart.Enabled = False
            TextLength.Enabled = False
        End If
    End Sub
    Private Sub OptionEnable_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionEnable.CheckedChanged
        ' Mirror of OptionDisable: turning editing on enables the range frame and the start and
        ' length boxes.
        If eventSender.Checked Then
            OptionEnable.Checked = True
            Edit_Enable = True
            FrameEdit.Enabled = True
            TextStart.Enabled = True
            TextLength.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts 0 to 128 parts. IsNumeric is tested first and OrElse stops there, so CDbl never sees
    ''' non-numeric text. The bounds are checked on the Double before CShort rounds. For example,
    ''' "12.6" passes and stores 13, while "128.4" fails because 128.4 &gt; 128.
    ''' </summary>
    Private Sub TextDiv_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextDiv.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextDiv.Text) = False OrElse CDbl(TextDiv.Text) < 0 OrElse CDbl(TextDiv.Text) > 128 Then
            If Language = True Then
                MsgBox("ﾃﾞｰﾀ分割数 = 0 - 128", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str275 & " = 0 - 128", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' Cancelling Validating keeps focus in the box, and Data_Div keeps its previous value.
            Cancel = True
        Else
            Cancel = False
            ' CShort rounds halves to the even integer, so "2.5" stores 2 and "3.5" stores 4.
            Data_Div = CShort(TextDiv.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Same pattern as TextDiv, with a range of 0 to 999 for the dummy measurement count.
    ''' </summary>
    Private Sub TextDummy_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextDummy.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextDummy.Text) = False OrElse CDbl(TextDummy.Text) < 0 OrElse CDbl(TextDummy.Text) > 999 Then
            If Language = True Then
                MsgBox("ﾀﾞﾐｰ回数 = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str217 & " = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            Dummy_Num = CShort(TextDummy.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' The send string is stored exactly as typed with no check, and an empty string is accepted.
    ''' </summary>
    Private Sub TextKeisoku_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextKeisoku.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値の格納
        Wrt_Str = TextKeisoku.Text
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' The length must be 1 to 32767, the top of the Short range, so the CShort below cannot
    ''' overflow. For example, 32767.4 is rejected by the bound before any conversion.
    ''' </summary>
    Private Sub TextLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextLength.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextLength.Text) = False OrElse CDbl(TextLength.Text) < 1 OrElse CDbl(TextLength.Text) > 32767 Then
            If Language = True Then
                MsgBox("長さ = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str174 & " = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            Edit_Length = CShort(TextLength.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Retry count uses the same check-then-store pattern with a range of 0 to 999.
    ''' </summary>
    Private Sub TextReTry_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextReTry.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextReTry.Text) = False OrElse CDbl(TextReTry.Text) < 0 OrElse CDbl(TextReTry.Text) > 999 Then
            If Language = True Then
                MsgBox("ﾘﾄﾗｲ回数 = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str215 & " = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            Retry_Num = CShort(TextReTry.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Retry interval uses the same check-then-store pattern with a range of 0 to 999.
    ''' </summary>
    Private Sub TextReTryS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextReTryS.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextReTryS.Text) = False OrElse CDbl(TextReTryS.Text) < 0 OrElse CDbl(TextReTryS.Text) > 999 Then
            If Language = True Then
                MsgBox("ﾘﾄﾗｲ間隔 = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str216 & " = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            Retry_Interval = CShort(TextReTryS.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Exactly one character is required. An empty box fails because Len is 0, and "ab" fails
    ''' because Len is 2.
    ''' </summary>
    Private Sub TextSep_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSep.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '区切り文字は１文字以外は入らない
        If Len(TextSep.Text) <> 1 Then
            If Language = True Then
                MsgBox("区切り文字エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str1026, MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            SepChar = TextSep.Text
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The start position uses the same 1 to 32767 bounds as the length. The value is stored only
    ''' when it passes.
    ''' </summary>
    Private Sub TextStart_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextStart.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextStart.Text) = False OrElse CDbl(TextStart.Text) < 1 OrElse CDbl(TextStart.Text) > 32767 Then
            If Language = True Then
                MsgBox("開始位置 = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str173 & " = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            Edit_Start = CShort(TextStart.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' This handler only checks 0 to 9999 and never stores the value. Interval is assigned from
    ''' this text in OKButton_Click.
    ''' </summary>
    Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextInterval.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextInterval.Text) = False OrElse CDbl(TextInterval.Text) < 0 OrElse CDbl(TextInterval.Text) > 9999 Then
            If Language = True Then
                MsgBox("ｲﾝﾀｰﾊﾞﾙ = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str136 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Read wait must be 0 to 9999, which fits in a Short, so the CShort below stays in range.
    ''' </summary>
    Private Sub TextWait_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextWait.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '値のチェック
        If IsNumeric(TextWait.Text) = False OrElse CDbl(TextWait.Text) < 0 OrElse CDbl(TextWait.Text) > 9999 Then
            If Language = True Then
                MsgBox("読込待ち時間 = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox(My.Resources.str211 & " = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            ReadWait = CShort(TextWait.Text)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The read end string is stored as typed, including an empty string, with no check.
    ''' </summary>
    Private Sub TextEndRead_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextEndRead.Validating

        Dim Cancel As Boolean = e.Cancel

        ReadEndStr = TextEndRead.Text

        e.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Adjustment time must be 0 to 9999. Both message texts are literals here rather than resource
    ''' strings.
    ''' </summary>
    Private Sub TextWriteWait_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextWriteWait.Validating
        Dim Cancel As Boolean = e.Cancel
        '値のチェック
        If IsNumeric(TextWriteWait.Text) = False OrElse CDbl(TextWriteWait.Text) < 0 OrElse CDbl(TextWriteWait.Text) > 9999 Then
            If Language = True Then
                MsgBox("計測調整時間 = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Adjustment time = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else
            Cancel = False
            WriteWait = CShort(TextWriteWait.Text)
        End If
        e.Cancel = Cancel
    End Sub
End Class
