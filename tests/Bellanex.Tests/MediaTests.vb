Imports System.Net
Imports Bellanex

' YouTube tools, page images, picture viewer, search suggestions, sharing and the gallery, driven
' through the program's own forms. Outside hosts the code names (thumbnails, share sites, the
' default gallery page) go to the machine's proxy setting, pointed at a closed port of 127.0.0.1,
' or at the test's own server, which then answers for the video and search services' hosts. The
' engine's pages go direct (no proxy of the program's own is set), so they lie on 127.0.0.1.

Public Class MediaTests
    ''' <summary>
    ''' Holds every timer that OnForm creates during a test. Run disposes all of them in its
    ''' Finally, so a driver whose form never appeared stops polling once the body ends. xUnit
    ''' builds a new instance of the class for each test, so the list never carries timers over from
    ''' another test.
    ''' </summary>
    Private ReadOnly timers As New List(Of Timer)

    ''' <summary>Runs body on the UI thread behind a local proxy, and stops the dialog drivers after it.</summary>
    Private Sub Run(body As Action, Optional proxy As String = "http://127.0.0.1:9")
        ' The default proxy is process-wide. Saving it here lets the Finally put it back even when
        ' the body throws. Otherwise later tests would keep sending requests to the closed port or
        ' to this test's server.
        Dim saved As IWebProxy = WebRequest.DefaultWebProxy
        ' The proxy swap comes before Ui.Run, so every request the program makes inside the body
        ' sees it. Tests that pass server.Base make the local server answer for every proxied
        ' host.
        WebRequest.DefaultWebProxy = New WebProxy(proxy)
        Try
            Ui.Run(body, 90)
        Finally
            ' Also undoes any proxy the body itself set, such as the one the drop-down test swaps
            ' in partway through.
            WebRequest.DefaultWebProxy = saved
            ' Disposing stops any driver still polling. The list is not cleared, so it keeps
            ' growing only within the one test.
            For Each t As Timer In timers
                t.Dispose()
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Once a visible form of type T is ready, runs act on it once, from a timer, so that modal
    ''' dialogs can be filled and closed.
    ''' </summary>
    Private Sub OnForm(Of T As Form)(ready As Func(Of T, Boolean), act As Action(Of T))
        ' Polls every 50 ms instead of waiting on an event, because the form it waits for is
        ' usually opened modally by a click in the body.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' The ready predicate lets a driver wait until a form is filled,
                                ' not just shown; for example, the downloader driver waits for
                                ' quality entries. Hidden instances of T are skipped.
                                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso ready(x))
                                If f Is Nothing Then Return
                                ' Stops before act runs, because act often clicks buttons that
                                ' open further modal dialogs. Their message loop would fire Tick
                                ' again and run act a second time if the timer were still going.
                                tm.Stop()
                                act(f)
                            End Sub
        ' Registered so that Run disposes it, whether or not it ever fired.
        timers.Add(tm)
        tm.Start()
    End Sub

    ''' <summary>Chooses folder in the next folder dialog (Mono's dialog form, found by its type name).</summary>
    Private Sub ChooseFolder(folder As String)
        ' The type argument is plain Form because the dialog's class is matched only by its
        ' runtime name.
        OnForm(Of Form)(Function(f) f.GetType().Name = "DialogForm",
                        Sub(f)
                            ' The chosen path is written into the owner object behind the dialog
                            ' form, both reached through non-public instance fields. OK is then
                            ' pressed so the dialog closes as if the user had picked the folder.
                            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                            Dim owner As Object = f.GetType().GetField("owner", flags).GetValue(f)
                            owner.GetType().GetField("selectedPath", flags).SetValue(owner, folder)
                            ' First throws if no button reads "OK". The exception is raised inside
                            ' the timer tick, not in the test body.
                            f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                        End Sub)
    End Sub

    Private Shared Function NewFolder() As String
        ' The "N" format gives 32 hex digits with no hyphens, so each call makes a new, empty
        ' folder under the temp path. The later file listings then see only what the test saved.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bellanex-media-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Encodes a blank 4x4 bitmap in the given format. The bytes are served as a picture the
    ''' program can read back.
    ''' </summary>
    Private Shared Function Picture(format As Imaging.ImageFormat) As Byte()
        Using bmp As New Bitmap(4, 4), ms As New MemoryStream()
            bmp.Save(ms, format)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Percent-encodes for use inside a query. For example, "Tom &amp; Jerry #1" becomes
    ''' "Tom%20%26%20Jerry%20%231". It is applied twice to stream URLs, which sit inside an already
    ''' encoded map.
    ''' </summary>
    Private Shared Function Esc(s As String) As String
        Return Uri.EscapeDataString(s)
    End Function

    ''' <summary>A watch page and the video service's answer with a small 3gp and an HD mp4.</summary>
    Private Shared Function VideoServer() As TestServer
        ' Each stream entry is itself form-encoded, with url, type, itag, clen and fallback_host.
        ' The entries are joined with commas and the whole map is escaped again as one field of
        ' the answer.
        Dim server As New TestServer()
        server.Add("www.youtube.com/watch", "text/html", "<html><head><title>Clip page</title></head><body>video</body></html>")
        Dim formats As String() = {
            "url=" & Esc(server.Url("v/small.3gp?itag=17")) & "&type=video%2F3gpp&itag=17&clen=3000&fallback_host=a.example",
            "url=" & Esc(server.Url("v/big.mp4?itag=22")) & "&type=video%2Fmp4%3B+codecs%3D%22avc1%22&itag=22&clen=5242880&fallback_host=b.example"}
        ' The first test expects itag 17 with clen 3000 to be listed as "3gp, 176x144, 3KB", and
        ' itag 22 with clen 5242880 as "mp4, 1280x720 HD, 5MB". It also expects "My+Clip" to come
        ' out as the title "My Clip".
        server.Add("get_video_info", "text/plain", "status=ok&title=My+Clip&length_seconds=125&url_encoded_fmt_stream_map=" & Esc(String.Join(",", formats)))
        ' The engine stand-in plays no video and hands video types to the download dialog, so the
        ' stream the player opens is served as a page.
        server.Add("v/small.3gp", "text/html", "3gp-bytes")
        ' Only the address of this stream is checked when it is handed on; the download test
        ' fetches the small stream instead.
        server.Add("v/big.mp4", "video/mp4", "mp4-bytes")
        Return server
    End Function

    <Fact>
    Public Sub WatchPageOffersTheDownloaderThatHandsOnTheQualityChosen()
        Using server As TestServer = VideoServer()
            Run(Sub()
                    Dim main = Program.Start()
                    ' The watch address lies on the local server, but its path starts with the
                    ' video host's name, so the page is served by the same server that answers the
                    ' look-up.
                    Program.Go(main.getCurrentBrowser(), server.Url("www.youtube.com/watch?v=abc"))
                    ' Each tab page's Tag carries the browser form shown in it, which owns the
                    ' downloader button.
                    Dim tab = DirectCast(main.tcCenter200.SelectedTab.Tag, frmBrowser)
                    ' The button reads "!" once the page is recognised as a watch page.
                    Assert.Equal("!", tab.btnYoutubeDownloader.Text)

                    ' The drivers store what they see in these captured variables. The assertions
                    ' can then run after the modal dialogs have closed, back in the body.
                    Dim shown As String() = Nothing, title As String = Nothing, handed As String = Nothing, pasted As String = Nothing
                    ' Waiting for quality entries means the first look-up has finished before
                    ' anything is read or pasted.
                    OnForm(Of frmYoutubeDownloader)(Function(f) f.cboQuality.Items.Count > 0,
                                                    Sub(f)
                                                        shown = f.cboQuality.Items.Cast(Of String)().ToArray()
                                                        title = f.lblTitle.Text
                                                        ' Paste takes the next link after a look-up too.
                                                        Clipboard.SetText(server.Url("www.youtube.com/watch?v=def"))
                                                        f.btnPaste.PerformClick()
                                                        pasted = f.txtUrlToDownload.Text
                                                        ' Waits until the URL box is enabled again, so the
                                                        ' quality choice and the Download click happen only
                                                        ' after the pasted link's look-up.
                                                        Ui.WaitFor(Function() f.txtUrlToDownload.Enabled)
                                                        ' Index 1 is the second listed stream, the HD mp4.
                                                        ' That is why the handed address is big.mp4 and the
                                                        ' name ends in ".mp4".
                                                        f.cboQuality.SelectedIndex = 1
                                                        f.btnDownload.PerformClick()
                                                    End Sub)
                    ' Registered before the click, like the first driver. Both poll while the
                    ' downloader dialog is modal, and this one catches the download dialog that
                    ' Download opens.
                    OnForm(Of frmNdownload)(Function(f) True,
                                            Sub(f)
                                                handed = f.txtUrlToDownload.Text & " | " & f.txtDownloadName.Text
                                                f.btnClose.PerformClick()
                                            End Sub)
                    ' Opens the downloader modally. The drivers fill, chain and close the dialogs,
                    ' and the click returns after they have run.
                    tab.btnYoutubeDownloader.PerformClick()
                    Assert.Equal({"3gp, 176x144, 3KB", "mp4, 1280x720 HD, 5MB"}, shown)
                    Assert.Equal("My Clip", title)
                    Assert.Equal(server.Url("www.youtube.com/watch?v=def"), pasted)
                    ' The handed name is the looked-up title "My Clip" plus the chosen stream's
                    ' extension, joined here with " | " only to compare both values at once.
                    Assert.Equal(server.Url("v/big.mp4?itag=22") & " | My Clip.mp4", handed)
                End Sub, server.Base)
        End Using
    End Sub

    <Fact>
    Public Sub VideoMenuPlaysTheVideoAndDownloadsIt()
        Using server As TestServer = VideoServer()
            ' The folder is created before the program starts, so the settings can point at an
            ' existing directory.
            Dim folder As String = NewFolder()
            Run(Sub()
                    Dim main = Program.Start()
                    Dim settings As New XmlDocument()
                    settings.Load(Data.Sys("settings.xml"))
                    ' Writes the folder into the first attribute of the tenth child of the
                    ' settings root. The download below is expected to land in that folder, and
                    ' the file is saved before the download starts.
                    settings.DocumentElement.ChildNodes(9).Attributes(0).Value = folder
                    settings.Save(Data.Sys("settings.xml"))
                    Program.Go(main.getCurrentBrowser(), server.Url("www.youtube.com/watch?v=abc"))

                    main.VideoPlaybackToolStripMenuItem.PerformClick()
                    ' Single fails unless exactly one player window is open after the menu click.
                    Dim player As frmSourceUrl = Application.OpenForms.OfType(Of frmSourceUrl)().Single()
                    ' The player is given the first stream in the map, itag 17. Only the prefix is
                    ' compared, because the address may carry more after it.
                    Assert.StartsWith(server.Url("v/small.3gp?itag=17"), player.url)
                    Assert.True(Ui.WaitFor(Function() player.GeckoSource.Url.ToString().StartsWith(server.Url("v/small.3gp"))))

                    main.tsNavigatorDownloadTv.PerformClick()
                    Dim file As String = Path.Combine(folder, "My Clip.mp4")
                    ' 9 is the length of "3gp-bytes", so the wait ends only when the whole small
                    ' stream is on disk under the title-based name.
                    Assert.True(Ui.WaitFor(Function() IO.File.Exists(file) AndAlso New FileInfo(file).Length = 9), "The video was not downloaded.")
                    Assert.Equal("3gp-bytes", IO.File.ReadAllText(file))
                    ' An answer with no streams (a restricted video) opens and downloads nothing.
                    server.Add("get_video_info", "text/plain", "status=fail&reason=Restricted")
                    main.VideoPlaybackToolStripMenuItem.PerformClick()
                    main.tsNavigatorDownloadTv.PerformClick()
                    ' Still only the player from the first click is open.
                    Assert.Single(Application.OpenForms.OfType(Of frmSourceUrl)())
                End Sub, server.Base)
        End Using
    End Sub

    <Fact>
    Public Sub TheDownloadsButtonFollowsTheRunningVideoDownload()
        ' Port 0 lets the system pick a free port. The listener is started but never accepts or
        ' answers, so a download from it stays busy for the rest of the test.
        Dim silent As New Net.Sockets.TcpListener(IPAddress.Loopback, 0) ' takes the connection and never answers
        silent.Start()
        Using server As TestServer = VideoServer()
            ' The map holds one entry whose URL points at the silent listener, escaped twice like
            ' the entries in VideoServer. It has no type or clen, and the title comes out as "Long
            ' Clip".
            server.Add("get_video_info", "text/plain", "status=ok&title=Long+Clip&url_encoded_fmt_stream_map=" & Esc("url=" & Esc("http://" & silent.LocalEndpoint.ToString() & "/long.mp4") & "&itag=22&fallback_host=c.example"))
            Run(Sub()
                    Dim main = Program.Start()
                    Program.Go(main.getCurrentBrowser(), server.Url("www.youtube.com/watch?v=abc"))
                    main.tsNavigatorDownloadTv.PerformClick()
                    ' The project's default instance of the download form is the one the toolbar
                    ' button opens, so it can be watched without searching the open forms.
                    Dim video As frmDownload = Bellanex.My.MyProject.Forms.frmDownload
                    Assert.True(Ui.WaitFor(Function() video.Visible AndAlso video.downloader.IsBusy))
                    ' It toggles the video's window (no window manager under Xvfb minimizes it) instead of
                    ' opening the history, and shows the download's progress as its tooltip.
                    main.tsNavigatorDownloadHistory.PerformClick()
                    ' Two clicks leave the window as it was, so the assertions after them do not
                    ' depend on its state.
                    main.tsNavigatorDownloadHistory.PerformClick()
                    Assert.Equal(video.lblFileProgressDetails.Text, main.tsNavigatorDownloadHistory.ToolTipText)
                    Assert.Empty(Application.OpenForms.OfType(Of frmDLHistory)())
                End Sub, server.Base)
        End Using
        ' Stopped only after the server has been disposed, so the pending download has nothing
        ' left to reach.
        silent.Stop()
    End Sub

    <Fact>
    Public Sub Mp3ConverterTakesTheVideoAndReportsAFailedConversion()
        Using server As TestServer = VideoServer()
            Run(Sub()
                    Dim main = Program.Start()
                    ' The list parameter shows that the whole address, query included, is passed
                    ' to the converter unchanged.
                    Program.Go(main.getCurrentBrowser(), server.Url("www.youtube.com/watch?v=abc&list=xyz"))
                    main.DescargarAudioToolStripMenuItem.PerformClick()
                    Dim mp3 As frmConvertoToMP3 = Application.OpenForms.OfType(Of frmConvertoToMP3)().Single()
                    Assert.Equal(server.Url("www.youtube.com/watch?v=abc&list=xyz"), mp3.txtConfirmURL.Text)
                    ' The thumbnail address is built from the video id "abc" alone. Its host goes
                    ' to the closed proxy port, so only the address is checked, not the picture.
                    Assert.Equal("http://i.ytimg.com/vi/abc/mqdefault.jpg", mp3.pbURL.ImageLocation)
                    ' The converter's page never loads here (WebBrowser has no engine under Mono), so
                    ' Convert is enabled as its DocumentCompleted would; the submit then fails.
                    mp3.btnConvert.Enabled = True
                    ' Answers each message box with OK and records its text, so the failure report
                    ' can be asserted instead of blocking the thread.
                    Using boxes = AnswerMessageBoxes("OK")
                        mp3.btnConvert.PerformClick()
                        Assert.True(Ui.WaitFor(Function() boxes.Messages.Count > 0))
                        Assert.Equal({"Video conversion failure"}, boxes.Messages)
                    End Using
                    ' After the failed conversion, Convert is switched off again.
                    Assert.False(mp3.btnConvert.Enabled)
                End Sub, server.Base)
        End Using
    End Sub

    <Fact>
    Public Sub PageImagesAreListedFilteredAndAllOrTheCheckedOnesSaved()
        Using server As New TestServer()
            ' The four images differ in kind: an absolute path, a relative path, an address the
            ' server does not serve, and an SVG. The test expects the SVG to be left out and the
            ' other three to be listed.
            server.Add("pics", "text/html", "<html><head><title>Pictures</title></head><body><img src=""/img/a.png""><img src=""img/b.jpg""><img src=""/img/gone.gif""><img src=""/img/d.svg""></body></html>")
            server.Add("img/a.png", "image/png", Picture(Imaging.ImageFormat.Png))
            server.Add("img/b.jpg", "image/jpeg", Picture(Imaging.ImageFormat.Jpeg))
            Dim all As String = NewFolder(), chosen As String = NewFolder()
            ' Sorted file names, so the comparisons do not depend on the order in which the files
            ' were written.
            Dim files = Function(folder As String) Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray()
            Run(Sub()
                    Dim main = Program.Start()
                    Program.Go(main.getCurrentBrowser(), server.Url("pics"))
                    Dim listed As String() = Nothing
                    ' "No" declines the open-folder question asked after each save. Both questions
                    ' are checked at the end.
                    Using boxes = AnswerMessageBoxes("No")
                        ' "Select all" is checked from the start: every listed picture is saved, one
                        ' that cannot be read is passed over.
                        OnForm(Of frmImagesListView)(Function(f) True,
                                                     Sub(f)
                                                         listed = f.lb1.Items.Cast(Of String)().ToArray()
                                                         ' The folder driver is registered before Download is
                                                         ' clicked, so it is polling when the folder dialog
                                                         ' opens from inside this driver.
                                                         ChooseFolder(all)
                                                         f.btnDownload.PerformClick()
                                                     End Sub)
                        main.tsNavigatorImagesTv.PerformClick()
                        Assert.Equal({server.Url("img/a.png"), server.Url("img/b.jpg"), server.Url("img/gone.gif")}, listed)
                        ' Both readable pictures are saved as Image0.jpg and Image1.jpg by their
                        ' list position, whatever their original format. The missing gif produces
                        ' no file.
                        Assert.Equal({"Image0.jpg", "Image1.jpg"}, files(all))
                        ' With "Select all" cleared only the checked pictures are saved.
                        OnForm(Of frmImagesListView)(Function(f) True,
                                                     Sub(f)
                                                         f.btnPreview.PerformClick()
                                                         f.cbAll.Checked = False
                                                         f.lv1.Items(1).Checked = True
                                                         ' Items 1 and 2 are b.jpg and the missing gif. Only
                                                         ' Image1.jpg appears, so a name keeps the item's
                                                         ' position and the unreadable item is still skipped.
                                                         f.lv1.Items(2).Checked = True
                                                         ChooseFolder(chosen)
                                                         f.btnDownload.PerformClick()
                                                     End Sub)
                        main.tsNavigatorImagesTv.PerformClick()
                        Assert.Equal({"Image1.jpg"}, files(chosen))
                        Assert.Equal({"Do you want to open the donwload folder?", "Do you want to open the donwload folder?"}, boxes.Messages)
                    End Using
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub PictureViewerPagesThroughThePicturesAndOpensOne()
        Using server As New TestServer()
            Dim html As String = "<html><head><title>Album</title></head><body>"
            ' Picture i is i pixels wide and 3 high, so a picture box's image width tells which
            ' picture it shows.
            For i As Integer = 1 To 14
                html &= "<img src=""p" & i & ".png"">"
                Using bmp As New Bitmap(i, 3), ms As New MemoryStream()
                    bmp.Save(ms, Imaging.ImageFormat.Png)
                    server.Add("album/p" & i & ".png", "image/png", ms.ToArray())
                End Using
            Next
            ' The page path ends in a slash, so the relative sources resolve to album/p1.png
            ' through album/p14.png.
            server.Add("album/", "text/html", html & "</body></html>")
            Run(Sub()
                    Dim main = Program.Start()
                    ' Set before the tab is made, so the browser form created next can offer the
                    ' picture viewer.
                    Bellanex.My.MySettings.Default.pictureManager = True
                    main.addNewTab()
                    Program.Go(main.getCurrentBrowser(), server.Url("album/"))
                    Dim tab = DirectCast(main.tcCenter200.SelectedTab.Tag, frmBrowser)
                    tab.btnSearchImages.PerformClick()
                    Dim viewer As frmSearchImages = Application.OpenForms.OfType(Of frmSearchImages)().Single()
                    ' Reads the widths of the six picture boxes in order, which are the numbers of
                    ' the pictures they show.
                    Dim widths = Function() {viewer.pb1, viewer.pb2, viewer.pb3, viewer.pb4, viewer.pb5, viewer.pb6}.Select(Function(p) p.Image.Width).ToArray()
                    Assert.Equal({1, 2, 3, 4, 5, 6}, widths())
                    Assert.Equal("0-6 of 14", viewer.lblCount.Text)
                    viewer.btnFoward.PerformClick()
                    Assert.Equal({7, 8, 9, 10, 11, 12}, widths())
                    Assert.Equal("6-12 of 14", viewer.lblCount.Text)
                    ' The last page, not full, shows the last six; past it the page stays; back is the page before.
                    viewer.btnFoward.PerformClick()
                    ' A third page would hold only 13 and 14, so it shows 9 through 14 to fill all
                    ' six boxes.
                    Assert.Equal({9, 10, 11, 12, 13, 14}, widths())
                    viewer.btnFoward.PerformClick()
                    Assert.Equal({9, 10, 11, 12, 13, 14}, widths())
                    ' Another forward keeps the pictures and reports the range "12-18 of 14". Back
                    ' then returns to the 6-12 page, not to the shifted 9-14 view.
                    Assert.Equal("12-18 of 14", viewer.lblCount.Text)
                    viewer.btnBackward.PerformClick()
                    Assert.Equal({7, 8, 9, 10, 11, 12}, widths())
                    Assert.Equal("6-12 of 14", viewer.lblCount.Text)

                    Dim zoomed As Integer = 0
                    OnForm(Of frmPictureBox)(Function(f) True, Sub(f)
                                                                   zoomed = f.pb1.Image.Width
                                                                   f.btnClose.PerformClick()
                                                               End Sub)
                    ' Calls the protected OnMouseDown with a left button, a click count of 2 and a
                    ' point of (5,5). It acts on the sixth box, which at this point shows picture
                    ' 12.
                    GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                        Invoke(viewer.pb6, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
                    ' The enlarged view opened from the sixth box holds the 12-pixel-wide picture,
                    ' which shows it opened the picture on display, not the sixth overall.
                    Assert.Equal(12, zoomed)
                End Sub)
        End Using
    End Sub

    ''' <summary>A search service answering two pages for any query, and the two pages.</summary>
    Private Shared Function SearchServer() As TestServer
        Dim server As New TestServer()
        ' The answer is shaped as a web search reply with two results. One title contains "&amp;",
        ' which the suggestion list is expected to show as a plain "&".
        server.Add("ajax/services/search/web", "application/json",
                   "{""responseData"":{""results"":[{""titleNoFormatting"":""Kittens"",""url"":""" & server.Url("kittens") & """}," &
                   "{""titleNoFormatting"":""Cats &amp; more"",""url"":""" & server.Url("cats") & """}],""cursor"":{""pages"":[{""start"":""0""}]}},""responseStatus"":200}")
        server.Add("kittens", "text/html", "<html><head><title>Kittens</title></head><body>kittens</body></html>")
        server.Add("cats", "text/html", "<html><head><title>Cat page</title></head><body>cats</body></html>")
        Return server
    End Function

    ''' <summary>
    ''' Invokes a protected On* method found by name on the control's runtime type, so the program's
    ''' own handlers run as if real input had arrived.
    ''' </summary>
    Private Shared Sub Raise(control As Control, method As String, e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    <Fact>
    Public Sub AddressBoxSuggestsSearchResultsAndHistoryAndOpensOne()
        Using server As TestServer = SearchServer()
            Run(Sub()
                    Dim main = Program.Start()
                    ' Visiting the cat page first gives the history an entry, which the
                    ' suggestions list in their second group.
                    Program.Go(main.getCurrentBrowser(), server.Url("cats"))
                    Dim tab = DirectCast(main.tcCenter200.SelectedTab.Tag, frmBrowser)
                    tab.txtUrl.Text = "kit"
                    ' Raising the key-up, not just setting Text, is what starts the look-up for
                    ' "kit".
                    Raise(tab.txtUrl, "OnKeyUp", New KeyEventArgs(Keys.T))
                    Dim suggest As frmOnlineSearch = Bellanex.My.MyProject.Forms.frmOnlineSearch
                    ' Three items means both search results and the one history entry are listed.
                    ' Waiting until bw1 is idle keeps the list from changing while it is read.
                    Assert.True(Ui.WaitFor(Function() suggest.Visible AndAlso suggest.lv1.Items.Count = 3 AndAlso Not tab.bw1.IsBusy))
                    Assert.Equal({"Kittens", "Cats & more"}, suggest.lv1.Groups(0).Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                    Assert.Equal({"Cat page"}, suggest.lv1.Groups(1).Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                    suggest.lv1.Items(0).Selected = True
                    ' Enter on the selected first result opens its address in the current browser.
                    Raise(suggest.lv1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    Assert.True(Ui.WaitFor(Function() Program.Loaded(main.getCurrentBrowser()) AndAlso main.getCurrentBrowser().Url.ToString() = server.Url("kittens")))
                End Sub, server.Base)
        End Using
    End Sub

    <Fact>
    Public Sub UrlBarDropDownOpensAResultAndOffersTheEngineWhenTheSearchFails()
        Using server As TestServer = SearchServer()
            Run(Sub()
                    Dim main = Program.Start()
                    main.tsNavigatorCboBar.Text = "kit"
                    ' The search timer is started directly, not through typing, to begin the
                    ' drop-down's look-up for "kit".
                    main.tmSearch.Start()
                    Dim drop As cboLv = Nothing
                    Assert.True(Ui.WaitFor(Function()
                                               ' The drop-down is a cboLv control added to the main
                                               ' form, found anew on each poll until it is visible
                                               ' with both results.
                                               drop = main.Controls.OfType(Of cboLv)().SingleOrDefault()
                                               Return drop IsNot Nothing AndAlso drop.Visible AndAlso drop.lv1.Items.Count = 2
                                           End Function))
                    drop.lv1.Items(1).Selected = True
                    drop.OpenToolStripMenuItem.PerformClick()
                    Assert.True(Ui.WaitFor(Function() Program.Loaded(main.getCurrentBrowser()) AndAlso main.getCurrentBrowser().Url.ToString() = server.Url("cats")))

                    ' With the service out of reach the drop-down offers a search with the engine.
                    WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
                    main.tsNavigatorCboBar.Text = "dogs"
                    main.tmSearch.Start()
                    Assert.True(Ui.WaitFor(Function() drop.lv1.Items.Count = 1 AndAlso drop.lv1.Items(0).Text.StartsWith("Search 'dogs' With")))
                    ' Enter on it searches the words with the engine.
                    main.tsNavigatorSearchButton.ToolTipText = server.Url("cats?q=")
                    drop.lv1.Items(0).Selected = True
                    Raise(drop.lv1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().Url.ToString() = server.Url("cats?q=dogs")))
                End Sub, server.Base)
        End Using
    End Sub

    <Fact>
    Public Sub ShareOpensEachSitesShareAddressWithTitleAndUrlEscapedAndInATab()
        Using server As New TestServer()
            ' The escaped title shows that the share address carries the decoded text "Tom & Jerry
            ' #1".
            server.Add("show", "text/html", "<html><head><title>Tom &amp; Jerry #1</title></head><body>show</body></html>")
            Run(Sub()
                    Dim main = Program.Start()
                    ' The query holds "&" and "=", so each share address must escape the page
                    ' address to keep it as one parameter.
                    Dim page As String = server.Url("show?a=1&b=2")
                    Program.Go(main.getCurrentBrowser(), page)
                    Dim tab = DirectCast(main.tcCenter200.SelectedTab.Tag, frmBrowser)
                    Dim t As String = Esc("Tom & Jerry #1"), u As String = Esc(page)
                    Dim expected As String() = {
                        "https://twitter.com/intent/tweet?text=" & t & " " & u & " via @exampleshare",
                        "https://www.facebook.com/sharer/sharer.php?u=" & u & "#sthash.u7LjGA4u.gbpl&t=" & t,
                        "https://accounts.google.com/ServiceLogin?service=oz&passive=1209600&continue=https://plus.google.com/share?url=" & u & "&gpsrc=gplp0&btmpl=popup#identifier",
                        "https://www.tumblr.com/widgets/share/tool/preview?shareSource=legacy&canonicalUrl=&url=127.0.0.1&posttype=link&title=" & t & "&caption=" & u & "&content=" & u,
                        "https://mail.google.com/mail/u/0/?view=cm&fs=1&to&su=" & t & "&body=" & u & "&ui=2&tf=1&shva=1",
                        "https://www.pinterest.com/join/?next=/pin/create/bookmarklet/?url=" & u & "&title=" & t & "&media=" & u,
                        "http://reddit.com/submit?url=" & u}
                    ' The tab count before sharing is taken, so exactly one new tab can be checked
                    ' for at the end.
                    Dim opened As New List(Of String), tabs As Integer = main.tcCenter200.TabCount
                    Dim sites As String() = {"pbTwitter", "pbFacebook", "pbGooglePlus", "pbTurl", "pbGmail", "pbPinterest", "pbReddit"}
                    For Each site As String In sites
                        ' Both drivers are registered before the share click. The first clicks
                        ' this site's picture box, found by name anywhere in the dialog. The
                        ' second records the address the pop-up was given.
                        OnForm(Of frmShareOnline)(Function(f) True, Sub(f) Raise(f.Controls.Find(site, True).Single(), "OnClick", EventArgs.Empty))
                        OnForm(Of frmLoadPopUp)(Function(p) True,
                                                Sub(p)
                                                    opened.Add(p.url)
                                                    ' Every pop-up except the last is closed. The last
                                                    ' is moved into a tab, which the tab-count and
                                                    ' tab-address checks below look for.
                                                    If site = sites.Last() Then p.btnShowInTab.PerformClick() Else p.Close()
                                                End Sub)
                        tab.btnShare.PerformClick()
                    Next
                    Assert.Equal(expected, opened)
                    Assert.Equal(tabs + 1, main.tcCenter200.TabCount)
                    ' Compares AbsoluteUri with the expected string, so the engine's form of the
                    ' address must match the escaped text exactly.
                    Assert.True(Ui.WaitFor(Function() main.tcCenter200.TabPages.Cast(Of TabPage)().Any(
                        Function(p) p.Controls.Count > 0 AndAlso CType(p.Controls(0), Gecko.GeckoWebBrowser).Url.AbsoluteUri = expected.Last())))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GalleryPreviewsVisitedAndBookmarkedSitesAndOpensNextAndDeletesThem()
        Using server As New TestServer()
            For Each name As String In {"a", "b", "c"}
                server.Add(name, "text/html", "<html><head><title>Site " & name & "</title></head><body>" & name & "</body></html>")
            Next
            Run(Sub()
                    Dim main = Program.Start()
                    Program.Go(main.getCurrentBrowser(), server.Url("a"))
                    Program.Go(main.getCurrentBrowser(), server.Url("b"))
                    ' The same bookmark is added twice, so deleting it later must clear both
                    ' entries.
                    main.addFavorit(server.Url("c"), "Site c", "")
                    main.addFavorit(server.Url("c"), "Site c", "")
                    main.tsbtnGallery.PerformClick()
                    main.tsbtnGallery.PerformClick()
                    ' Three clicks; the check that follows expects no duplicate entries in the
                    ' visited list after them.
                    main.tsbtnGallery.PerformClick()
                    Dim texts = Function(lv As ListView) lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                    Assert.Equal(texts(main.lv4).Distinct(), texts(main.lv4))
                    Assert.Contains(server.Url("a"), texts(main.lv4))
                    Assert.Contains(server.Url("b"), texts(main.lv5))
                    Assert.Contains(server.Url("c"), texts(main.lv6))
                    ' Waits until a browser has finished loading and shows exactly the given
                    ' address.
                    Dim shows = Function(b As Gecko.GeckoWebBrowser, url As String) Ui.WaitFor(Function() Program.Loaded(b) AndAlso b.Url.ToString() = url)
                    Dim preview = Function(p As Panel) p.Controls.OfType(Of Gecko.GeckoWebBrowser)().Single()

                    ' Next: the most visited preview moves on through the list.
                    Dim most As Gecko.GeckoWebBrowser = preview(main.pnInside4)
                    Assert.True(Ui.WaitFor(Function() Program.Loaded(most)))
                    Dim first As String = most.Url.ToString()
                    ' Next changes the preview's address, and the wait requires the new page to
                    ' have finished loading.
                    main.btnShowMostV.PerformClick()
                    Assert.True(Ui.WaitFor(Function() Program.Loaded(most) AndAlso most.Url.ToString() <> first))
                    Dim shown As String = most.Url.ToString()

                    ' Open: in the current tab, and in the bigger window (a bookmark never visited,
                    ' so without an icon).
                    Raise(main.lbl4, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(main.lbl4.Links(0)))
                    Assert.True(shows(main.getCurrentBrowser(), shown))
                    Dim bookmark As Gecko.GeckoWebBrowser = preview(main.pnInside6)
                    Assert.True(Ui.WaitFor(Function() Program.Loaded(bookmark)))
                    main.btnOpenNew6.PerformClick()
                    Dim big As frmYoutube = Application.OpenForms.OfType(Of frmYoutube)().Single()
                    ' The larger window opens the bookmark preview's address.
                    Assert.True(shows(big.gwb1, bookmark.Url.ToString()))
                    big.btnDownload.PerformClick()
                    ' After Download in the larger window, the main form's first split panel is
                    ' expanded.
                    Assert.False(main.scBellanexBrowser.Panel1Collapsed)

                    ' Delete: the selected site leaves the list and the history file.
                    main.lv4.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = server.Url("a")).Selected = True
                    ' The list tab is selected before Delete is clicked, and the selected visited
                    ' entry is then removed.
                    main.tcShowGallery.SelectedTab = main.tpList
                    main.btnDelete4.PerformClick()
                    Assert.DoesNotContain(server.Url("a"), texts(main.lv4))
                    Assert.DoesNotContain(server.Url("a"), IO.File.ReadAllText(Data.Sys("history.xml")))
                    ' First, because the bookmark was added twice. The assertions after "Yes"
                    ' expect every entry with that address to be gone from both the list and
                    ' favorits.xml.
                    main.lv6.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = server.Url("c")).Selected = True
                    Using boxes = AnswerMessageBoxes("Yes")
                        main.btnDelete6.PerformClick()
                    End Using
                    Assert.DoesNotContain(server.Url("c"), texts(main.lv6))
                    Assert.DoesNotContain(server.Url("c"), IO.File.ReadAllText(Data.Sys("favorits.xml")))
                End Sub)
        End Using
    End Sub
End Class
