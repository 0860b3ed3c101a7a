' Shows a password registration dialog for one of two protection objects on MainForm and reports
' the outcome through the shared ProtectDialogReturn flag. APPStartMode picks the object:
' PasswordProtectLCES when True, PasswordProtect1 when False. Load sets captions by Language and
' shows that object's PC ID. If the object already reports the registered state, Load puts the
' dialog and MainForm straight into that state. CheckCommand submits the typed password and closes
' the dialog after a success or after the third failed try. The startup mode radio buttons only
' read and write TempAPPStartMode, which is separate from the APPStartMode that picks the
' protection object.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class ProtectDialog
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Counts password submissions during one showing of the form; Load resets it to zero.
	''' </summary>
	Dim Cnt As Short

    Private Sub Set_Fontvalue()
        On Error Resume Next

        Dim CurType As Byte = Me.Font.GdiCharSet

    End Sub
    Private Sub CheckCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCommand.Click

        Cnt = Cnt + 1

        Dim chk As Boolean

        ' Uses the same protection object that Load queried for the displayed ID, so the password
        ' is checked against that ID.
        If APPStartMode = False Then
            chk = MainForm.PasswordProtect1.SetPassword(Me.PasswordText.Text)
        Else
            chk = MainForm.PasswordProtectLCES.SetPassword(Me.PasswordText.Text)
        End If

        If chk = False Then
            If Language = True Then
                MsgBox("パスワードが違います。", MsgBoxStyle.Critical, "PassWord Check")
            Else
                MsgBox(My.Resources.str1111, MsgBoxStyle.Critical, "PassWord Check")
            End If

        Else

            ' On success MainForm's remaining-time info is cleared and hidden and Timer2 is
            ' stopped, matching the state Load sets when registration already exists.
            MainForm.LabelInfo.Text = ""
            MainForm.LabelDay.Text = ""
            MainForm.FrameProgInfo.Visible = False

            Me.PasswordText.Text = "PassWord登録済み"
            If Language = False Then
                Me.PasswordText.Text = My.Resources.str589
            End If
            Me.PasswordText.Enabled = False
            Me.CheckCommand.Enabled = False

            MainForm.Timer2.Enabled = False
            ProtectDialogReturn = True
            Me.Close()

        End If

        ' Example: failed submissions on clicks 1 and 2 only show the message, while a third
        ' failure makes Cnt 3 and closes with False. The chk test keeps this branch from
        ' overwriting a success that has already closed the form.
        If (Cnt > 2) And chk = False Then

            ProtectDialogReturn = False
            Me.Close()

        End If

    End Sub
	
	''' <summary>
	''' A checked Radio_ADVANCE maps to False and anything else to True. Load applies the reverse
	''' mapping, so the choice carries over to the next showing.
	''' </summary>
	Private Sub ProtectDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.Radio_ADVANCE.Checked Then
            TempAPPStartMode = False
        Else
            TempAPPStartMode = True
        End If

    End Sub

    Private Sub ProtectDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim RemainDays As Integer
        Dim RType As Integer

        ' ProtectDialogReturn starts as False, so closing through OK or the title bar without a
        ' valid password reports failure.
        Cnt = 0
        ProtectDialogReturn = False

        Me.Label3.Text = "使用期限が切れています。" & vbNewLine & "継続してご使用になる場合には、当社までIDを通知して" & vbNewLine & "パスワードを入手する必要があります。" & vbNewLine & "Web  http://www.vendor.example" & vbNewLine & "Mail  sales@vendor.example"

        Me.Text = "登録"

        If Language = False Then
            Me.Text = My.Resources.str585
            Me.Label1.Text = My.Resources.str584
            Me.Label3.Text = My.Resources.str587 & vbNewLine & My.Resources.str588
            Me.Label4.Text = My.Resources.str586
        End If

        If Language = True Then
            Me.LabelTypeInfo.Text = "※注意：" & vbNewLine & "下部に表示中のIDが、選択したソフトウェア起動モード用か確認して下さい。" & vbNewLine & "異なる場合は、ソフトウェア起動モードを選択してソフトウェアを再起動し、この画面を再表示して下さい。"
        Else
            Me.GroupAppType.Text = "Software startup mode"
            Me.LabelTypeInfo.Text = "* Caution :" & vbNewLine & "Please confirm whether ID displaying is for chosen software startup mode." & vbNewLine & "When ID is different, please choose a software startup mode and reboot software, and display this screen again."
        End If

        ' Only the radio buttons follow TempAPPStartMode here. The ID and protection object below
        ' follow APPStartMode, which is why the caution text asks for a restart after changing the
        ' mode.
        If TempAPPStartMode = True Then
            Me.Radio_ADVANCE.Checked = False
            Me.Radio_LCES.Checked = True
        Else
            Me.Radio_ADVANCE.Checked = True
            Me.Radio_LCES.Checked = False
        End If

        If APPStartMode = True Then

            If Language = True Then
                LabelType.Text = "GARVONO +PLUS用"
            Else
                LabelType.Text = "For GARVONO +PLUS"
            End If

            Me.LabelID.Text = "ID: " & MainForm.PasswordProtectLCES.QueryPcID

            ' Only RType 0 together with RemainDays -1 counts as already registered. Any other
            ' values leave the password field and check button enabled.
            RType = MainForm.PasswordProtectLCES.QueryProtect
            If RType = 0 Then
                RemainDays = MainForm.PasswordProtectLCES.QueryRemainDays

                If RemainDays = -1 Then
                    MainForm.LabelInfo.Text = ""
                    MainForm.LabelDay.Text = ""
                    MainForm.FrameProgInfo.Visible = False

                    Me.PasswordText.Text = "PassWord登録済み"
                    If Language = False Then
                        Me.PasswordText.Text = My.Resources.str589
                    End If
                    Me.PasswordText.Enabled = False
                    Me.CheckCommand.Enabled = False
                    Me.Label3.Visible = False
                    MainForm.Timer2.Enabled = False
                    ProtectDialogReturn = True
                End If
            End If

        Else

            If Language = True Then
                LabelType.Text = "GARVONO用"
            Else
                LabelType.Text = "For GARVONO"
            End If

            Me.LabelID.Text = "ID: " & MainForm.PasswordProtect1.QueryPcID

            RType = MainForm.PasswordProtect1.QueryProtect
            If RType = 0 Then
                RemainDays = MainForm.PasswordProtect1.QueryRemainDays

                If RemainDays = -1 Then
                    MainForm.LabelInfo.Text = ""
                    MainForm.LabelDay.Text = ""
                    MainForm.FrameProgInfo.Visible = False

                    Me.PasswordText.Text = "PassWord登録済み"
                    If Language = False Then
                        Me.PasswordText.Text = My.Resources.str589
                    End If
                    Me.PasswordText.Enabled = False
                    Me.CheckCommand.Enabled = False
                    Me.Label3.Visible = False

                    MainForm.Timer2.Enabled = False
                    ProtectDialogReturn = True
                End If
            End If

        End If


        If Language = True Then
            Set_Fontvalue()
        End If

    End Sub
	''' <summary>
	''' OK only closes the form and leaves ProtectDialogReturn as Load or CheckCommand last set it.
	''' </summary>
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

		Me.Close()

	End Sub
	

End Class
