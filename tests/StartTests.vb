Imports System.IO

''' <summary>Start, licence refusal and what runs behind it (MainForm_Load, MainForm.LanguageAndProtect.vb).</summary>
Public Class StartTests

    ''' <summary>
    ''' Registry path under HKCU where SaveSetting keeps the GARVONO/LCES section. When no key
    ''' existed before a test, the Finally blocks delete this whole subtree, so the section is left
    ''' as it was found.
    ''' </summary>
    Private Const KeyPath As String = "Software\VB and VBA Program Settings\GARVONO\LCES"

    ' ---- the start as a user starts it ----

    <Theory>
    <InlineData("/JP /STOPUSB=25", "12345", False)>
    <InlineData("/STOPUSB=25 C:\data\a.sga", "0020000000500000", True)>
    Public Sub StartEndsAtTheRefusalAndWritesTheStartMode(ByVal args As String, ByVal keyBefore As String, ByVal mode As Boolean)
        ' Holds this process's display connection: Xvfb resets when its last client leaves, and a
        ' connection opened during that reset fails ("Could not open display").
        Ui.Run(Sub() Application.DoEvents())
        ' Keeps the current key, or Nothing when there is none, so the Finally block can either
        ' put it back or remove the section.
        Dim saved = GetSetting("GARVONO", "LCES", "LCES_KEY", Nothing)
        Try
            ' "12345" reads as False (Check_Protect); "...2...5..." as True (Check_Protect_LCES).
            SaveSetting("GARVONO", "LCES", "LCES_KEY", keyBefore)
            ' The program runs as its own process from the test assembly's folder. CodeBase is a
            ' URI, so LocalPath turns it into a file path.
            Dim exe = Path.Combine(Path.GetDirectoryName(New Uri(GetType(MainForm).Assembly.CodeBase).LocalPath), "GARVONO.exe")
            ' Snapshot of the visible windows before the start, so Return is pressed only in
            ' windows the new process opens.
            Dim before = Windows()
            ' Both streams are redirected and read asynchronously below. Reading them only after
            ' exit could block once the child fills a pipe buffer.
            Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & args) With {
                .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
            Using p = Process.Start(psi)
                Dim errText = p.StandardError.ReadToEndAsync()
                Dim outText = p.StandardOutput.ReadToEndAsync()
                ' Up to 60 waits of half a second each, about 30 seconds in all. Each round
                ' presses Return in every window that was not there before, which answers the
                ' message boxes so the program can end.
                For i = 1 To 60
                    If p.WaitForExit(500) Then Exit For
                    For Each w In Windows().Except(before)
                        Xdotool("windowfocus " & w & " key Return")
                    Next
                Next
                ' HasExited is checked instead of the loop's outcome, so a timeout fails here with
                ' a message rather than hanging.
                Assert.True(p.HasExited, "GARVONO did not end")
                ' The parameterless WaitForExit also waits for the redirected streams to reach
                ' their end, so the Result reads below see all the output.
                p.WaitForExit()
                Assert.Equal(0, p.ExitCode)
                ' Any exception text on either stream fails the test, even when the exit code is
                ' 0.
                Assert.DoesNotContain("Exception", errText.Result & outText.Result)
            End Using
            ' The program must have rewritten the key on its way out. ReadRegInfo then reports the
            ' start mode it wrote: False for the first InlineData case and True for the second.
            Dim written = GetSetting("GARVONO", "LCES", "LCES_KEY", "")
            Assert.NotEqual(keyBefore, written)
            Assert.Equal(mode, New SGSelect.RegInfo().ReadRegInfo())
        Finally
            ' Nothing means the section did not exist before, so the subtree is deleted. With
            ' False, DeleteSubKeyTree does not throw when the key is already gone.
            If saved Is Nothing Then
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
            Else
                SaveSetting("GARVONO", "LCES", "LCES_KEY", saved)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Asks xdotool for visible windows whose name matches an empty pattern. The output has one
    ''' window id per line, and empty entries are dropped.
    ''' </summary>
    Private Shared Function Windows() As String()
        Return Xdotool("search --onlyvisible --name """"").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Runs xdotool with the given arguments and returns its standard output, waiting at most 5
    ''' seconds for exit once the output is read.
    ''' </summary>
    Private Shared Function Xdotool(ByVal args As String) As String
        Using p = Process.Start(New ProcessStartInfo("xdotool", args) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit(5000)
            Return text
        End Using
    End Function

    ' ---- the licence check itself (MainForm_Load's Check_Protect / Check_Protect_LCES) ----

    <Theory>
    <InlineData(False, "Cannot use the Protectkit.", "Failed to get the License!! Error code=3.  Insert the USB Key !")>
    <InlineData(True, "プロテクトキットを使用できません。", "ライセンスがありません。エラーコード=3.  USBキーを差込んでください。")>
    Public Sub LicenceCheckRefusesWithTheKitsMessage(ByVal japanese As Boolean, ByVal kitText As String, ByVal keyText As String)
        ' Collects four results, all expected to be False: the two kit checks, then Do_Processing
        ' with True and with False.
        Dim results As New List(Of Object)
        Dim shown As New List(Of String)
        ' The whole body runs on the UI thread. There Ui.Run answers each message box with its
        ' first button and records its text in Ui.Messages.
        Ui.Run(Sub()
                   StdModule.Language = japanese
                   Using f As New MainForm
                       results.Add(Ui.CallPrivate(f, "Check_Protect"))
                       ' Messages are copied to shown and cleared after each call, so each call's
                       ' texts stay in order. Ui.Run itself clears them only when it starts.
                       shown.AddRange(Ui.Messages)
                       Ui.Messages.Clear()
                       results.Add(Ui.CallPrivate(f, "Check_Protect_LCES"))
                       shown.AddRange(Ui.Messages)
                       Ui.Messages.Clear()
                       ' Where the kit reports a locked copy, the Sentinel key is asked next.
                       results.Add(f.Do_Processing(True))
                       results.Add(f.Do_Processing(False))
                       shown.AddRange(Ui.Messages)
                   End Using
               End Sub)
        ' Language is shared module state, so it is set back to English for the tests that follow.
        StdModule.Language = False
        Assert.Equal({False, False, False, False}, results.Cast(Of Boolean).ToArray())
        ' Each Check_Protect variant shows the kit text once. The two Do_Processing calls together
        ' add only the key text, giving three messages.
        Assert.Equal({kitText, kitText, keyText}, shown.ToArray())
    End Sub

    ' ---- registration dialog (Info > Register) ----

    <Fact>
    Public Sub RegisterRefusesThreeWrongPasswordsAndCloses()
        ' Gets the main form set up as it would be after the licence check, without showing it.
        Dim f = Behind.Start()
        Dim d As ProtectDialog = Nothing
        Dim openAfter As New List(Of Boolean)
        Ui.Run(Sub()
                   Ui.CallPrivate(f, "Mnu_Info_Regi_Click", f, EventArgs.Empty)
               End Sub,
               Function(m)
                   If TypeOf m IsNot ProtectDialog Then Return False
                   d = CType(m, ProtectDialog)
                   ' The passwords are queued with BeginInvoke, so they run inside the dialog's
                   ' own modal loop once ShowDialog has begun, not inside the timer tick.
                   d.BeginInvoke(New MethodInvoker(
                       Sub()
                           ' An empty password and then two wrong ones. The dialog is still open
                           ' after the first two and closed after the third, giving {True, True,
                           ' False}.
                           For Each pw In {"", "wrong", "wrong"}
                               d.PasswordText.Text = pw
                               d.CheckCommand.PerformClick()
                               openAfter.Add(d.Visible)
                           Next
                       End Sub))
                   Return True
               End Function)
        Assert.Equal({True, True, False}, openAfter.ToArray())
        Assert.Equal(Enumerable.Repeat(GARVONO.My.Resources.Resources.str1111, 3), Ui.Messages)
        Assert.False(ProtectDialogReturn)
        Assert.Equal("Registration", d.Text)
        Assert.Equal("ID: " & f.PasswordProtect1.QueryPcID(), d.LabelID.Text)
    End Sub

    ' ---- exit: confirm, close; FormClosing writes GARVONO.sgt and the chosen start mode ----

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ExitConfirmsThenWritesTheListTableAndTheChosenStartMode(ByVal lces As Boolean)
        Dim saved = GetSetting("GARVONO", "LCES", "LCES_KEY", Nothing)
        Dim f = Behind.Start()
        ' Path that Behind.Start set for the list table; the Finally block deletes the file.
        Dim sgt = SettingTblFile
        ' While this is Cancel, onModal cancels message boxes. Once it is OK, they fall to
        ' Ui.Run's first-button answer.
        Dim answer = "Cancel"
        Try
            SaveSetting("GARVONO", "LCES", "LCES_KEY", "12345")
            ' One filled slot followed by an empty one. Only the filled entry is expected in the
            ' file after exit.
            SettingTbl(1) = "C:\data\run1.sga"
            SettingTbl(2) = ""
            ' Handles the registration dialog by choosing the start-mode radio and pressing OK.
            ' While answer is Cancel, it also records and cancels message boxes.
            Dim onModal = Function(m As Form)
                              If TypeOf m Is ProtectDialog Then
                                  Dim d = CType(m, ProtectDialog)
                                  If lces Then d.Radio_LCES.Checked = True Else d.Radio_ADVANCE.Checked = True
                                  d.OKButton.PerformClick()
                                  Return True
                              End If
                              If Ui.IsMessageBox(m) AndAlso answer = "Cancel" Then
                                  Ui.Messages.Add(Ui.MessageText(m))
                                  Ui.Press(m, "Cancel")
                                  Return True
                              End If
                              Return False
                          End Function
            Ui.Run(Sub()
                       Ui.CallPrivate(f, "Mnu_Info_Regi_Click", f, EventArgs.Empty)
                       ' The Exit? question is cancelled here, so the form must still be alive
                       ' afterwards. The mode chosen in the dialog is already in TempAPPStartMode.
                       Ui.CallPrivate(f, "CommandEnd_Click", f.CommandEnd, EventArgs.Empty)
                   End Sub, onModal)
            Assert.Equal({"Exit?"}, Ui.Messages)
            Assert.False(f.IsDisposed)
            Assert.Equal(lces, TempAPPStartMode)
            answer = "OK"
            ' Ui.Run clears Messages when it starts, so the check that follows counts only the
            ' second Exit? question.
            Ui.Run(Sub() f.Mnu_File_End_Click(f.Mnu_File_End, EventArgs.Empty), onModal)
            Assert.Equal({"Exit?"}, Ui.Messages)
            Assert.True(f.IsDisposed)
            ' Closing wrote the table with just the non-empty entry and rewrote the key for the
            ' chosen mode.
            Assert.Equal({"C:\data\run1.sga"}, File.ReadAllLines(sgt))
            Assert.NotEqual("12345", GetSetting("GARVONO", "LCES", "LCES_KEY", ""))
            Assert.Equal(lces, New SGSelect.RegInfo().ReadRegInfo())
        Finally
            ' Clears the slot the test filled, because SettingTbl is shared module state.
            SettingTbl(1) = ""
            File.Delete(sgt)
            If saved Is Nothing Then
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
            Else
                SaveSetting("GARVONO", "LCES", "LCES_KEY", saved)
            End If
        End Try
    End Sub

    ' ---- behind the check: English captions, splash, version, help ----

    <Fact>
    Public Sub SetLanguageFillsTheEnglishCaptions()
        ' The English captions come from Behind.Start calling Set_Language when japanese is False.
        Dim f = Behind.Start()
        Assert.Equal("File", f.Mnu_File.Text)
        Assert.Equal(GARVONO.My.Resources.Resources.str120, f._SSTab1_TabPage0.Text)
        ' No hiragana, katakana or CJK ideographs may remain in the Add button's text.
        Assert.DoesNotMatch("[\u3040-\u30ff\u4e00-\u9fff]", f.CommandAdd.Text)
    End Sub

    <Fact>
    Public Sub SplashShowsTheVersionAndClosesItself()
        Dim forced = False
        Dim s As frmSplash = Nothing
        Ui.Run(Sub() GARVONO.My.MyProject.Forms.frmSplash.ShowDialog(),
               Function(m)
                   If TypeOf m IsNot frmSplash Then Return False
                   s = CType(m, frmSplash)
                   ' Guard: if the splash is still visible after 10 seconds, it is closed and
                   ' forced fails the test, instead of the test hanging in ShowDialog.
                   Dim guard As New Timer With {.Interval = 10000}
                   AddHandler guard.Tick, Sub()
                                              guard.Stop()
                                              If s.Visible Then forced = True : s.Close()
                                          End Sub
                   guard.Start()
                   Return True
               End Function)
        Assert.False(forced, "the splash did not close itself")
        Assert.Equal(GARVONO.My.MyProject.Application.Info.Title, s.LblTitle.Text)
        Assert.Equal("Version " & VerStr, s.LblVersion.Text)
    End Sub

    <Fact>
    Public Sub InfoMenuShowsVersionAndCallsHelp()
        Dim f = Behind.Start()
        Dim about As frmAbout = Nothing
        Ui.Run(Sub()
                   ' About must be visible right after the menu click. Pressing OK then has to
                   ' hide it, which the check below confirms.
                   f.Mnu_Info_Ver_Click(f.Mnu_Info_Ver, EventArgs.Empty)
                   about = GARVONO.My.MyProject.Forms.frmAbout
                   Assert.True(about.Visible)
                   about.CmdOK.PerformClick()
                   ' Help is only called; the test needs just that it raises nothing.
                   f.Mnu_Info_Help_Click(f.Mnu_Info_Help, EventArgs.Empty)
               End Sub)
        Assert.Equal("About " & GARVONO.My.MyProject.Application.Info.Title, about.Text)
        Assert.Equal("Version " & VerStr, about.LblVersion.Text)
        Assert.False(about.Visible)
    End Sub

    ' ---- every form of 004 can be created (its .resx loads under Mono) ----

    <Fact>
    Public Sub EveryFormCanBeCreated()
        ' Every concrete Form subclass in the program assembly; there must be more than 30.
        Dim forms = GetType(MainForm).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Form)) AndAlso Not t.IsAbstract).ToList()
        Assert.True(forms.Count > 30)
        Ui.Run(Sub()
                   For Each t In forms
                       Try
                           ' Passing True to CreateInstance allows non-public constructors. Each
                           ' form is disposed at once, and a failure is rethrown with the form's
                           ' name and its inner exception.
                           CType(Activator.CreateInstance(t, True), Form).Dispose()
                       Catch ex As Exception
                           Throw New Exception(t.Name & ": " & If(ex.InnerException, ex).ToString())
                       End Try
                   Next
               End Sub)
    End Sub
End Class
