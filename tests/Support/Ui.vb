Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test bodies on one UI thread with a message loop, and answers the modal dialogs and
''' message boxes that the program's own code opens while a body runs.
''' </summary>
Public Module Ui
    Private uiThread As Thread
    Private host As Form
    Private ReadOnly ready As New ManualResetEvent(False)

    ''' <summary>Texts of the message boxes answered during the last Run, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' Runs body on the UI thread. While it runs, each modal form that opens is handed to
    ''' onModal (return True once handled); a message box nobody handles is answered with its
    ''' first button, and its text is kept in Messages.
    ''' </summary>
    Public Sub Run(ByVal body As Action, Optional ByVal onModal As Func(Of Form, Boolean) = Nothing)
        StartThread()
        Dim failure As Exception = Nothing
        host.Invoke(New MethodInvoker(
            Sub()
                Messages.Clear()
                Dim handled As New HashSet(Of Form)
                Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler t.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If f Is host OrElse Not f.Visible OrElse Not f.Modal OrElse handled.Contains(f) OrElse Not IsShown(f) Then Continue For
                            If onModal IsNot Nothing AndAlso onModal(f) Then
                                handled.Add(f)
                            ElseIf IsMessageBox(f) Then
                                handled.Add(f)
                                Messages.Add(MessageText(f))
                                Press(f, Nothing)
                            End If
                        Next
                    End Sub
                t.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                Finally
                    t.Stop()
                    t.Dispose()
                End Try
            End Sub))
        If failure IsNot Nothing Then Throw New Exception("UI body failed: " & failure.Message, failure)
    End Sub

    ''' <summary>Lets queued window messages and timers run for the given time.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>True once the form's Load has run and Shown was raised (Mono keeps it in shown_raised).</summary>
    Public Function IsShown(ByVal f As Form) As Boolean
        Dim fi = GetType(Form).GetField("shown_raised", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return fi Is Nothing OrElse CBool(fi.GetValue(f))
    End Function

    ''' <summary>
    ''' Answers a file dialog as a user does: types path as the file name and presses Open/Save
    ''' (Mono's dialog form, CommonDialog.DialogForm, and its FileDialog's own controls).
    ''' </summary>
    Public Function AnswerFile(ByVal m As Form, ByVal path As String) As Boolean
        Dim fl = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim owner = m.GetType().GetField("owner", fl)
        If owner Is Nothing OrElse Not TypeOf owner.GetValue(m) Is FileDialog OrElse Not IsShown(m) Then Return False
        Dim d = CType(owner.GetValue(m), FileDialog)
        CType(GetType(FileDialog).GetField("fileNameComboBox", fl).GetValue(d), ComboBox).Text = path
        ' Pressed after this tick, so that a question the dialog asks (overwrite?) is answered too.
        m.BeginInvoke(New MethodInvoker(AddressOf CType(GetType(FileDialog).GetField("openSaveButton", fl).GetValue(d), Button).PerformClick))
        Return True
    End Function

    Public Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().FullName.Contains("MessageBox")
    End Function

    Public Function MessageText(ByVal f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>Clicks the button with the given text (the first button when Nothing).</summary>
    Public Sub Press(ByVal f As Form, ByVal text As String)
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso (text Is Nothing OrElse c.Text.Replace("&", "") = text) Then
                CType(c, Button).PerformClick()
                Return
            End If
        Next
        Throw New InvalidOperationException("no button " & text & " on " & f.GetType().Name)
    End Sub

    ''' <summary>Calls a method of obj by name, whatever its access.</summary>
    Public Function CallPrivate(ByVal obj As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf obj Is Type, CType(obj, Type), obj.GetType())
        Dim target As Object = If(TypeOf obj Is Type, Nothing, obj)
        Dim m = t.GetMethod(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Sets a field of obj by name, whatever its access.</summary>
    Public Sub SetPrivate(ByVal obj As Object, ByVal name As String, ByVal value As Object)
        obj.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(obj, value)
    End Sub

    Private Sub StartThread()
        If uiThread IsNot Nothing Then Return
        uiThread = New Thread(
            Sub()
                host = New Form With {.ShowInTaskbar = False, .Opacity = 0}
                Dim unused = host.Handle
                ready.Set()
                Application.Run()
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        If Not ready.WaitOne(30000) Then Throw New TimeoutException("the UI thread did not start (no display?)")
    End Sub
End Module
