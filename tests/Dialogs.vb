Imports System.Reflection

' Test helper: answers the program's modal dialogs from a WinForms timer, as a user would, while a
' job runs on the UI thread.
Module Dialogs

    'Mono's finalizers of WinForms controls crash once the X connection has closed, so the test
    'process leaves with the runner's exit code before they run.
    Private Declare Sub _exit Lib "libc" (code As Integer)

    Structure Answer
        Public FormType As String
        Public Act As Action(Of Form)
    End Structure

    Function Reply(Of T As Form)(act As Action(Of T)) As Answer
        Return New Answer With {.FormType = GetType(T).Name, .Act = Sub(f) act(DirectCast(f, T))}
    End Function

    'Clicks a message box's button.
    Function Press(button As String) As Answer
        Return New Answer With {.FormType = "MessageBoxForm", .Act = Sub(f) Click(f, button)}
    End Function

    'Types a full path into a file dialog and confirms it, or cancels the dialog for Nothing.
    Function PickFile(path As String) As Answer
        Return New Answer With {.FormType = "DialogForm", .Act =
            Sub(f)
                If path Is Nothing Then Click(f, "Cancel") : Return
                f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
            End Sub}
    End Function

    'Picks the stand-in SD card in the drive dialog.
    Function PickCard() As Answer
        Return Reply(Of SDDriveSelect)(
            Sub(f)
                f.driveselectComboBox.SelectedIndex = f.driveselectComboBox.FindString("/media/wiisd")
                f.OK_Button.PerformClick()
            End Sub)
    End Function

    Function LoginAs(user As String, pass As String) As Answer
        Return Reply(Of LoginScreen)(
            Sub(f)
                f.UsernameTextBox.Text = user
                f.PasswordTextBox.Text = pass
                f.loginButton.PerformClick()
                If f.Visible Then f.cancelButton.PerformClick()
            End Sub)
    End Function

    Function Upload(title As String, description As String) As Answer
        Return Reply(Of UploadSave)(
            Sub(f)
                f.titleTextBox.Text = title
                f.descTextBox.Text = description
                f.uploadButton.PerformClick()
                If f.Visible Then f.closeButton.PerformClick()
            End Sub)
    End Function

    Sub Click(f As Form, button As String)
        f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
    End Sub

    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Threading.Thread

    'Runs a test's body on the one thread that holds the program's forms (My.Forms keeps them per
    'thread), as the program has one UI thread; the test runner may change threads between tests.
    Sub OnUi(body As Action)
        If uiThread Is Nothing Then
            uiThread = New Threading.Thread(Sub()
                                                For Each item In work.GetConsumingEnumerable()
                                                    item()
                                                Next
                                            End Sub) With {.IsBackground = True}
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim finished As New Threading.ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     finished.Set()
                 End Sub)
        finished.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ReadOnly Property MainWindow As MainWin
        Get
            Return MyProject.Forms.MainWin
        End Get
    End Property

    Public Const Card As String = "/media/wiisd/private/wii/title/"

    'Starts the program once, as the user does: startup, definitions, and the card picked.
    Sub Started()
        Static done As Boolean
        If done Then Return
        done = True
        Answering(Sub() MyProject.Forms.startup.Show(), PickCard())
    End Sub

    'Lets the picture boxes finish loading, as the message loop does between a user's clicks.
    Sub Settle()
        Dim waited = Stopwatch.StartNew()
        While waited.ElapsedMilliseconds < 300
            Application.DoEvents()
        End While
    End Sub

    Sub SelectGame(name As String)
        Settle()
        Dim list = MyProject.Forms.MainWin.gameListBox
        list.SelectedIndex = -1
        list.SelectedIndex = list.Items.IndexOf(list.Items.Cast(Of String)().First(Function(row) row.EndsWith(" - " & name)))
    End Sub

    'Logs in as bob through the upload button and uploads the selected game's save.
    Function UploadSelected(title As String) As List(Of String)
        configs.saveKey = "0"
        Return Answering(Sub() MyProject.Forms.MainWin.uploadButton.PerformClick(), LoginAs("bob", "builder42"), Press("OK"),
                         Upload(title, "Uploaded by the tests"), Press("OK"))
    End Function

    'Runs the job with the given host names unknown to this machine, as when it is offline.
    Sub Offline(job As Action, ParamArray hosts() As String)
        Dim known = File.ReadAllLines("/etc/hosts")
        'Names already looked up and open connections are dropped, so each name is looked up again.
        Net.ServicePointManager.DnsRefreshTimeout = 0
        For Each host In hosts
            Net.ServicePointManager.FindServicePoint(New Uri("http://" & host)).CloseConnectionGroup("")
        Next
        Try
            File.WriteAllLines("/etc/hosts", known.Where(Function(line) Not hosts.Any(Function(host) line.EndsWith(" " & host))))
            job()
        Finally
            File.WriteAllLines("/etc/hosts", known)
        End Try
    End Sub

    'Runs the job while each modal dialog that it opens gets the next answer; returns what the
    'dialogs showed (a message box's text, else the caption). An unexpected dialog is noted and hidden.
    Function Answering(job As Action, ParamArray answers() As Answer) As List(Of String)
        Static closing As Boolean
        If Not closing Then
            closing = True
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() _exit(Environment.ExitCode)
        End If
        Dim said As New List(Of String)
        Dim pending As New Queue(Of Answer)(answers)
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                answered.RemoveAll(Function(f) Not f.Visible)
                For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not f.Modal OrElse Not f.Visible OrElse answered.Contains(f) OrElse TypeOf f Is downloadDef OrElse TypeOf f Is readDef Then Continue For
                    answered.Add(f)
                    Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    said.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                    If pending.Count > 0 AndAlso pending.Peek().FormType = f.GetType().Name Then
                        Dim act = pending.Dequeue().Act
                        f.BeginInvoke(Sub() act(f))
                    Else
                        said.Add("unexpected")
                        f.BeginInvoke(Sub() f.Hide())
                    End If
                Next
            End Sub
        timer.Start()
        Try
            job()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

End Module
