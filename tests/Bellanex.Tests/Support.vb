Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices

' Test helpers: a UI thread per test, a fresh data folder, the program's own start, a local web server.

Friend Module Ui
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    Private ReadOnly errors As New List(Of String)
    Private watchdog As System.Windows.Forms.Timer
    Private uiFailure As String
    ''' <summary>Set by a test that answers the program's error message itself (the watchdog leaves it); each Run clears it.</summary>
    Public AnswersErrors As Boolean

    ''' <summary>Starts the UI thread that runs the queued test bodies.</summary>
    Private Function NewUiThread() As Thread
        Dim t As New Thread(Sub()
                                  Try
                                      SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                      ' The program reports an error in its modal frmExceptionMsg: the watchdog closes it
                                      ' and the test fails with the message instead of hanging.
                                      watchdog = New System.Windows.Forms.Timer() With {.Interval = 200}
                                      ' Mono runs timers inside GetMessage, so a dialog that a test's timer closed ends its
                                      ' modal loop only at the next message: the watchdog posts one on every tick.
                                      Dim pump As New Control()
                                      pump.CreateControl()
                                      AddHandler watchdog.Tick, Sub()
                                                                    pump.BeginInvoke(New MethodInvoker(Sub()
                                                                                                       End Sub))
                                                                    Dim shown = Application.OpenForms.OfType(Of Bellanex.frmExceptionMsg)().Where(Function(x) Not AnswersErrors).ToList()
                                                                    For Each f As Bellanex.frmExceptionMsg In shown
                                                                        errors.Add(Bellanex.My.MySettings.Default.ErrorEvent_Log)
                                                                        f.DialogResult = DialogResult.Cancel
                                                                    Next
                                                                    ' The step that failed may have left a dialog waiting for it.
                                                                    If shown.Count > 0 Then
                                                                        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                                                            f.Close()
                                                                        Next
                                                                    End If
                                                                End Sub
                                      watchdog.Start()
                                      For Each a As Action In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  Catch ex As Exception
                                      uiFailure = ex.ToString()
                                      Throw
                                  End Try
                              End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs body on the one UI thread of the test run, as the program's code runs on its UI thread
    ''' (Mono posts WinForms callbacks only to the first UI thread of a process).
    ''' </summary>
    Sub Run(body As Action, Optional seconds As Integer = 180)
        If uiThread Is Nothing Then
            AddHandler AppDomain.CurrentDomain.UnhandledException, Sub(o, e) uiFailure = e.ExceptionObject.ToString()
            uiThread = NewUiThread()
        End If
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     errors.Clear()
                     AnswersErrors = False
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         CloseForms()
                         If err Is Nothing AndAlso errors.Count > 0 Then err = New Exception("The program reported: " & String.Join(" | ", errors))
                         done.Set()
                     End Try
                 End Sub)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until done.Wait(500)
            If Not uiThread.IsAlive Then Throw New Exception("The UI thread ended: " & uiFailure)
            If Now > until Then Throw New TimeoutException("The UI thread did not end.")
        Loop
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Disposes every form the test left, default instances included.</summary>
    Private Sub CloseForms()
        Application.DoEvents()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Dim forms As Object = Bellanex.My.MyProject.Forms
        For Each field As FieldInfo In forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            Dim f As Form = TryCast(field.GetValue(forms), Form)
            If f IsNot Nothing Then
                f.Dispose()
                field.SetValue(forms, Nothing)
            End If
        Next
    End Sub

    ''' <summary>Pumps the thread's messages until cond holds; False after the timeout.</summary>
    Function WaitFor(cond As Func(Of Boolean), Optional seconds As Double = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until cond()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Answers every message box that shows while the watch lives by clicking the button with the
    ''' given text ("OK", "Yes", "No" ...), and keeps the messages of the boxes it answered; a box
    ''' without that button is left to another watch (two watches tick in either order).
    ''' </summary>
    Function AnswerMessageBoxes(button As String) As MessageBoxWatch
        Return New MessageBoxWatch(button)
    End Function

    ''' <summary>Lets pending messages and timers run for a while.</summary>
    Sub Pump(seconds As Double)
        WaitFor(Function() False, seconds)
    End Sub
End Module

Friend Class MessageBoxWatch
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly timer As New System.Windows.Forms.Timer() With {.Interval = 50}

    Sub New(button As String)
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
                                       Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                       For Each b As Button In f.Controls.OfType(Of Button)()
                                           If Not b.Text.Replace("&", "").Equals(button, StringComparison.OrdinalIgnoreCase) Then Continue For
                                           Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                           b.PerformClick()
                                       Next
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

''' <summary>
''' While it lives, acts once on each visible form that fits (a modal dialog the code under test
''' shows) and keeps them. A step that throws closes its form, and Dispose throws it again.
''' </summary>
Friend NotInheritable Class Answer
    Implements IDisposable
    Public ReadOnly Seen As New List(Of Form)
    Private ReadOnly timer As New System.Windows.Forms.Timer() With {.Interval = 50}
    Private failure As Exception

    Sub New(fits As Func(Of Form, Boolean), act As Action(Of Form))
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not Seen.Contains(x) AndAlso fits(x)).ToList()
                                       Seen.Add(f)
                                       Try
                                           act(f)
                                       Catch ex As Exception
                                           failure = ex
                                           f.Close()
                                       End Try
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("Acting on a dialog failed.", failure)
    End Sub
End Class

Friend Module Data
    Private root As String

    ''' <summary>The program's data folder (Data\Sys, Data\Users ...).</summary>
    ReadOnly Property Folder As String
        Get
            Return Path.Combine(Bellanex.My.MyProject.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "Data")
        End Get
    End Property

    ReadOnly Property Sys(file As String) As String
        Get
            Return Path.Combine(Folder, "Sys", file)
        End Get
    End Property

    ''' <summary>Points the user's folders at a temp tree, empties the data folder and resets the settings.</summary>
    Sub Reset()
        If root Is Nothing Then
            root = Path.Combine(Path.GetTempPath(), "bellanex-tests-" & Guid.NewGuid().ToString("N"))
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(root, "config"))
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(root, "data"))
        End If
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Bellanex.My.MySettings.Default.Reset()
        ' The start-up update check asks this machine (a closed port), not the program's site.
        Bellanex.My.MySettings.Default.UpdateUrl = "http://127.0.0.1:9/update.xml"
    End Sub
End Module

Friend Module Program
    ''' <summary>Where the main window was asked to close (the program would have ended there).</summary>
    Public ReadOnly Closings As New List(Of String)

    ''' <summary>
    ''' Starts the program as its Main does (My.Application's OnStartup, then its main form) and
    ''' waits until the first tab has loaded its start page.
    ''' </summary>
    Function Start(Optional keepData As Boolean = False, Optional commandLine As String() = Nothing) As Bellanex.frmMain
        If Not keepData Then Data.Reset()
        Closings.Clear()
        Dim app As WindowsFormsApplicationBase = Bellanex.My.MyProject.Application
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' The program's command line, as Run hands it on (not the test host's).
        Dim line As New ObjectModel.ReadOnlyCollection(Of String)(If(commandLine, New String() {}))
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", flags).SetValue(app, line)
        Dim args As New StartupEventArgs(line)
        Assert.True(CBool(GetType(WindowsFormsApplicationBase).GetMethod("OnStartup", flags).Invoke(app, {args})))
        GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim main As Bellanex.frmMain = Bellanex.My.MyProject.Forms.frmMain
        ' The program exits from frmMain's FormClosing (Process.Kill): in the tests a close is recorded instead.
        RemoveHandler main.FormClosing, CType([Delegate].CreateDelegate(GetType(FormClosingEventHandler), main, "frmMain_FormClosing"), FormClosingEventHandler)
        AddHandler main.FormClosing, Sub(o, e)
                                         Closings.Add(Environment.StackTrace)
                                         e.Cancel = True
                                     End Sub
        main.Show()
        Assert.True(WaitFor(Function() main.tcCenter200.TabCount >= 2 AndAlso Loaded(main.getCurrentBrowser())), "The first tab did not load.")
        Return main
    End Function

    ''' <summary>The programs running with the given home (their environment names it).</summary>
    Function Programs(home As String) As List(Of Process)
        Return Process.GetProcesses().Where(Function(p)
                                                Try
                                                    Return IO.File.ReadAllText("/proc/" & p.Id & "/environ").Contains("XDG_CONFIG_HOME=" & home & "/config" & ControlChars.NullChar)
                                                Catch
                                                    Return False
                                                End Try
                                            End Function).ToList()
    End Function

    Function Loaded(b As Gecko.GeckoWebBrowser) As Boolean
        Return b IsNot Nothing AndAlso Not b.IsBusy AndAlso b.Document IsNot Nothing AndAlso Not b.Url.ToString().Equals("about:blank")
    End Function

    ''' <summary>Navigates b and waits for the page.</summary>
    Sub Go(b As Gecko.GeckoWebBrowser, url As String)
        Dim done As Boolean = False
        Dim h As EventHandler(Of Gecko.Events.GeckoDocumentCompletedEventArgs) = Sub(s, e) done = True
        AddHandler b.DocumentCompleted, h
        b.Navigate(url)
        Assert.True(WaitFor(Function() done), "No page from " & url)
        RemoveHandler b.DocumentCompleted, h
    End Sub
End Module

''' <summary>A web server (at Base, on 127.0.0.1) that answers the paths it was given.</summary>
Friend Class TestServer
    Implements IDisposable

    Private ReadOnly listener As New HttpListener()
    Private ReadOnly pages As New Dictionary(Of String, Tuple(Of String, Byte()))
    Public ReadOnly Base As String

    Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Base = "http://127.0.0.1:" & port & "/"
        ' Any host name on the port, so that a test can make it the proxy for an outside host.
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim t As New Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Sub Add(path As String, contentType As String, body As String)
        Add(path, contentType, Text.Encoding.UTF8.GetBytes(body))
    End Sub

    Sub Add(path As String, contentType As String, body As Byte())
        SyncLock pages
            pages("/" & path.TrimStart("/"c)) = Tuple.Create(contentType, body)
        End SyncLock
    End Sub

    Function Url(path As String) As String
        Return Base & path.TrimStart("/"c)
    End Function

    Private Sub Serve()
        Do
            Dim c As HttpListenerContext
            Try
                c = listener.GetContext()
            Catch
                Return ' stopped
            End Try
            Try
                Dim page As Tuple(Of String, Byte()) = Nothing
                SyncLock pages
                    pages.TryGetValue(c.Request.Url.AbsolutePath, page)
                End SyncLock
                If page Is Nothing Then
                    c.Response.StatusCode = 404
                    page = Tuple.Create("text/html", Text.Encoding.UTF8.GetBytes("<html><title>Not found</title></html>"))
                End If
                c.Response.ContentType = page.Item1
                c.Response.ContentLength64 = page.Item2.Length
                c.Response.OutputStream.Write(page.Item2, 0, page.Item2.Length)
                c.Response.Close()
            Catch
            End Try
        Loop
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
        listener.Close()
    End Sub
End Class
