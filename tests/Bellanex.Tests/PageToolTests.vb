Imports System.Reflection
Imports Gecko
Imports Bellanex

' The page tools of a browser tab, each tried from the program's start against pages on 127.0.0.1.

Public Class PageToolTests
    ''' <summary>
    ''' Covers instance members of any visibility, so the helpers can reach private controls, fields
    ''' and handlers of the forms; static members are not included, which is why the download test
    ''' builds its own flags for a static event field.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    ''' <summary>
    ''' The page every test starts from: "apple" appears twice in the text, once in "An apple" and
    ''' once in "Another apple", and a third time only as a class attribute; two links point to
    ''' two.html, the second with target _blank so it opens as a pop-up; a picture links to
    ''' big.html. Several tests compare against this exact string or its length, so any edit here
    ''' changes their expected values.
    ''' </summary>
    Private Const Page As String = "<html><head><title>Tools</title></head><body><h1>Fruit</h1>" &
        "<p id=""p1"" class=""apple"">An apple and a pear.</p><p>Another apple.</p>" &
        "<a href=""two.html"">second page</a> <a href=""two.html"" target=""_blank"">pop page</a> " &
        "<a href=""big.html""><img src=""pic.png"" alt=""linked picture""></a></body></html>"

#Region "Helpers"
    ''' <summary>
    ''' Starts the program (with the user's settings, e.g. tab buttons turned on in the options)
    ''' and loads the test page (and its pieces) in the first tab.
    ''' </summary>
    Private Shared Function Open(server As TestServer, ByRef main As frmMain, Optional settings As Action(Of Bellanex.My.MySettings) = Nothing) As frmBrowser
        ' The pages are registered before the program starts, so the first load in the first tab
        ' finds them.
        server.Add("tools.html", "text/html", Page)
        server.Add("two.html", "text/html", "<html><head><title>Two</title></head><body><p>Page two</p></body></html>")
        server.Add("pic.png", "image/png", Png(Color.Red))
        ' The settings delegate runs after Data.Reset and before Program.Start, so its changes are
        ' in place when the program starts.
        Data.Reset()
        If settings IsNot Nothing Then settings(Bellanex.My.MySettings.Default)
        main = Program.Start(keepData:=True)
        ' The first tab loads the test page; the tab selected afterwards is the one handed back.
        Program.Go(main.getCurrentBrowser(), server.Url("tools.html"))
        Return Tab(main.tcCenter200.SelectedTab)
    End Function

    ''' <summary>The frmBrowser whose page a tab is (its handlers are wired to the tab's browser).</summary>
    Private Shared Function Tab(page As TabPage) As frmBrowser
        ' The browser is taken to be the tab page's first control, and the frmBrowser is found as
        ' the target of one of its DocumentCompleted handlers, read from the event's private
        ' backing field. With no handler the field is Nothing and the next line throws; with no
        ' frmBrowser target, First throws.
        Dim g = DirectCast(page.Controls(0), GeckoWebBrowser)
        Dim d = DirectCast(GetType(GeckoWebBrowser).GetField("DocumentCompletedEvent", Flags).GetValue(g), [Delegate])
        Return d.GetInvocationList().Select(Function(x) x.Target).OfType(Of frmBrowser)().First()
    End Function

    ''' <summary>
    ''' An 8 by 8 image filled with a single colour, so any pixel a test samples, such as (1, 1),
    ''' has that colour.
    ''' </summary>
    Private Shared Function Png(c As Color) As Byte()
        Using b As New Bitmap(8, 8), s As New IO.MemoryStream()
            Using g = Graphics.FromImage(b)
                g.Clear(c)
            End Using
            ' The PNG is written to the stream before ToArray copies its bytes out, and both are
            ' disposed once the array has been returned.
            b.Save(s, Imaging.ImageFormat.Png)
            Return s.ToArray()
        End Using
    End Function

    ''' <summary>A private member of the program's forms (a WithEvents control or a field).</summary>
    Private Shared Function Member(Of T)(o As Object, name As String) As T
        ' The property is tried first because a WithEvents control is exposed as a property over a
        ' private field. Only when no property exists is a field read. If neither exists, GetField
        ' returns Nothing and the call throws.
        Dim p = o.GetType().GetProperty(name, Flags)
        Return DirectCast(If(p IsNot Nothing, p.GetValue(o), o.GetType().GetField(name, Flags).GetValue(o)), T)
    End Function

    ''' <summary>Calls a private handler of a form as the UI would.</summary>
    Private Shared Sub Handler(o As Object, name As String, e As EventArgs)
        ' The form itself is passed as the sender, so the handler must accept an Object and this
        ' EventArgs type.
        o.GetType().GetMethod(name, Flags).Invoke(o, {o, e})
    End Sub

    Private Shared Sub Click(o As Object, name As String)
        ' The member must be a ToolStripMenuItem, otherwise the DirectCast in Member throws.
        Member(Of ToolStripMenuItem)(o, name).PerformClick()
    End Sub

    ''' <summary>A mouse action of the user on the given text of a page (its view is the browser's text box).</summary>
    Private Shared Sub Mouse(b As GeckoWebBrowser, text As String, action As String, Optional button As MouseButtons = MouseButtons.None)
        ' The browser's first control is the RichTextBox view. The point is taken at the character
        ' after the text's first letter, shifted by 1 and 3 pixels, so it lands inside the glyph.
        ' If the text is absent, IndexOf gives -1 and the point falls on character 0.
        Dim view = DirectCast(b.Controls(0), RichTextBox)
        Dim p = view.GetPositionFromCharIndex(view.Text.IndexOf(text) + 1)
        Dim e As New MouseEventArgs(button, 1, p.X + 1, p.Y + 3, 0)
        ' The protected OnMouseMove, OnMouseDown or OnMouseUp of Control is invoked, so the view
        ' raises its Mouse events as it would for a real pointer, with one click and no wheel
        ' delta.
        GetType(Control).GetMethod("OnMouse" & action, Flags).Invoke(view, {e})
    End Sub

    ''' <summary>
    ''' A move comes first so that handlers tracking the pointer see it over the text before the
    ''' press and release arrive.
    ''' </summary>
    Private Shared Sub ClickText(b As GeckoWebBrowser, text As String, button As MouseButtons)
        Mouse(b, text, "Move")
        Mouse(b, text, "Down", button)
        Mouse(b, text, "Up", button)
    End Sub

    ''' <summary>
    ''' Returns the first visible open form of that type, or Nothing when there is none, so callers
    ''' that use the result directly depend on the form already being shown.
    ''' </summary>
    Private Shared Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>Answers a file dialog (Open/Save) with the given path.</summary>
    Private Shared Sub FileDialog(f As Form, path As String, Optional type As Integer = 0)
        ' The window answered is the dialog's form; its private "owner" field leads back to the
        ' FileDialog, whose private combo boxes hold the file type and the file name.
        Dim dialog = f.GetType().GetField("owner", Flags).GetValue(f)
        ' type: the file type the user picks, 0 being the first of the dialog's filter.
        If type > 0 Then DirectCast(GetType(FileDialog).GetField("fileTypeComboBox", Flags).GetValue(dialog), ComboBox).SelectedIndex = type
        ' Once the name is set, the Save or Open button is clicked; First throws if the dialog has
        ' neither caption.
        DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dialog), ComboBox).Text = path
        f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
    End Sub

    Private Shared Function TempFile(extension As String) As String
        ' A Guid in "N" format (32 hex digits, no dashes) keeps every call's file name distinct
        ' within the temp folder.
        Return IO.Path.Combine(IO.Path.GetTempPath(), "bellanex-" & Guid.NewGuid().ToString("N") & extension)
    End Function

    Private Shared Function Titled(title As String) As Func(Of Form, Boolean)
        ' A predicate that matches a window by its caption, used to pick dialogs such as "Save As"
        ' or "Print".
        Return Function(f) f.Text = title
    End Function
#End Region

    <Fact>
    Public Sub ViewSourceShowsThePagesMarkup()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       ' Open also hands back the tab's frmBrowser; its viewSource item is clicked
                       ' first.
                       Dim tab = Open(server, main)
                       ' The tab's and the picture menu's View Source show it too when no icon is stored for the site.
                       IO.File.Delete(Data.Sys("urlIcon.xml"))
                       tab.viewSource.PerformClick()
                       ' The default instance is read, so both clicks are checked against the same
                       ' window.
                       Dim source = Bellanex.My.MyProject.Forms.frmSourceUrl
                       Assert.True(source.Visible)
                       ' The source window's browser is waited on until it holds the page's
                       ' address.
                       Assert.True(Ui.WaitFor(Function() source.GeckoSource.Url IsNot Nothing AndAlso source.GeckoSource.Url.ToString() = server.Url("tools.html")))
                       ' Hiding the window first means the next Visible check shows that the main
                       ' window's own item opened it again.
                       source.Hide()
                       main.viewSource.PerformClick()
                       Assert.True(source.Visible)
                       ' After the edit button is pressed, the text should still be the served
                       ' markup and the address unchanged.
                       main.tsNavigatorSourceEdit.PerformClick()
                       Assert.True(Ui.WaitFor(Function() source.GeckoSource.Controls(0).Text.Contains("<p id=""p1"" class=""apple"">An apple")))
                       Assert.Equal(server.Url("tools.html"), source.GeckoSource.Url.ToString())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub FindWordCountsAndMarksTheWordInTheText()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Open(server, main)
                       main.SearchWordToolStripMenuItem.PerformClick()
                       Dim find = Shown(Of frmFindWordOnBody)()
                       ' With Match case on, "Apple" finds nothing, since the page writes the word
                       ' only in lower case.
                       find.cb1.Checked = True
                       find.txtSearchWord.Text = "Apple"
                       find.btnSearch.PerformClick()
                       Assert.Equal("Found word: 0 times", find.lblFoundCount.Text)
                       ' Without "Match case" the word is found whatever its case.
                       find.cb1.Checked = False
                       find.txtSearchWord.Text = "Apple"
                       find.btnSearch.PerformClick()
                       ' Two matches: "An apple" and "Another apple". The class attribute value
                       ' "apple" is not counted.
                       Assert.Equal("Found word: 2 times", find.lblFoundCount.Text)
                       Dim body = main.getCurrentBrowser().Document.Body
                       ' The marking rewrites the body's inner markup; no nested body tag may
                       ' appear in it.
                       Assert.DoesNotContain("<body", body.InnerHtml)
                       ' The found word is wrapped in a yellow span inside the paragraph's own
                       ' text.
                       Assert.Contains("<p id=""p1"" class=""apple"">An <span style='background-color: rgb(255, 255, 0);'>apple</span> and", body.InnerHtml)
                       ' A word absent from the page resets the count to 0 after a search that
                       ' found matches.
                       find.txtSearchWord.Text = "nothing"
                       find.btnSearch.PerformClick()
                       Assert.Equal("Found word: 0 times", find.lblFoundCount.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ZoomInOutAndToAPercentage()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Open(server, main)
                       ' The view's font size stands in for the zoom level; each comparison allows
                       ' two decimal places.
                       Dim view = main.getCurrentBrowser().Controls(0)
                       Dim size = view.Font.Size
                       ' One press of the zoom button scales the font to 1.15 times its size; two
                       ' more presses bring it back to the starting size.
                       main.tsbtnZoom.PerformButtonClick()
                       Assert.Equal(size * 1.15F, view.Font.Size, 2)
                       main.tsbtnZoom.PerformButtonClick()
                       main.tsbtnZoom.PerformButtonClick()
                       Assert.Equal(size, view.Font.Size, 2)
                       ' The side menu steps in tenths from the current level: more gives 1.1;
                       ' less twice gives 1.0 and then 0.9.
                       Click(main, "msSideMoreZoom")
                       Assert.Equal(size * 1.1F, view.Font.Size, 2)
                       Click(main, "msSideLessZoom")
                       Click(main, "msSideLessZoom")
                       Assert.Equal(size * 0.9F, view.Font.Size, 2)
                       ' The 200% item sets the button's label to "200%", while the font becomes
                       ' 1.5 times its starting size.
                       main.tsMenu200.PerformClick()
                       Assert.Equal(size * 1.5F, view.Font.Size, 2)
                       Assert.Equal("200%", main.tsbtnZoom.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub LightsOffCoversThePageUntilClickedAgain()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       ' The turnOff setting is switched on before the program starts.
                       Dim tab = Open(server, main, Sub(s) s.turnOff = True)
                       tab.btnLight.PerformClick()
                       Dim dark = Bellanex.My.MyProject.Forms.frm2
                       Assert.True(dark.Visible)
                       ' The dark form is sized to the tab browser's client area.
                       Assert.Equal(tab.g1.ClientSize, dark.Size)
                       tab.btnLight.PerformClick()
                       ' The second click hides every frm2 instance, not only the default one.
                       Assert.False(Application.OpenForms.OfType(Of frm2)().Any(Function(f) f.Visible))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TurboModeAndThePageSize()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       ' The turbo button is hidden until the private turboMode menu item is
                       ' clicked.
                       Assert.False(tab.btnTurboMode.Visible)
                       Member(Of ToolStripMenuItem)(tab, "turboMode").PerformClick()
                       Assert.True(tab.btnTurboMode.Visible)
                       Assert.True(Bellanex.My.MySettings.Default.turboMode)
                       ' Turning turbo mode on also sets Gecko's maximum number of HTTP
                       ' connections to 48.
                       Assert.Equal(48, GeckoPreferences.Default("network.http.max-connections"))
                       tab.btnTurboMode.PerformClick()
                       Dim turbo = Bellanex.My.MyProject.Forms.frmTurboWindow
                       Assert.True(turbo.Visible)
                       ' The expected size is Page.Length / 1024 formatted "###.##", which drops a
                       ' leading zero: a length of 512 gives 0.5 and so ".5". The page is plain
                       ' ASCII, so its characters and bytes are equal in number.
                       Assert.Equal("Download Size: " & (Page.Length / 1024).ToString("###.##") & " KB", turbo.lblSaving.Text)
                       Assert.StartsWith("Load Time: ", turbo.lblVelocity.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub InspectElementShowsThePageFromItsAddress()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       ' The inspector loads the page again from its address, not what the tab now shows.
                       main.getCurrentBrowser().Document.GetElementById("p1").InnerHtml = "Changed"
                       Dim seen As String = Nothing
                       ' The inspector window is answered by reading its source box and closing
                       ' it.
                       Using New Answer(Function(f) TypeOf f Is frmDocExplorer, Sub(f)
                                                                                   seen = DirectCast(f, frmDocExplorer).rtbSource.Text
                                                                                   f.Close()
                                                                               End Sub)
                           tab.InspeccionarElementoToolStripMenuItem.PerformClick()
                       End Using
                       Assert.Equal(Page, seen)

                       ' The docked inspector is a single Panel placed in the bottom split, and
                       ' showing it uncollapses both splits.
                       main.msSideWebInspector.PerformClick()
                       Dim docked = main.scBottomDev.Panel2.Controls.OfType(Of Panel)().Single()
                       Assert.False(main.scMainBrowser.Panel2Collapsed)
                       Assert.False(main.scBottomDev.Panel2Collapsed)
                       ' The source shows once the inspector's browser has loaded the page.
                       Assert.True(Ui.WaitFor(Function() docked.Controls.Find("rtbSource", True).Single().Text = Page))
                       ' Closing removes the panel from the bottom split and collapses the main
                       ' browser's second panel again.
                       DirectCast(docked.Controls.Find("btnClose", True).Single(), Button).PerformClick()
                       Assert.Empty(main.scBottomDev.Panel2.Controls)
                       Assert.True(main.scMainBrowser.Panel2Collapsed)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintThePageAndItsPreview()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Open(server, main)
                       For Each item As String In {"msSidePrint", "msSidePrintPreview"}
                           ' Each Print dialog is answered by its Cancel button.
                           Using print As New Answer(Titled("Print"), Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick())
                               Click(main, item)
                               ' The wait ends only when exactly one Print dialog has been seen
                               ' and no print preview window is open, so cancelling the preview's
                               ' print leaves no preview behind. The item name is the failure
                               ' message.
                               Assert.True(Ui.WaitFor(Function() print.Seen.Count = 1 AndAlso Not Application.OpenForms.OfType(Of frmPrintPreview)().Any()), item)
                           End Using
                       Next
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CaptureTheVisiblePageAndSaveIt()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Open(server, main)
                       ' The window is placed at the screen's origin so the page is drawn where it
                       ' can be captured.
                       main.Bounds = New Rectangle(0, 0, 900, 650) ' the page lies on the screen
                       ' Messages are pumped for 0.3 so the move and repaint happen before the
                       ' capture starts.
                       Ui.Pump(0.3)
                       main.tsNavigatorWholePageEdit.PerformClick()
                       Dim capture = Shown(Of frmCaptureGlobalPage)()
                       ' The capture fills its picture box some time after the form shows, so the
                       ' test waits for it.
                       Assert.True(Ui.WaitFor(Function() capture.pb1.Image IsNot Nothing))
                       Dim file = TempFile(".png")
                       ' With the default file type, the first in the dialog's filter, a PNG is
                       ' written at the capture's size.
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, file))
                           capture.btnSave.PerformClick()
                       End Using
                       Using saved = Image.FromFile(file)
                           Assert.Equal(capture.pb1.Image.Size, saved.Size)
                           Assert.Equal(Imaging.ImageFormat.Png, saved.RawFormat)
                       End Using
                       ' JPG picked in the dialog writes a JPEG.
                       file = TempFile(".jpg")
                       ' Type index 1 in the dialog's filter gives a JPEG even though the name is
                       ' passed explicitly.
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, file, 1))
                           capture.btnSave.PerformClick()
                       End Using
                       Using saved = Image.FromFile(file)
                           Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
                       End Using
                       capture.btnCancel.PerformClick()
                       ' Cancelling must leave no temporary capture bitmap in the user's
                       ' application data folder.
                       Assert.False(IO.File.Exists(Bellanex.My.MyProject.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\CapturaTemporal.bmp"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CaptureARegionAndSaveIt()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       ' The takePartialPic setting is switched on before the program starts.
                       Dim tab = Open(server, main, Sub(s) s.takePartialPic = True)
                       tab.btnPartialPic.PerformClick()
                       Dim overlay = Shown(Of frm1)()
                       Ui.Pump(0.3)
                       ' Each step moves the real cursor and raises the overlay's own protected
                       ' mouse handler with a left-button event at the same point.
                       Dim drag = Sub(action As String, p As Point)
                                      Cursor.Position = p
                                      GetType(Control).GetMethod("OnMouse" & action, Flags).Invoke(overlay, {New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)})
                                  End Sub
                       ' A drag from (100, 120) to (300, 270) covers 300 - 100 = 200 by 270 - 120
                       ' = 150 pixels, the size checked below.
                       drag("Down", New Point(100, 120))
                       drag("Move", New Point(300, 270))
                       drag("Up", New Point(300, 270))
                       Dim region = Bellanex.My.MyProject.Forms.frmPartialScreen
                       Assert.True(region.Visible)
                       Assert.Equal(New Size(200, 150), region.pb1.Image.Size)
                       Dim file = TempFile(".png")
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, file))
                           region.btnSave.PerformClick()
                       End Using
                       Using saved = Image.FromFile(file)
                           Assert.Equal(New Size(200, 150), saved.Size)
                       End Using
                       ' A second region, saved with JPG picked in the dialog, is a JPEG.
                       tab.btnPartialPic.PerformClick()
                       overlay = Shown(Of frm1)()
                       Ui.Pump(0.3)
                       drag("Down", New Point(100, 120))
                       drag("Move", New Point(300, 270))
                       drag("Up", New Point(300, 270))
                       ' The region window is read again from the default instance after the
                       ' second drag.
                       region = Bellanex.My.MyProject.Forms.frmPartialScreen
                       file = TempFile(".jpg")
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, file, 1))
                           region.btnSave.PerformClick()
                       End Using
                       Using saved = Image.FromFile(file)
                           Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
                       End Using
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenALocalHtmlDocument()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Open(server, main)
                       Dim file = TempFile(".html")
                       IO.File.WriteAllText(file, "<html><head><title>Local</title></head><body><p>From disk</p></body></html>")
                       ' The open-document window is answered by filling its private path box and
                       ' pressing its private OK button.
                       Using New Answer(Function(f) TypeOf f Is frmOpenDoc, Sub(f)
                                                                               Member(Of TextBox)(f, "txtPath").Text = file
                                                                               Member(Of Button)(f, "btnOk").PerformClick()
                                                                           End Sub)
                           Click(main, "msSideOpen")
                       End Using
                       ' The local file's title shows once it has loaded in the current browser;
                       ' its text then appears in the view.
                       Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().DocumentTitle = "Local"))
                       Assert.Contains("From disk", main.getCurrentBrowser().Controls(0).Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveThePageAsHtml()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       Dim file = TempFile(".html")
                       ' The file type is left at the first in the filter, and the saved file must
                       ' hold the paragraph exactly as it was served.
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, file))
                           tab.CopyWebsiteToolStripMenuItem.PerformClick()
                       End Using
                       Assert.Contains("<p id=""p1"" class=""apple"">An apple and a pear.</p>", IO.File.ReadAllText(file))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TranslateOpensTheTranslatorInANewTab()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       ' The translator's host is reached through a proxy on this machine.
                       GeckoPreferences.User("network.proxy.type") = 1
                       GeckoPreferences.User("network.proxy.http") = "127.0.0.1"
                       GeckoPreferences.User("network.proxy.http_port") = New Uri(server.Base).Port
                       Try
                           ' The address carries its own "&", so the check below passes only if
                           ' the translator address escapes it inside the u= parameter. Here page
                           ' is this local string, not the class's Page constant.
                           Dim page As String = server.Url("tools.html") & "?x=1&y=2"
                           Program.Go(tab.g1, page)
                           Dim tabs = main.tcCenter200.TabCount
                           tab.GoogleToolStripMenuItem.PerformClick()
                           ' The translation opens in one new tab, and that tab becomes the
                           ' current browser.
                           Assert.Equal(tabs + 1, main.tcCenter200.TabCount)
                           Dim translated = main.getCurrentBrowser()
                           Assert.NotSame(tab.g1, translated)
                           Assert.True(Ui.WaitFor(Function() Not translated.IsBusy))
                           Assert.StartsWith("http://translate.google.com/translate?sl=auto&tl=en&u=", translated.Url.ToString())
                           ' The query is split on "&", the u= part has its prefix cut, and it is
                           ' unescaped; the result must be the whole original address, including
                           ' "?x=1&y=2".
                           Assert.Equal(page, Uri.UnescapeDataString(translated.Url.Query.Split("&"c).Single(Function(p) p.StartsWith("u=")).Substring(2)))
                       Finally
                           ' Setting the user preferences to Nothing in Finally runs even when an
                           ' assertion fails.
                           GeckoPreferences.User("network.proxy.type") = Nothing
                           GeckoPreferences.User("network.proxy.http") = Nothing
                           GeckoPreferences.User("network.proxy.http_port") = Nothing
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheProgramShowsTheDonateWindow()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Open(server, main)
                       ' Closing the program through this button shows the donate window and hides
                       ' the main window.
                       main.btnTclose.PerformClick()
                       Assert.NotNull(Shown(Of frmAds)())
                       Assert.False(main.Visible)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SecurityAndCookiesOfThePage()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       tab.btnSecurity.PerformClick()
                       Dim viewer = Bellanex.My.MyProject.Forms.frmCookieViewer
                       Assert.True(viewer.Visible)
                       Assert.Equal("127.0.0.1", viewer.lblHostName.Text)
                       Assert.Equal("Your connection to the server is unencrypted", viewer.lblEncrypt.Text)
                       Dim links = DirectCast(viewer.tp3.Controls.Find("lb1", True).Single(), ListBox)
                       ' The link list, on the viewer's tp3 page, holds every href as written in
                       ' the markup and in page order, duplicates included.
                       Assert.Equal({"two.html", "two.html", "big.html"}, links.Items.Cast(Of String)())

                       Dim listed As String() = Nothing
                       Using New Answer(Function(f) TypeOf f Is frmSecureWeb, Sub(f)
                                                                                 listed = DirectCast(f, frmSecureWeb).lb1.Items.Cast(Of String)().ToArray()
                                                                                 f.Close()
                                                                             End Sub)
                           ' The security info item opens a frmSecureWeb whose list must match the
                           ' viewer's.
                           Click(main, "msSideSecurityInfo")
                       End Using
                       Assert.Equal({"two.html", "two.html", "big.html"}, listed)

                       ' Tools, Cookies Explorer: a viewer of its own, about the same page.
                       Dim texts As String() = Nothing
                       ' The cookies explorer opens a separate frmCookieViewer, so the predicate
                       ' skips the default instance already shown.
                       Using New Answer(Function(f) TypeOf f Is frmCookieViewer AndAlso f IsNot viewer, Sub(f)
                                                                                                        texts = {DirectCast(f, frmCookieViewer).lblHostName.Text, DirectCast(f, frmCookieViewer).lblEncrypt.Text}
                                                                                                        f.Close()
                                                                                                    End Sub)
                           Click(main, "msSideCookiesExplorer")
                       End Using
                       Assert.Equal({"127.0.0.1", "Your connection to the server is unencrypted"}, texts)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnADrawingInThePageIsPassedOver()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       ' The clicked text lies inside an svg element.
                       server.Add("chart.html", "text/html", "<html><head><title>Chart</title></head><body><svg><text id=""bar"">Bars</text></svg></body></html>")
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       ' An svg element is no HTML element: the tab's and the side pane's click handlers pass it over.
                       Program.Go(tab.g1, server.Url("chart.html"))
                       ClickText(tab.g1, "Bars", MouseButtons.Left)
                       main.NuevaVentanaAbajoToolStripMenuItem.PerformClick()
                       Program.Go(main.getCurrentBrowserSide(), server.Url("chart.html"))
                       ClickText(main.getCurrentBrowserSide(), "Bars", MouseButtons.Left)
                       ' The tab still shows the chart page after both clicks.
                       Assert.Equal("Chart", tab.g1.DocumentTitle)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PopUpsAreBlockedUntilAllowed()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       Dim popUp = server.Url("two.html")
                       ' Selects the tab, clicks the _blank link, and returns the new tab's
                       ' browser once it has loaded, or Nothing when the tab count did not change.
                       Dim openPopUp = Function() As GeckoWebBrowser
                                           main.tcCenter200.SelectedTab = tab.NewTab
                                           Dim tabs = main.tcCenter200.TabCount
                                           ClickText(tab.g1, "pop page", MouseButtons.Left)
                                           If main.tcCenter200.TabCount = tabs Then Return Nothing
                                           Dim opened = main.getCurrentBrowser()
                                           Assert.True(Ui.WaitFor(Function() Program.Loaded(opened)))
                                           Return opened
                                       End Function
                       ' Blocked: the alert button shows, the address is kept.
                       Assert.Null(openPopUp())
                       Assert.True(tab.btnPopUp.Visible)
                       ' A blocked pop-up leaves the alert button visible and keeps its address in
                       ' the popUpOnce setting.
                       Assert.Equal(popUp, Bellanex.My.MySettings.Default.popUpOnce)
                       tab.btnPopUp.PerformClick()
                       ' Allow once loads the kept address in the current browser.
                       Bellanex.My.MyProject.Forms.frmPopUp.btnAllowOnce.PerformClick()
                       Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().Url.ToString() = popUp))
                       ' Allowed once only: blocked again; then allowed always.
                       Assert.Null(openPopUp())
                       tab.btnPopUp.PerformClick()
                       ' Allowing the site always stores the host in popUpSiteCol.
                       Bellanex.My.MyProject.Forms.frmPopUp.btnAllowP.PerformClick()
                       Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().Url.ToString() = popUp))
                       Assert.Contains("127.0.0.1", Bellanex.My.MySettings.Default.popUpSiteCol.Cast(Of String)())
                       ' Now it opens in a pop-up window, which can move it into a tab for good.
                       Assert.Null(openPopUp())
                       Dim window = Shown(Of frmLoadPopUp)()
                       Assert.True(Ui.WaitFor(Function() Program.Loaded(window.g1)))
                       Assert.Equal(popUp, window.g1.Url.ToString())
                       ' Checking the box sets popUpTab and moves the page into a tab; from then
                       ' on the link opens a tab, so openPopUp returns it.
                       window.cb1.Checked = True
                       Assert.True(Bellanex.My.MySettings.Default.popUpTab)
                       Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().Url.ToString() = popUp))
                       Assert.Equal(popUp, openPopUp().Url.ToString())
                       ' A tab that mTabPage builds takes the main window's own handlers: the pop-up's new tab is selected.
                       Dim built As New mTabPage()
                       ' A tab built with mTabPage in the main tab control loads the test page,
                       ' and its own pop-up link is clicked.
                       built.addNewTab(main.tcCenter200, "sys", Nothing)
                       Program.Go(built._webBrowser, server.Url("tools.html"))
                       ClickText(built._webBrowser, "pop page", MouseButtons.Left)
                       ' The current browser must become a new tab showing the pop-up, not the
                       ' built tab.
                       Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser() IsNot Nothing AndAlso main.getCurrentBrowser() IsNot built._webBrowser AndAlso main.getCurrentBrowser().Url.ToString() = popUp))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ABlockedSiteShowsTheBlockedPage()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       ' Entered as the defaults are: a whole address.
                       Bellanex.My.MySettings.Default.BlockedSites.Add(server.Base.TrimEnd("/"c))
                       Program.Go(tab.g1, server.Url("two.html"))
                       Assert.True(Ui.WaitFor(Function() Program.Loaded(tab.g1) AndAlso tab.g1.Url.IsFile))
                       ' The blocked page is a local file; backslashes are turned into slashes so
                       ' the check holds for Windows paths.
                       Assert.EndsWith("custom/blocked.html", tab.g1.Url.ToString().Replace("\", "/"))
                       Assert.NotNull(tab.g1.Document.GetElementById("DocumentTitle29"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub BackForwardStopHomeAndTheAddressBar()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       ' The page before the test page in this tab is a local file, so IsFile
                       ' tells the two apart.
                       Dim start = Function() tab.g1.Url.IsFile
                       Assert.True(tab.btnBack.Enabled)
                       Assert.False(tab.btnFoward.Enabled)
                       tab.btnBack.PerformClick()
                       Assert.True(Ui.WaitFor(Function() start() AndAlso Program.Loaded(tab.g1)))
                       ' After going back there is nothing further back, and forward becomes
                       ' enabled.
                       Assert.False(tab.btnBack.Enabled)
                       Assert.True(tab.btnFoward.Enabled)
                       tab.btnFoward.PerformClick()
                       Assert.True(Ui.WaitFor(Function() Not start() AndAlso Program.Loaded(tab.g1)))
                       Assert.True(tab.btnBack.Enabled)
                       Assert.False(tab.btnFoward.Enabled)
                       ' Enter on the bar's hint text does not search; Enter on an address goes there.
                       tab.txtUrl.Text = "Enter or search websites"
                       ' The private key handler is called directly with Enter, with the hint text
                       ' in the bar.
                       Handler(tab, "txtUrl_KeyDown", New KeyEventArgs(Keys.Enter))
                       ' No navigation starts, and the test page stays.
                       Assert.False(tab.g1.IsBusy)
                       Assert.Equal(server.Url("tools.html"), tab.g1.Url.ToString())
                       tab.txtUrl.Text = server.Url("two.html")
                       Handler(tab, "txtUrl_KeyDown", New KeyEventArgs(Keys.Enter))
                       Assert.True(Ui.WaitFor(Function() Program.Loaded(tab.g1) AndAlso tab.g1.DocumentTitle = "Two"))
                       ' Stop ends a load that has begun: the tab keeps its page.
                       tab.g1.Navigate(server.Url("tools.html"))
                       Click(main, "msSideStop")
                       Ui.Pump(0.5)
                       Assert.Equal(server.Url("two.html"), tab.g1.Url.ToString())
                       ' The home item loads the Google address in this tab.
                       Click(main, "msSideGoHomePage")
                       Assert.True(Ui.WaitFor(Function() Not tab.g1.IsBusy AndAlso tab.g1.Url.ToString() = "https://www.google.com/"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ADownloadOpensOneDialogWhateverTheTabs()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       server.Add("file.zip", "application/zip", New Byte() {1, 2, 3})
                       ' Two more tabs are added to show that one download still opens a single
                       ' dialog.
                       main.addNewTab()
                       main.addNewTab()
                       Using dialogs As New Answer(Function(f) TypeOf f Is frmNdownload, Sub(f) f.Close())
                           tab.g1.Navigate(server.Url("file.zip"))
                           Ui.Pump(2)
                           Assert.Single(dialogs.Seen)
                           ' The dialog carries the address of the file that was downloaded.
                           Assert.Equal(server.Url("file.zip"), DirectCast(dialogs.Seen(0), frmNdownload).SourceURL)
                       End Using
                       ' Tabs that mTabPage builds join the main window's own handler, once for them all.
                       Dim built As New mTabPage()
                       built.addNewTab(main.tcCenter200, "sys", Nothing)
                       ' A second mTabPage tab is built and discarded at once; the next download
                       ' must still give one dialog.
                       Call New mTabPage().addNewTab(main.tcCenter200, "sys", Nothing)
                       Using dialogs As New Answer(Function(f) TypeOf f Is frmNdownload, Sub(f) f.Close())
                           built._webBrowser.Navigate(server.Url("file.zip"))
                           Ui.Pump(2)
                           Assert.Single(dialogs.Seen)
                       End Using
                       ' A closed tab no longer listens to the shared download event.
                       Dim listening = Function() DirectCast(GetType(LauncherDialog).GetField("DownloadEvent", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), [Delegate]).GetInvocationList().Length
                       Dim before As Integer = listening()
                       ' The tab at index 1 is selected before it is closed.
                       main.tcCenter200.SelectedIndex = 1
                       main.closeTab(1)
                       ' Closing a tab removes exactly one handler from the event.
                       Assert.Equal(before - 1, listening())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyAndSaveAPictureOfThePage()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main)
                       ' A linked picture: the pointer's address is the link's, the menu still acts on the picture.
                       ClickText(tab.g1, "[linked picture]", MouseButtons.Right)
                       Assert.True(tab.menuImagesCenter.Visible)
                       tab.copyPictureLink.PerformClick()
                       ' The copied address is the picture's source, not the link's big.html.
                       Assert.Equal(server.Url("pic.png"), Clipboard.GetText())
                       tab.CopyPictureContentToolStripMenuItem.PerformClick()
                       Assert.True(Clipboard.ContainsImage())
                       Dim file = TempFile(".png")
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, file))
                           tab.savePicture.PerformClick()
                       End Using
                       ' The picture is red everywhere, so the saved copy's pixel (1, 1) is red.
                       Using saved As New Bitmap(file)
                           Assert.Equal(Color.Red.ToArgb(), saved.GetPixel(1, 1).ToArgb())
                       End Using
                       ' saved under .bmp, it is a bitmap file
                       Dim bmp = TempFile(".bmp")
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, bmp))
                           tab.savePicture.PerformClick()
                       End Using
                       Using saved As New Bitmap(bmp)
                           ' The format follows the name's extension: .bmp writes a bitmap.
                           Assert.Equal(System.Drawing.Imaging.ImageFormat.Bmp, saved.RawFormat)
                       End Using
                       ' The main window's own picture menus: each copy and save closes its response, so
                       ' a third one still gets one of the host's two connections.
                       GetType(frmMain).GetField("valueKey", Flags).SetValue(main, server.Url("pic.png"))
                       ' The copy item is run three times in a row, and each run must leave an
                       ' image on the cleared clipboard.
                       For Each item In {"tsmiCopyCont", "CopyPictureContentToolStripMenuItem", "tsmiCopyCont"}
                           Clipboard.Clear()
                           Click(main, item)
                           Assert.True(Clipboard.ContainsImage(), item)
                       Next
                       Dim jpg = TempFile(".jpg")
                       ' Saving through the main window to a .jpg name writes a JPEG.
                       Using New Answer(Titled("Save As"), Sub(f) FileDialog(f, jpg))
                           Click(main, "savePicture")
                       End Using
                       Using saved As New Bitmap(jpg)
                           Assert.Equal(System.Drawing.Imaging.ImageFormat.Jpeg, saved.RawFormat)
                       End Using
                       ' Open picture: a new tab shows the picture's address as a page holding that picture.
                       Using downloads As New Answer(Function(f) TypeOf f Is frmNdownload, Sub(f) f.Close())
                           tab.openPicture.PerformClick()
                           Dim shown = main.getCurrentBrowser()
                           Assert.True(Ui.WaitFor(Function() Program.Loaded(shown)))
                           ' The new tab's title is the file name, and its document holds a single
                           ' image with the picture's address.
                           Assert.Equal("pic.png", shown.DocumentTitle)
                           Assert.Equal(server.Url("pic.png"), shown.Document.Images.Single().GetAttribute("src"))
                           Assert.Empty(downloads.Seen)
                       End Using
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenAPictureOfThePageAndSaveIt()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       ' The pictureManager setting is switched on before the program starts.
                       Dim tab = Open(server, main, Sub(s) s.pictureManager = True)
                       For i = 1 To 6
                           server.Add("p" & i & ".png", "image/png", Png(Color.Blue))
                       Next
                       server.Add("six.html", "text/html", "<html><head><title>Six</title></head><body>" &
                                  String.Concat(Enumerable.Range(1, 6).Select(Function(i) "<img src=""p" & i & ".png"">")) & "</body></html>")
                       Program.Go(tab.g1, server.Url("six.html"))
                       tab.btnSearchImages.PerformClick()
                       Dim pictures = Bellanex.My.MyProject.Forms.frmSearchImages
                       ' The image window shows one of the six blue pictures.
                       Assert.Equal(Color.Blue.ToArgb(), DirectCast(pictures.pb1.Image, Bitmap).GetPixel(1, 1).ToArgb())
                       Dim file = TempFile(".png"), zoomed As Image = Nothing
                       ' Both answers stay active through the double click: the picture window
                       ' records its image and presses download, which opens the Save As dialog
                       ' answered by the first.
                       Using save As New Answer(Titled("Save As"), Sub(f) FileDialog(f, file)),
                             show As New Answer(Function(f) TypeOf f Is frmPictureBox, Sub(f)
                                                                                   zoomed = DirectCast(f, frmPictureBox).pb1.Image
                                                                                   DirectCast(f, frmPictureBox).btnDownload.PerformClick()
                                                                               End Sub)
                           ' A left-button press with a click count of 2 at (5, 5) is what opens
                           ' the picture window.
                           GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(pictures.pb1, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
                       End Using
                       ' The window shows the same image object as the picture box, not a copy.
                       Assert.Same(pictures.pb1.Image, zoomed)
                       Using saved As New Bitmap(file)
                           Assert.Equal(Color.Blue.ToArgb(), saved.GetPixel(1, 1).ToArgb())
                       End Using
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub HoveringAPictureShowsItsZoomOnce()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       Dim main As frmMain = Nothing
                       Dim tab = Open(server, main, Sub(s) s.zoomedImage = True)
                       Dim forms As Object = Bellanex.My.MyProject.Forms
                       ' The private field behind My.Forms is read instead of the property,
                       ' because reading the property would create the form; Nothing therefore
                       ' means no zoom form exists yet.
                       Dim zoom = Function() TryCast(forms.GetType().GetField("m_frmOverImage", Flags).GetValue(forms), frmOverImage)
                       Using downloads As New Answer(Function(f) TypeOf f Is frmNdownload, Sub(f) f.Close())
                           ' Hovering the picture must not start a download of it.
                           Mouse(tab.g1, "[linked picture]", "Move")
                           ' The zoom shows after a delay, so the wait here is longer than the
                           ' default.
                           Assert.True(Ui.WaitFor(Function() zoom() IsNot Nothing AndAlso zoom().Visible, 6))
                           Dim view = tab.g1.Controls(0)
                           Dim at = view.PointToScreen(DirectCast(view, RichTextBox).GetPositionFromCharIndex(view.Text.IndexOf("[linked picture]") + 1))
                           ' The zoom form's left edge sits 0 to 3 pixels right of the hovered
                           ' character's screen position.
                           Assert.InRange(zoom().Location.X - at.X, 0, 3)
                           Assert.Empty(downloads.Seen)
                       End Using
                       ' Leaving the picture closes the zoom; further moves keep the one (hidden) form.
                       Mouse(tab.g1, "Fruit", "Move")
                       ' Moving onto plain text hides the zoom or leaves none.
                       Assert.False(zoom() IsNot Nothing AndAlso zoom().Visible)
                       Mouse(tab.g1, "Another", "Move")
                       Dim kept = zoom()
                       Mouse(tab.g1, "An apple", "Move")
                       ' Later moves reuse the one form kept in the field rather than creating a
                       ' new one.
                       Assert.Same(kept, zoom())
                   End Using
               End Sub)
    End Sub
End Class
