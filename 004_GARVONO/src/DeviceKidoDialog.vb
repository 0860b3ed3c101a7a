' A modal settings form for a device link. The caller fills its public properties, shows it, then
' reads Answer and the properties back. Load copies every property into its control, arranges the
' layout from Interval_Enable and Dev_Mark, and swaps in English captions when Language is False.
' Each text box's Validating handler range-checks its text, stores an accepted value straight into
' the backing field, and cancels the focus change on bad input. The option buttons write
' Edit_Enable and RepeatType as they change. OK stores Interval and sets Answer True; Cancel sets
' it False. Values accepted during editing stay stored either way.
Imports VB = Microsoft.VisualBasic
Friend Class DeviceKidoDialog
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing fields for the public properties. Load reads them into the controls, and the
    ''' Validating and CheckedChanged handlers write them back while the form is open.
    ''' </summary>
    Private d_Wrt_Str As String
    Private d_Data_Div As Short
    Private d_Edit_Enable As Boolean
    Private d_Edit_Start As Short
    Private d_Edit_Length As Short
    Private d_Retry_Num As Short
    Private d_Retry_Interval As Short
    Private d_Dummy_Num As Short
    Private d_SepChar As String
    Private d_ReadWait As Short
    Private d_ReadEndChr As String
    Private d_ReadEndKaisu As Short
    ''' <summary>
    ''' Holds 0 for an end string, 1 for a count or 2 for a time, as the Load branches mark. Any
    ''' other value leaves every repeat option unchecked.
    ''' </summary>
    Private d_RepeatType As Short
    Private d_WriteWait As Short
    Private d_Interval_Enable As Boolean
    Private d_Interval As Short
    ''' <summary>
    ''' False after Load and after Cancel. Only OKButton_Click sets it True.
    ''' </summary>
    Private d_Answer As Boolean
    ''' <summary>
    ''' Only the value 1 changes anything here: it hides Frame8 and shrinks the form in Load.
    ''' </summary>
    Private d_Dev_Mark As Short

    ''' <summary>
    ''' Reads the form font's GdiCharSet into a local that is then discarded. On Error Resume Next
    ''' swallows any error. Load calls it only when Language is True.
    ''' </summary>
    Private Sub Set_Fontvalue()
        On Error Resume Next

        Dim dummy As Byte

        dummy = Font.GdiCharSet

      
    End Sub


    ''' <summary>
    ''' Answer False tells the caller OK was not used. Closing does not restore properties that
    ''' Validating handlers already changed.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        d_Answer = False

        Me.Close()
    End Sub

    ''' <summary>
    ''' Answer is reset here, so each showing of the form starts with False until OK is clicked.
    ''' </summary>
    Private Sub DeviceKidoDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        d_Answer = False

        TextKeisoku.Text = Wrt_Str
        TextDiv.Text = CStr(Data_Div)
        ' Setting Checked raises CheckedChanged only when the state actually changes. Calling the
        ' handler directly makes FrameEdit, TextStart and TextLength match Edit_Enable even when
        ' the button was already checked.
        If Edit_Enable = True Then
            OptionEnable.Checked = True
            OptionEnable_CheckedChanged(OptionEnable, New System.EventArgs())
        Else
            OptionDisable.Checked = True
            OptionDisable_CheckedChanged(OptionDisable, New System.EventArgs())
        End If
        TextStart.Text = CStr(Edit_Start)
        TextLength.Text = CStr(Edit_Length)
        TextReTry.Text = CStr(Retry_Num)
        TextReTryS.Text = CStr(Retry_Interval)
        TextDummy.Text = CStr(Dummy_Num)
        TextInterval.Text = CStr(Interval)
        FrameInterval.Visible = Interval_Enable
        TextSep.Text = SepChar
        TextWait.Text = CStr(ReadWait)
        TextEndChr.Text = ReadEndChr
        TextEndKaisu.Text = CStr(ReadEndKaisu)
        TextWriteWait.Text = CStr(WriteWait)


        ' Checking a repeat option fires its CheckedChanged handler. That handler enables
        ' TextEndChr or TextEndKaisu and writes the same RepeatType back.
        If RepeatType = 0 Then  '終了文字列指定
            _OptRepeat_0.Checked = True

        ElseIf RepeatType = 1 Then '回数指定
            _OptRepeat_1.Checked = True

        ElseIf RepeatType = 2 Then '時間指定
            _OptRepeat_2.Checked = True

        End If

        ' The form is taller when FrameInterval is shown.
        If Interval_Enable = True Then
            Me.Height = 402

        Else
            Me.Height = 356
            ' Multiplying by 15 and dividing by 15 again puts the button 60/15 = 4 pixels below
            ' Frame3's top. For example, a top of 200 gives (3000 + 60) / 15 = 204.
            OKButton.Top = (Frame3.Top * 15 + 60) / 15
            CancelButton_Renamed.Top = OKButton.Top
        End If

        ' When Dev_Mark is 1, Frame3, Frame7 and FrameInterval all move up to Frame8's top. The
        ' form then loses 730 * 2 / 15, about 97.3 pixels. For example, 402 becomes (6030 - 1460)
        ' / 15 = 304.67, and the Integer Height rounds that to 305; 356 becomes 258.67, which
        ' rounds to 259.
        Select Case Dev_Mark

            Case 1
                Frame8.Visible = False
                Frame3.Top = (Frame8.Top)
                Frame7.Top = (Frame3.Top)
                FrameInterval.Top = Frame3.Top
                Me.Height = (Me.Height * 15 - 730 * 2) / 15

        End Select


        ' This runs after the Dev_Mark block, so it uses Frame3's possibly moved top. The buttons
        ' sit 8 * 90 / 15 = 48 pixels below Frame3 when the interval frame shows, otherwise 4
        ' pixels below. For example, a Frame3 top of 100 gives 148 or 104.
        If Interval_Enable = True Then
            OKButton.Top = (Frame3.Top * 15 + 8 * 90) / 15
            CancelButton_Renamed.Top = OKButton.Top
        Else
            OKButton.Top = (Frame3.Top * 15 + 60) / 15
            CancelButton_Renamed.Top = OKButton.Top
        End If

        ' When Language is True, the designer captions stay as they are. The English branch also
        ' blanks Label1, Label2, Label3 and Label11.
        If Not Language Then
            Me.Text = "Luminance Meter Settings"

            Frame2.Text = "Data Divide(Excel Only)"

            Frame1.Text = "Divide Char..."
            Label4.Text = "Times:"

            Label5.Text = "Interval:"

            Label6.Text = "Dummy:"

            Label1.Text = ""

            Label2.Text = ""

            Label3.Text = ""

            Frame6.Text = "Retry Measuring"

            Frame4.Text = "Data Edit"
            Frame5.Text = "Command:"

            OptionDisable.Text = "No"

            OptionEnable.Text = "Yes"

            Label7.Text = "Start Position:"

            Label8.Text = "Length:"
            Frame3.Text = "Read Wait"

            FrameInterval.Text = "Interval"

            OKButton.Text = "OK"

            CancelButton_Renamed.Text = "Cancel"

            Frame8.Text = "Completion of reception data"

            _OptRepeat_0.Text = "End character string:"

            _OptRepeat_1.Text = "Number of times:"

            _OptRepeat_2.Text = "Time:"

            Label11.Text = ""

            Frame7.Text = "Adjustment time"

        End If

        If Language Then
            Set_Fontvalue()
        End If

    End Sub

    ''' <summary>
    ''' Interval is stored only here. TextInterval_Validating checks its range but never writes the
    ''' property, so the text is converted at the moment OK is clicked.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        Interval = CShort(TextInterval.Text)

        d_Answer = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shown in TextKeisoku. TextKeisoku_Validating stores any text, including empty text, without
    ''' a check.
    ''' </summary>
    Public Property Wrt_Str() As String
        Get
            Wrt_Str = d_Wrt_Str
        End Get

        Set(ByVal Value As String)
            d_Wrt_Str = Value
        End Set
    End Property

    ''' <summary>
    ''' TextDiv_Validating stores it only within 0 to 200.
    ''' </summary>
    Public Property Data_Div() As Short
        Get
            Data_Div = d_Data_Div
        End Get
        Set(ByVal Value As Short)
            d_Data_Div = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by the two Edit option handlers as soon as either becomes checked, not when OK is
    ''' clicked.
    ''' </summary>
    Public Property Edit_Enable() As Boolean
        Get
            Edit_Enable = d_Edit_Enable
        End Get

        Set(ByVal Value As Boolean)
            d_Edit_Enable = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 1 to 32767 by TextStart_Validating.
    ''' </summary>
    Public Property Edit_Start() As Short
        Get
            Edit_Start = d_Edit_Start
        End Get

        Set(ByVal Value As Short)
            d_Edit_Start = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 1 to 32767 by TextLength_Validating.
    ''' </summary>
    Public Property Edit_Length() As Short
        Get
            Edit_Length = d_Edit_Length
        End Get
        Set(ByVal Value As Short)
            d_Edit_Length = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 0 to 999 by TextReTry_Validating.
    ''' </summary>
    Public Property Retry_Num() As Short
        Get
            Retry_Num = d_Retry_Num

        End Get

        Set(ByVal Value As Short)
            d_Retry_Num = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 0 to 999 by TextReTryS_Validating.
    ''' </summary>
    Public Property Retry_Interval() As Short
        Get
            Retry_Interval = d_Retry_Interval
        End Get
        Set(ByVal Value As Short)

            d_Retry_Interval = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 0 to 999 by TextDummy_Validating.
    ''' </summary>
    Public Property Dummy_Num() As Short
        Get
            Dummy_Num = d_Dummy_Num
        End Get
        Set(ByVal Value As Short)
            d_Dummy_Num = Value
        End Set
    End Property

    ''' <summary>
    ''' No control writes this. It only decides whether FrameInterval shows, plus the form height
    ''' and the button positions in Load.
    ''' </summary>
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
            Interval = d_Interval
        End Get

        Set(ByVal Value As Short)
            d_Interval = Value
        End Set
    End Property

    ''' <summary>
    ''' TextSep_Validating accepts exactly one character.
    ''' </summary>
    Public Property SepChar() As String
        Get
            SepChar = d_SepChar
        End Get
        Set(ByVal Value As String)
            d_SepChar = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 0 to 9999 by TextWait_Validating.
    ''' </summary>
    Public Property ReadWait() As Short
        Get
            ReadWait = d_ReadWait
        End Get

        Set(ByVal Value As Short)
            d_ReadWait = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored by TextEndChr_Validating with no check, so an empty string can be stored.
    ''' </summary>
    Public Property ReadEndChr() As String
        Get
            ReadEndChr = d_ReadEndChr
        End Get
        Set(ByVal Value As String)
            d_ReadEndChr = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 0 to 9999 by TextWriteWait_Validating.
    ''' </summary>
    Public Property WriteWait() As Short
        Get
            WriteWait = d_WriteWait
        End Get

        Set(ByVal Value As Short)
            d_WriteWait = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so only the form's own buttons and Load decide it. The caller reads it after the
    ''' form closes.
    ''' </summary>
    Public ReadOnly Property Answer() As Boolean
        Get
            Answer = d_Answer
        End Get
    End Property

    Public Property Dev_Mark() As Short
        Get
            Dev_Mark = d_Dev_Mark
        End Get

        Set(ByVal Value As Short)
            d_Dev_Mark = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by whichever _OptRepeat button becomes checked, with the same 0, 1, 2 meaning as the
    ''' Load branches.
    ''' </summary>
    Public Property RepeatType() As Short
        Get
            RepeatType = d_RepeatType

        End Get

        Set(ByVal Value As Short)
            d_RepeatType = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept within 0 to 9999 by TextEndKaisu_Validating.
    ''' </summary>
    Public Property ReadEndKaisu() As Short
        Get
            ReadEndKaisu = d_ReadEndKaisu
        End Get

        Set(ByVal Value As Short)
            d_ReadEndKaisu = Value
        End Set
    End Property


    ''' <summary>
    ''' This fires on both checking and unchecking, so the If acts only on the button that became
    ''' checked. eventSender is an Object, so Checked is resolved at run time. Disabling TextStart
    ''' and TextLength stops them taking focus, so their Validating handlers cannot run while
    ''' editing is off.
    ''' </summary>
    Private Sub OptionDisable_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionDisable.CheckedChanged


        If eventSender.Checked Then

            OptionDisable.Checked = True
            Edit_Enable = False
            FrameEdit.Enabled = False
            TextStart.Enabled = False
            TextLength.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' This mirrors OptionDisable_CheckedChanged. It turns the start and length boxes back on so
    ''' their values can be edited and validated.
    ''' </summary>
    Private Sub OptionEnable_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionEnable.CheckedChanged


        If eventSender.Checked Then

            OptionEnable.Checked = True
            Edit_Enable = True
            FrameEdit.Enabled = True
            TextStart.Enabled = True
            TextLength.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' An end string needs TextEndChr, so only that box is enabled.
    ''' </summary>
    Private Sub _OptRepeat_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptRepeat_0.CheckedChanged

        If _OptRepeat_0.Checked Then
            RepeatType = 0
            TextEndChr.Enabled = True
            TextEndKaisu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' A count needs TextEndKaisu, so only that box is enabled.
    ''' </summary>
    Private Sub _OptRepeat_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptRepeat_1.CheckedChanged

        If _OptRepeat_1.Checked Then
            RepeatType = 1
            TextEndChr.Enabled = False
            TextEndKaisu.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Timed mode uses neither box, so both are disabled.
    ''' </summary>
    Private Sub _OptRepeat_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptRepeat_2.CheckedChanged

        If _OptRepeat_2.Checked Then
            RepeatType = 2
            TextEndChr.Enabled = False
            TextEndKaisu.Enabled = False
        End If
    End Sub

    Private Sub TextDiv_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextDiv.Validating
        ' Every Validating handler copies Cancel, decides it, and writes it back. Setting True
        ' keeps focus in the box until the text passes.
        Dim Cancel As Boolean = eventArgs.Cancel


        ' OrElse stops at the first True operand, so CDbl only sees text that IsNumeric accepts.
        ' IsNumeric also accepts decimals such as "2.5".
        If IsNumeric(TextDiv.Text) = False OrElse CDbl(TextDiv.Text) < 0 OrElse CDbl(TextDiv.Text) > 200 Then

            If Language Then
                MsgBox("ﾃﾞｰﾀ分割数 = 0 - 200", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Data Divide = 0 - 200", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        Else

            Cancel = False
            ' CShort rounds half to even, so "2.5" is stored as 2 and "3.5" as 4. The range check
            ' on CDbl has already kept the value inside Short.
            Data_Div = CShort((TextDiv.Text))

        End If


        eventArgs.Cancel = Cancel

    End Sub

    Private Sub TextDummy_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextDummy.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        ' The same numeric check and rounding conversion as TextDiv, with an upper limit of 999.
        If IsNumeric(TextDummy.Text) = False OrElse CDbl(TextDummy.Text) < 0 OrElse CDbl(TextDummy.Text) > 999 Then

            If Language Then
                MsgBox("ﾀﾞﾐｰ回数 = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Dummy = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        Else

            Cancel = False
            Dummy_Num = CShort((TextDummy.Text))

        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextEndChr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextEndChr.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Any text is accepted and stored at once, even while TextEndChr is disabled by the repeat
        ' mode.
        ReadEndChr = TextEndChr.Text

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextEndKaisu_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextEndKaisu.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' An upper limit of 9999 stays inside Short, so CShort cannot overflow once the check
        ' passes.
        If IsNumeric(TextEndKaisu.Text) = False OrElse CDbl(TextEndKaisu.Text) < 0 OrElse CDbl(TextEndKaisu.Text) > 9999 Then

            If Language Then
                MsgBox("回数指定 = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Number of times: = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        Else
            Cancel = False
            ReadEndKaisu = CShort((TextEndKaisu.Text))

        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextKeisoku_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextKeisoku.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Any text is stored without a check.
        Wrt_Str = TextKeisoku.Text

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextLength.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' The lower limit is 1, so "0.6" is rejected. "1.4" passes and CShort stores 1. "32766.5"
        ' passes and rounds to the even value 32766. The upper limit 32767 is the largest Short.
        If IsNumeric(TextLength.Text) = False OrElse CDbl(TextLength.Text) < 1 OrElse CDbl(TextLength.Text) > 32767 Then


            If Language Then
                MsgBox("長さ = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Length = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        Else

            Cancel = False
            Edit_Length = CShort((TextLength.Text))

        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextReTry_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextReTry.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' 0 to 999. The text is stored into Retry_Num only when the check passes.
        If IsNumeric(TextReTry.Text) = False OrElse CDbl(TextReTry.Text) < 0 OrElse CDbl(TextReTry.Text) > 999 Then

            If Language Then
                MsgBox("ﾘﾄﾗｲ回数 = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Times = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)

            End If

            Cancel = True

        Else

            Cancel = False
            Retry_Num = CShort((TextReTry.Text))

        End If


        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextReTryS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextReTryS.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        ' 0 to 999. The accepted value goes to Retry_Interval.
        If IsNumeric(TextReTryS.Text) = False OrElse CDbl(TextReTryS.Text) < 0 OrElse CDbl(TextReTryS.Text) > 999 Then

            If Language Then
                MsgBox("ﾘﾄﾗｲ間隔 = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Interval = 0 - 999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Cancel = True

        Else
            Cancel = False
            Retry_Interval = CShort((TextReTryS.Text))

        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextSep_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSep.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Len counts characters, so empty text and two-character text are both rejected. A single
        ' space is accepted.
        If Len(TextSep.Text) <> 1 Then

            If Language Then
                MsgBox("区切り文字エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Devide Character error.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        Else

            Cancel = False
            SepChar = TextSep.Text

        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextStart_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextStart.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' The same 1 to 32767 bounds and rounding as TextLength. The accepted value goes to
        ' Edit_Start.
        If IsNumeric(TextStart.Text) = False OrElse CDbl(TextStart.Text) < 1 OrElse CDbl(TextStart.Text) > 32767 Then


            If Language Then
                MsgBox("開始位置 = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Start Position = 1 - 32767", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Cancel = True
        Else
            Cancel = False


            Edit_Start = CShort((TextStart.Text))


        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextInterval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextInterval.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        ' This only gates leaving the box. OKButton_Click converts and stores the text.
        If IsNumeric(TextInterval.Text) = False OrElse CDbl(TextInterval.Text) < 0 OrElse CDbl(TextInterval.Text) > 9999 Then

            If Language Then
                MsgBox("ｲﾝﾀｰﾊﾞﾙ = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Interval = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)

            End If

            Cancel = True

        Else
            Cancel = False

        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextWait_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextWait.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' 0 to 9999. The accepted value goes to ReadWait.
        If IsNumeric(TextWait.Text) = False OrElse CDbl(TextWait.Text) < 0 OrElse CDbl(TextWait.Text) > 9999 Then


            If Language Then
                MsgBox("読込待ち時間 = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Read Wait = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        Else
            Cancel = False
            ReadWait = CShort((TextWait.Text))


        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextWriteWait_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextWriteWait.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        ' 0 to 9999. The accepted value goes to WriteWait, which the English captions label as the
        ' adjustment time.
        If IsNumeric(TextWriteWait.Text) = False OrElse CDbl(TextWriteWait.Text) < 0 OrElse CDbl(TextWriteWait.Text) > 9999 Then


            If Language Then
                MsgBox("計測調整時間 = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Adjustment time = 0 - 9999", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        Else

            Cancel = False
            WriteWait = CShort((TextWriteWait.Text))

        End If

        eventArgs.Cancel = Cancel
    End Sub


End Class
