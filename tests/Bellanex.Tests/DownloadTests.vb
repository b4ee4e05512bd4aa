Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

' Downloads as a user makes them: a link to a file in a page, the download dialog, the downloads
' tab with pause and resume, the download history from the main window.

Public Class DownloadTests

    ''' <summary>
    ''' Clicks a file link while a second tab is open, then checks four things. Exactly one dialog
    ''' opens. A pause holds the byte count. The resume sends exactly one Range request. The saved
    ''' file matches the served bytes exactly.
    ''' </summary>
    <Fact>
    Public Sub AFileLinkDownloadsThroughTheDialogWithPauseAndResume()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   ' 400000 bytes at 8192 per 10 ms is 49 chunks, so the transfer takes at least
                   ' 490 ms. That is long enough to pause it part-way.
                   Dim body(399999) As Byte
                   ' The fixed seed gives the same bytes on every run. Random content means a
                   ' resume from a wrong offset shows up as a mismatch in the final byte
                   ' comparison.
                   Call New Random(7).NextBytes(body)
                   ' Both servers are disposed when the block ends, even when an assertion fails,
                   ' so their listeners stop.
                   Using server As New TestServer(), file As New SlowFile("report.zip", body)
                       server.Add("files.html", "text/html", "<html><title>Files</title><body><a href=""" & file.Url & """>Get the report</a></body></html>")
                       main.addNewTab() ' a second tab: its download handler must not answer too
                       Program.Go(main.getCurrentBrowser(), server.Url("files.html"))
                       Dim tabForm = main.frmBrowsers()
                       Dim folder = NewFolder()
                       Dim dialogs As Integer = 0
                       ' The dialog is modal and blocks the test, so OnForm acts on it when it
                       ' shows. It checks the URL, points the download at a fresh folder and
                       ' starts it, which closes the dialog.
                       Using OnForm(Of Bellanex.frmNdownload)(Sub(f)
                                                                   dialogs += 1
                                                                   Assert.Equal(file.Url, f.txtUrlToDownload.Text)
                                                                   f.txtDefaultFolder.Text = folder
                                                                   f.txtDownloadName.Text = "report.zip"
                                                                   f.btnStart.PerformClick()
                                                               End Sub)
                           ClickLink(main.getCurrentBrowser(), "Get the report")
                           ' The counter is read again after the Using ends. A value of 1 there
                           ' proves the second tab's handler did not open a dialog of its own.
                           Assert.True(WaitFor(Function() dialogs > 0))
                       End Using
                       Assert.Equal(1, dialogs)
                       ' The main window must be enabled again once the dialog has gone.
                       Assert.True(main.Enabled)
                       ' The tab's downloads button shows the running download in a tab.
                       Dim running = tabForm.downloader
                       ' Waiting for bytes and for the button together avoids clicking before the
                       ' download has both started and been shown.
                       Assert.True(WaitFor(Function() running.BytesDownloaded > 0 AndAlso tabForm.btnDownload.Visible))
                       tabForm.btnDownload.PerformClick()
                       Dim downloads = main.tcCenter200.SelectedTab
                       Assert.Equal("bellanex:downloads", downloads.Text)
                       ' Single fails if the downloads tab holds no pause button or more than one.
                       Dim pause = DirectCast(downloads.Controls.Find("btnPause", True).Single(), Button)
                       Dim progress = downloads.Controls.Find("lblFileProgressDetails", True).Single()
                       ' The same button both pauses and resumes, as the second click below relies
                       ' on.
                       pause.PerformClick()
                       Assert.True(running.IsPaused)
                       Pump(0.3) ' the chunk on its way is still written
                       ' The count is taken only after the settle time, so the comparison below
                       ' sees no trailing write.
                       Dim kept = running.BytesDownloaded
                       Pump(0.5)
                       ' No bytes over a further 0.5 s means the pause really stopped the
                       ' transfer.
                       Assert.Equal(kept, running.BytesDownloaded)
                       ' The paused count must lie strictly inside 1..399999. Otherwise the pause
                       ' came before the first byte or after the end, and the resume would test
                       ' nothing.
                       Assert.InRange(kept, 1, body.Length - 1)
                       pause.PerformClick()
                       Assert.True(WaitFor(Function() progress.Text.StartsWith("Downloaded")))
                       ' Ranges counts requests with a Range header. 1 means the resume asked for
                       ' the rest from an offset rather than starting over, and it asked only
                       ' once.
                       Assert.Equal(1, file.Ranges)
                       ' The folder is new to this test, so the one file in it is the download.
                       Dim saved = Directory.GetFiles(folder).Single()
                       ' The saved name carries something before "_report.zip", so only its ending
                       ' is checked.
                       Assert.EndsWith("_report.zip", saved)
                       Assert.Equal(body, IO.File.ReadAllBytes(saved))
                       ' The downloads tab shows it with its buttons free to click.
                       BookmarkHistoryTests.Raise(tabForm.btnDownload, "OnClick", EventArgs.Empty)
                       Assert.Equal("bellanex:downloads", main.tcCenter200.SelectedTab.Text)
                       For Each b In {pause, main.tcCenter200.SelectedTab.Controls.Find("btnOpen", True).Single()}
                           ' A hit test at each button's centre must return the button itself, so
                           ' no other control lies on top of it and a click would reach it.
                           Assert.Same(b, b.Parent.GetChildAtPoint(New Point(b.Left + b.Width \ 2, b.Top + b.Height \ 2)))
                       Next
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' A 4 MB download keeps running while the window is docked. The container counts it in its
    ''' title, Clear Complete keeps it while paused, and closing the container with Yes stops it.
    ''' </summary>
    <Fact>
    Public Sub TheDownloadsWindowCountsItsDownloadsAndStopsTheRunningOneWhenClosed()
        Ui.Run(Sub()
                   Program.Start()
                   ' 4000000 zero bytes are 489 chunks, at least 4.89 s, so the download is still
                   ' running through every step below.
                   Dim body(3999999) As Byte
                   Using file As New SlowFile("big.zip", body)
                       ' The download form is built and shown directly, without going through the
                       ' dialog.
                       Dim f As New Bellanex.frmDownload With {.sourceURL = file.Url, .downloadName = "big.zip", .defaultFolder = NewFolder()}
                       f.Show()
                       Assert.True(WaitFor(Function() f.downloader.BytesDownloaded > 0))
                       f.btnDockDownload.PerformClick()
                       Dim box = Bellanex.My.MyProject.Forms.frmDownloadContainer
                       ' The second argument puts the actual title in the failure message.
                       Assert.True(WaitFor(Function() box.Text.EndsWith("(1)")), box.Text)
                       ' Paused, the download is not complete: Clear Complete keeps it.
                       f.btnPause.PerformClick()
                       ' IsPaused is awaited because the pause takes effect on the download's
                       ' side.
                       Assert.True(WaitFor(Function() f.downloader.IsPaused))
                       box.btnClearList.PerformClick()
                       ' The paused download's entry is still the only control in the left panel.
                       Assert.Equal(1, box.pnLeft.Controls.Count)
                       ' Yes to "cancel the download?" stops it and closes the window.
                       Using AnswerMessageBoxes("Yes")
                           box.Close()
                       End Using
                       ' The result is read only after IsBusy drops, so it is final.
                       Assert.True(WaitFor(Function() Not f.downloader.IsBusy))
                       Assert.Equal(Bellanex.FileDownloader.DownloadResult.Stopped, f.downloader.Result)
                       Assert.True(box.IsDisposed)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Three downloads appear in the history grouped by type, newest first. Switching to date or
    ''' type grouping reorders the groups, and every row's text must contrast with its background.
    ''' </summary>
    <Fact>
    Public Sub TheHistoryFromTheMainWindowListsTheDownloadUnderItsType()
        Ui.Run(Sub()
                   Application.EnableVisualStyles() ' as the program's Main does: the list then shows its groups
                   Dim main = Program.Start()
                   Using server As New TestServer()
                       ' The first call makes the folder, and the next two reuse it so all rows
                       ' share one folder path.
                       Dim folder = Download(server, "notes.txt")
                       Download(server, "report.zip", folder)
                       Download(server, "data.zip", folder)
                       Dim rows As New List(Of String), byDate As New List(Of String), byType As New List(Of String)
                       Dim readable As Boolean
                       Using OnForm(Of Bellanex.frmDLHistory)(Sub(f)
                                                                   For Each i As ListViewItem In f.lv1.Items
                                                                       ' Each row becomes
                                                                       ' "group|name|size|date|folder|host". Only the first
                                                                       ' ten characters of the date are kept, so the time
                                                                       ' of day is ignored.
                                                                       rows.Add(String.Join("|", i.Group.Header, i.Text, i.SubItems(1).Text, i.SubItems(2).Text.Substring(0, 10), i.SubItems(3).Text, i.SubItems(4).Text))
                                                                   Next
                                                                   ' Brightness runs from 0 to 1. Black text on white
                                                                   ' gives 1 and passes, while text closer than 0.5 to
                                                                   ' its background fails.
                                                                   readable = f.lv1.Items.Cast(Of ListViewItem).All(Function(i) Math.Abs(i.ForeColor.GetBrightness() - i.BackColor.GetBrightness()) > 0.5)
                                                                   ' Checking a radio button regroups the list at once,
                                                                   ' so the items are read right after each change.
                                                                   f.rbDate.Checked = True
                                                                   byDate.AddRange(f.lv1.Items.Cast(Of ListViewItem).Select(Function(i) i.Group.Header & "|" & i.Text))
                                                                   f.rbType.Checked = True
                                                                   byType.AddRange(f.lv1.Items.Cast(Of ListViewItem).Select(Function(i) i.Group.Header & "|" & i.Text))
                                                                   ' Closing the form inside the action lets the
                                                                   ' PerformClick that showed it return.
                                                                   f.Close()
                                                               End Sub)
                           main.tsNavigatorDownloadHistory.PerformClick()
                       End Using
                       Dim today = Date.Now.ToString("yyyy-MM-dd")
                       ' The order is the reverse of the download order. 5000 bytes / 1024 = 4.88,
                       ' shown as "4.9 KB". The host comes from the HostName that Download sets.
                       Assert.Equal({"ZIP|data.zip|4.9 KB|" & today & "|" & folder & "|127.0.0.1",
                                     "ZIP|report.zip|4.9 KB|" & today & "|" & folder & "|127.0.0.1",
                                     "OTHER|notes.txt|4.9 KB|" & today & "|" & folder & "|127.0.0.1"}, rows)
                       ' All three were made today, so grouping by date puts them under one group.
                       Assert.Equal({"TODAY|data.zip", "TODAY|report.zip", "TODAY|notes.txt"}, byDate)
                       Assert.Equal({"ZIP|data.zip", "ZIP|report.zip", "OTHER|notes.txt"}, byType)
                       Assert.True(readable, "The rows' text does not stand out from their background.")
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Deleting the selected history entry removes it from the list and from DLhistory.xml, but not
    ''' the downloaded file.
    ''' </summary>
    <Fact>
    Public Sub DeletingAnEntryRemovesItFromTheHistory()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Using server As New TestServer()
                       Dim folder = Download(server, "report.zip")
                       Download(server, "song.mp3", folder)
                       Dim left As New List(Of String)
                       Using OnForm(Of Bellanex.frmDLHistory)(Sub(f)
                                                                   ' Items(0) is the newest entry, song.mp3, given the
                                                                   ' newest-first order seen in the test above.
                                                                   f.lv1.Items(0).Selected = True
                                                                   f.BorrarEsteHistoricoToolStripMenuItem.PerformClick()
                                                                   left.AddRange(f.lv1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                                                   f.Close()
                                                               End Sub)
                           main.tsNavigatorDownloadHistory.PerformClick()
                       End Using
                       Assert.Equal({"report.zip"}, left)
                       Dim doc As New XmlDocument()
                       doc.Load(Data.Sys("DLhistory.xml"))
                       ' The XML holds one element per download, named by its Name attribute.
                       Assert.Equal({"report.zip"}, doc.DocumentElement.ChildNodes.Cast(Of XmlElement).Select(Function(x) x.GetAttribute("Name")))
                       ' Only the record goes; the file stays on disk.
                       Assert.True(File.Exists(Path.Combine(folder, "song.mp3")))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Clear List empties the list, but the saved history keeps an entry that belongs to another
    ''' user.
    ''' </summary>
    <Fact>
    Public Sub ClearListRemovesEveryRowOfTheUserAndOnlyThose()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Using server As New TestServer()
                       Dim folder = Download(server, "report.zip")
                       For Each name In {"song.mp3", "notes.txt", "data.zip"}
                           Download(server, name, folder)
                       Next
                       Dim doc As New XmlDocument()
                       doc.Load(Data.Sys("DLhistory.xml"))
                       ' The first entry is cloned and given another user's name, encoded as the
                       ' file stores names. It goes in second so it sits among this user's rows.
                       Dim other = DirectCast(doc.DocumentElement.FirstChild.CloneNode(True), XmlElement)
                       other.SetAttribute("UserName", BookmarkHistoryTests.Enc("bob"))
                       doc.DocumentElement.InsertAfter(other, doc.DocumentElement.FirstChild)
                       ' The file is saved before the history form opens, so the form loads the
                       ' extra entry.
                       doc.Save(Data.Sys("DLhistory.xml"))
                       ' -1 tells "the form never ran" apart from a real count of zero.
                       Dim left As Integer = -1
                       Using OnForm(Of Bellanex.frmDLHistory)(Sub(f)
                                                                   f.btnClearList.PerformClick()
                                                                   left = f.lv1.Items.Count
                                                                   f.Close()
                                                               End Sub)
                           main.tsNavigatorDownloadHistory.PerformClick()
                       End Using
                       Assert.Equal(0, left)
                       doc.Load(Data.Sys("DLhistory.xml"))
                       ' After clearing, the file holds exactly the other user's entry.
                       Assert.Equal({BookmarkHistoryTests.Enc("bob")}, doc.DocumentElement.ChildNodes.Cast(Of XmlElement).Select(Function(x) x.GetAttribute("UserName")))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The history's "open folder" and "go to web page" are tested through a fake xdg-open and
    ''' through the tab count and URL.
    ''' </summary>
    <Fact>
    Public Sub TheHistoryOpensTheFolderAndTheSiteOfADownload()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim bin = NewFolder(), opened = Path.Combine(bin, "opened.txt")
                   ' The script writes its first argument into opened.txt, so the test can read
                   ' which path was opened.
                   File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & "'" & vbLf)
                   ' The file must be executable to be run from PATH.
                   Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
                   Dim path0 = Environment.GetEnvironmentVariable("PATH")
                   ' The script's folder goes first in PATH (":" separates entries on Unix), so an
                   ' xdg-open looked up through PATH finds the script.
                   Environment.SetEnvironmentVariable("PATH", bin & ":" & path0)
                   Try
                       Using server As New TestServer()
                           Dim folder = Download(server, "report.zip")
                           Using OnForm(Of Bellanex.frmDLHistory)(Sub(f)
                                                                       f.lv1.Items(0).Selected = True
                                                                       f.OpenFolderToolStripMenuItem.PerformClick()
                                                                   End Sub)
                               main.tsNavigatorDownloadHistory.PerformClick()
                           End Using
                           ' The script runs in another process, so the test waits for its output
                           ' file to appear.
                           Assert.True(WaitFor(Function() File.Exists(opened)))
                           ' Trim drops the newline that echo adds.
                           Assert.Equal(folder, File.ReadAllText(opened).Trim())
                           Dim tabs = main.tcCenter200.TabCount
                           Using OnForm(Of Bellanex.frmDLHistory)(Sub(f)
                                                                       f.lv1.Items(0).Selected = True
                                                                       f.IrALaPaginaWebToolStripMenuItem.PerformClick()
                                                                   End Sub)
                               main.tsNavigatorDownloadHistory.PerformClick()
                           End Using
                           ' Going to the site opens one new tab.
                           Assert.Equal(tabs + 1, main.tcCenter200.TabCount)
                           ' The site is the download host's root, built from HostName with no
                           ' port.
                           Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = "http://127.0.0.1/"))
                       End Using
                   Finally
                       ' PATH is restored in Finally so later tests don't run the script.
                       Environment.SetEnvironmentVariable("PATH", path0)
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' A history entry whose link now answers 404 reopens a download form. The form reports the
    ''' failure, and the failure adds no history entry.
    ''' </summary>
    <Fact>
    Public Sub ADownloadThatAnswers404IsReportedAndNotListed()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Using server As New TestServer()
                       Dim folder = Download(server, "report.zip")
                       server.Add("report.zip", "text/html", "") ' replaced below by a missing file
                       Dim doc As New XmlDocument()
                       doc.Load(Data.Sys("DLhistory.xml"))
                       ' The entry's URL is pointed at a name never added to the server, so the
                       ' server has no such file.
                       DirectCast(doc.DocumentElement.FirstChild, XmlElement).SetAttribute("URL", server.Url("gone.zip"))
                       doc.Save(Data.Sys("DLhistory.xml"))
                       Using OnForm(Of Bellanex.frmDLHistory)(Sub(f)
                                                                   f.lv1.Items(0).Selected = True
                                                                   f.AbrirLinkDeDescargaToolStripMenuItem.PerformClick()
                                                               End Sub)
                           main.tsNavigatorDownloadHistory.PerformClick()
                       End Using
                       Assert.True(main.Enabled)
                       ' Download disposes its own form, so the one open frmDownload is the one
                       ' the menu item started.
                       Dim again = Application.OpenForms.OfType(Of Bellanex.frmDownload).Single()
                       Assert.True(WaitFor(Function() again.downloader.Result <> Bellanex.FileDownloader.DownloadResult.None))
                       ' The short pump lets the form handle the result before its label is read.
                       Pump(0.2)
                       Assert.Equal(Bellanex.FileDownloader.DownloadResult.Failed, again.downloader.Result)
                       Assert.StartsWith("Download failed", again.lblFileProgressDetails.Text)
                       Assert.Contains("404", again.lblFileProgressDetails.Text)
                       doc.Load(Data.Sys("DLhistory.xml"))
                       ' The file still holds only the first download's entry.
                       Assert.Equal(1, doc.DocumentElement.ChildNodes.Count)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Downloads name (5000 bytes from the server) into folder as the history's "Open download link"
    ''' does, with a frmDownload, and waits for its history entry.
    ''' </summary>
    Private Shared Function Download(server As TestServer, name As String, Optional folder As String = Nothing) As String
        ' Without a folder, the download gets a fresh one, which the caller gets back to reuse.
        If folder Is Nothing Then folder = NewFolder()
        server.Add(name, "application/octet-stream", New Byte(4999) {})
        Dim f As New Bellanex.frmDownload With {.sourceURL = server.Url(name), .defaultFolder = folder, .downloadName = name, .HostName = "127.0.0.1"}
        ' Starting the form's timer begins the download without showing the form.
        f.tmDownload.Start()
        ' The name is matched in quotes, as an attribute value, so an entry whose name merely
        ' contains it does not end the wait early.
        Assert.True(WaitFor(Function() File.Exists(Data.Sys("DLhistory.xml")) AndAlso File.ReadAllText(Data.Sys("DLhistory.xml")).Contains("""" & name & """")))
        ' The form is disposed only after its entry is written.
        f.Dispose()
        Return folder
    End Function

    ''' <summary>A folder of its own under the test's temp tree.</summary>
    Private Shared Function NewFolder() As String
        ' A GUID in "N" form makes each folder unique. Tests therefore never share files, and
        ' Directory.GetFiles(folder).Single() can rely on that.
        Dim f = Path.Combine(Path.GetTempPath(), "bellanex-dl-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(f)
        Return f
    End Function

    ''' <summary>Clicks the link whose text is given in the page the stand-in shows.</summary>
    Private Shared Sub ClickLink(b As Gecko.GeckoWebBrowser, text As String)
        Dim view = DirectCast(b.Controls(0), RichTextBox)
        ' The offset is one character into the link's text, so the point falls inside the link. If
        ' the text is absent, IndexOf gives -1 and the point lands on the first character.
        Dim at = view.GetPositionFromCharIndex(view.Text.IndexOf(text) + 1)
        ' The extra pixel offsets keep the point inside that character's box rather than on its
        ' edge.
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, at.X + 1, at.Y + 2, 0)
        For Each name In {"OnMouseDown", "OnMouseUp"}
            ' OnMouseDown and OnMouseUp are protected members of Control, so they are called
            ' through reflection. Down then up makes one click.
            GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(view, {args})
        Next
    End Sub

    ''' <summary>Acts on each form of type T once it shows (a modal dialog blocks the test's own code).</summary>
    Private Shared Function OnForm(Of T As Form)(act As Action(Of T)) As IDisposable
        Return New Answer(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)))
    End Function

    ''' <summary>Serves one file slowly (8 KB every 10 ms) and answers "Range: bytes=N-", so a download can be paused and resumed.</summary>
    Private Class SlowFile
        Implements IDisposable
        ''' <summary>
        ''' The listener serves on a free loopback port chosen in the constructor.
        ''' </summary>
        Private ReadOnly listener As New HttpListener()
        Private ReadOnly body As Byte()
        Public ReadOnly Url As String
        ''' <summary>
        ''' Ranges is incremented from pool threads, so it changes only through Interlocked.
        ''' </summary>
        Public Ranges As Integer

        Sub New(name As String, body As Byte())
            Me.body = body
            ' Port 0 lets the system pick a free port. The probe is stopped so the HttpListener
            ' can bind that port.
            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim base = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
            probe.Stop()
            Url = base & name
            listener.Prefixes.Add(base)
            listener.Start()
            ' The accept loop runs on its own background thread, so it does not keep the process
            ' alive. Each request goes to the thread pool so a resumed request is served while an
            ' older one is still writing.
            Dim t As New Thread(Sub()
                                    While listener.IsListening
                                        Try
                                            ' GetContext throws once the listener stops; the empty
                                            ' Catch lets the loop re-check IsListening and end.
                                            Dim c = listener.GetContext()
                                            ThreadPool.QueueUserWorkItem(Sub(s) Answer(c))
                                        Catch
                                        End Try
                                    End While
                                End Sub) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Answer(c As HttpListenerContext)
            Try
                Dim from = 0
                Dim range = c.Request.Headers("Range")
                If range IsNot Nothing Then
                    ' "bytes=N-" minus its six-character prefix and trailing dash leaves N; for
                    ' example, "bytes=163840-" gives 163840. Only an open-ended range is read.
                    from = CInt(range.Substring(6).TrimEnd("-"c))
                    Interlocked.Increment(Ranges)
                    c.Response.StatusCode = 206
                    ' For from = 163840 and 400000 bytes, this header reads "bytes
                    ' 163840-399999/400000".
                    c.Response.AddHeader("Content-Range", "bytes " & from & "-" & (body.Length - 1) & "/" & body.Length)
                End If
                c.Response.ContentType = "application/zip"
                ' The length is what remains: 400000 - 163840 = 236160.
                c.Response.ContentLength64 = body.Length - from
                ' Each step writes at most 8192 bytes, and the last chunk is cut to the bytes
                ' left.
                For i = from To body.Length - 1 Step 8192
                    c.Response.OutputStream.Write(body, i, Math.Min(8192, body.Length - i))
                    Thread.Sleep(10)
                Next
                c.Response.Close()
            Catch
                ' When a write fails, for example after the client drops the connection on pause,
                ' the response is aborted rather than closed.
                c.Response.Abort()
            End Try
        End Sub

        Sub Dispose() Implements IDisposable.Dispose
            listener.Stop() ' Mono's Close alone leaves IsListening True
            listener.Close()
        End Sub
    End Class
End Class
