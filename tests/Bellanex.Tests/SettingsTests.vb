Imports System.Reflection

' Settings, search engines, themes, security lists, update check, about and feedback, tried from
' the main window as a user would.
Public Class SettingsTests
    ''' <summary>
    ''' Instance members of any access level, so the helpers reach Private designer controls and the
    ''' Protected On... event raisers of Control, ToolStrip and LinkLabel.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control, menu item or field of a form, Private ones included.</summary>
    Private Shared Function Member(Of T)(o As Object, name As String) As T
        ' Looks the name up as a property first, which is where controls declared WithEvents are
        ' found, and falls back to a field of that name for plain members.
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        ' Both lookups use the same flags, so a Private field is read as readily as a Public one;
        ' CType then converts the value to T.
        Return CType(o.GetType().GetField(name, Flags).GetValue(o), T)
    End Function

    ''' <summary>
    ''' Starts the program with its update source on this machine and no update check at start-up
    ''' (the check would answer in the middle of a test).
    ''' </summary>
    Private Shared Function Start() As Bellanex.frmMain
        ' Order matters: the data folder and these settings are prepared before Program.Start,
        ' because the start-up reads them.
        Data.Reset()
        ' "Never" keeps the start-up update check from running, so no message box from it lands in
        ' the middle of a later step.
        Bellanex.My.MySettings.Default.SearchUpdates = "Never"
        ' If a check does run, it is aimed at this machine rather than at any outside server.
        Bellanex.My.MySettings.Default.UpdateUrl = "http://127.0.0.1:9/update.xml"
        Return Program.Start(keepData:=True)
    End Function

    ''' <summary>Clicks the text of a page element as the mouse does (the engine raises DomClick).</summary>
    Friend Shared Sub ClickText(b As Gecko.GeckoWebBrowser, text As String)
        ' The browser's first child is the RichTextBox that shows the page text, so the clicks are
        ' aimed at it.
        Dim view As RichTextBox = DirectCast(b.Controls(0), RichTextBox)
        ' Aims one character into the text. If the phrase starts at index 40, the point is that of
        ' character 41. When the text is not found, IndexOf gives -1 and the point falls on
        ' character 0, at the top-left of the view.
        Dim at As Point = view.GetPositionFromCharIndex(view.Text.IndexOf(text) + 1)
        ' Moves the point one pixel right and two down, onto the glyph rather than its edge.
        at.Offset(1, 2)
        ' Down before up, the same order a real click produces, so the view sees a complete click.
        For Each name As String In {"OnMouseDown", "OnMouseUp"}
            ' OnMouseDown and OnMouseUp are Protected, so reflection is needed; each gets a
            ' left-button, single-click event at the computed point.
            GetType(Control).GetMethod(name, Flags).Invoke(view, {New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)})
        Next
    End Sub

    ''' <summary>A control of the settings page (or any container) by name.</summary>
    Private Shared Function Ctl(Of T As Control)(parent As Control, name As String) As T
        ' Searches all nested containers. Single throws when no control, or more than one, has
        ' that name, so a renamed or duplicated control fails the test here.
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Opens the settings from the start page; returns the tab page that shows them.</summary>
    Friend Shared Function OpenSettings(main As Bellanex.frmMain, Optional element As String = "Show settings") As TabPage
        ' Clicks the given text on the page the current tab shows; that must be the start page for
        ' the default or "About" element to exist.
        ClickText(main.getCurrentBrowser(), element)
        ' The settings open in a new tab that becomes the selected one, so the selected tab is
        ' read right after the click.
        Dim page As TabPage = main.tcCenter200.SelectedTab
        ' Fails early if the click opened nothing, or opened an ordinary page instead of the
        ' program's settings page.
        Assert.StartsWith("bellanex:", page.Text)
        Return page
    End Function

    ''' <summary>The settings file's node value (the shared settings.xml, or a user's Load.xml).</summary>
    Private Shared Function Node(index As Integer, Optional file As String = Nothing) As String
        ' Loads the file fresh on each call, so the value comes from disk and not from what a form
        ' holds in memory.
        Dim d As New XmlDocument()
        ' With no file given, If falls back to the shared settings.xml in the data folder.
        d.Load(If(file, Data.Sys("settings.xml")))
        ' Reads the first attribute of the index-th child of the root. An index past the last
        ' child, or a node with no attributes, throws and fails the test.
        Return d.DocumentElement.ChildNodes(index).Attributes(0).Value
    End Function

    Private Shared ReadOnly Property StartPage As String
        Get
            ' Builds the file URL of the start page from the working directory; it is the same
            ' page a new tab shows.
            Return "file://" & Path.Combine(Environment.CurrentDirectory, "custom/home.html")
        End Get
    End Property

    ''' <summary>The visible open form of type T, waiting for it to show.</summary>
    Private Shared Function Shown(Of T As Form)(Optional seconds As Double = 10) As T
        ' Set inside the lambda on each poll, so it ends up as the form found on the last,
        ' successful poll.
        Dim f As T = Nothing
        ' Polls until a visible form of type T exists or the time runs out; the failure message
        ' names the missing form type.
        Assert.True(Ui.WaitFor(Function()
                                   f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                   Return f IsNot Nothing
                               End Function, seconds), GetType(T).Name & " did not show.")
        Return f
    End Function

    ''' <summary>Runs act on the form of type T once it shows (a dialog shown with ShowDialog), then closes it.</summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        ' A dialog opened with ShowDialog blocks the caller, so this timer is set up beforehand.
        ' Its ticks, every 50 ms, are delivered by the dialog's own message loop.
        Dim tm As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' Only a visible form counts, so a hidden default instance left
                                ' over from earlier does not trigger the action.
                                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                ' No dialog yet: the tick does nothing and the timer keeps
                                ' polling.
                                If f Is Nothing Then Return
                                ' Disposed before act runs, so a message box shown inside act,
                                ' which pumps messages, cannot tick again and start act a second
                                ' time.
                                tm.Dispose()
                                Try
                                    ' The action runs while the dialog is still open and visible.
                                    act(f)
                                Finally
                                    ' Closing in Finally ends the caller's ShowDialog even when
                                    ' act throws, so the test does not hang on an open dialog.
                                    f.Close()
                                End Try
                            End Sub
        ' Each call registers one timer, which acts on the first matching form and then stops.
        tm.Start()
    End Sub

    ''' <summary>Clicks an item of a tool strip as the mouse does (Mono's PerformClick raises no ItemClicked).</summary>
    Private Shared Sub ClickItem(item As ToolStripItem)
        ' Selected first, so the item is the strip's current one, as it would be after a mouse
        ' press.
        item.Select()
        ' Raises the owner's ItemClicked through its Protected raiser, because that event is the
        ' one the form's handlers listen to.
        GetType(ToolStrip).GetMethod("OnItemClicked", Flags).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    ''' <summary>A local update source: update.xml naming the given version and setup.exe.</summary>
    Private Shared Sub Publish(web As TestServer, version As String)
        ' The version attribute is what the check compares. url is relative to update.xml. The
        ' text lists the change notes separated by "|", and the download form later shows one of
        ' them.
        web.Add("update.xml", "text/xml", "<update version=""" & version & """ url=""setup.exe"">Faster tabs|New themes</update>")
        ' The served setup file is a short known text, so the saved download can be checked
        ' exactly.
        web.Add("setup.exe", "application/octet-stream", "MZ setup")
        ' Points the program's check at this server, replacing the address Start sets.
        Bellanex.My.MySettings.Default.UpdateUrl = web.Url("update.xml")
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndDownloadsANewerVersion()
        Using web As New TestServer()
            Ui.Run(Sub()
                       Dim main = Start()
                       Publish(web, "99.0.0.0")
                       Dim status As Bellanex.frmDownloadStatus = Nothing
                       Dim asked As New List(Of String)
                       ' Registered before the menu click, because the click shows About with
                       ' ShowDialog and does not return until the dialog is closed.
                       WhenShown(Of Bellanex.frmAbout)(Sub(about)
                                                           ' The label shows "Version " followed by the four
                                                           ' parts of the assembly version.
                                                           Assert.Equal("Version " & Bellanex.My.MyProject.Application.Info.Version.ToString(), about.LabelVersion.Text)
                                                           ' Message boxes raised inside this block are
                                                           ' answered Yes and their texts recorded; leaving the
                                                           ' block stops the answering.
                                                           Using answer = Ui.AnswerMessageBoxes("Yes")
                                                               about.btnUpdate.PerformClick()
                                                               ' The question may come after PerformClick returns,
                                                               ' so the recorded messages are polled until one
                                                               ' arrives.
                                                               Assert.True(Ui.WaitFor(Function() answer.Messages.Count > 0))
                                                               asked.Add(answer.Messages(0))
                                                           End Using
                                                           ' A separate answerer for the second question, so it
                                                           ' is answered No and recorded apart from the first.
                                                           Using answer = Ui.AnswerMessageBoxes("No")
                                                               ' Waits for the download status form, which must
                                                               ' show the change notes from update.xml.
                                                               status = Shown(Of Bellanex.frmDownloadStatus)()
                                                               Assert.Contains("New themes", status.txtNew.Text)
                                                               Assert.True(Ui.WaitFor(Function() answer.Messages.Count > 0))
                                                               asked.Add(answer.Messages(0))
                                                           End Using
                                                       End Sub)
                       ' Returns only after WhenShown has closed the About dialog, so everything
                       ' it recorded is ready for the checks below.
                       Member(Of ToolStripMenuItem)(main, "msSideAcercaDe").PerformClick()
                       ' Exactly two questions: the update offer, and the one after the download.
                       Assert.Equal(2, asked.Count)
                       ' The first question names the version found on the server.
                       Assert.Contains("99.0.0.0", asked(0))
                       ' The download is saved under the user's Documents folder with a fixed file
                       ' name.
                       Dim setup As String = Path.Combine(Bellanex.My.MyProject.Computer.FileSystem.SpecialDirectories.MyDocuments, "BellanexUpdate.exe")
                       Assert.Equal("MZ setup", File.ReadAllText(setup))
                       ' Removed so that a later run does not find the file this run saved.
                       File.Delete(setup)
                       main.Dispose()
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Each choice in the settings is written to disk at once: the node values are read while the
    ''' window is still open, before any save or close.
    ''' </summary>
    <Fact>
    Public Sub SettingsChoicesAreSavedAndReadBackAtTheNextStart()
        Const home As String = "http://127.0.0.1:9/home"
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim page = OpenSettings(main)
                   Ctl(Of TextBox)(page, "txtUrlHome").Text = home
                   ' Commits the typed home address; the file checks below include it.
                   Ctl(Of Button)(page, "btnCurrentUrl").PerformClick()
                   Ctl(Of RadioButton)(page, "rbS3").Checked = True
                   Ctl(Of CheckBox)(page, "cbTabAlignment").Checked = True
                   Ctl(Of CheckBox)(page, "cbMultiTab").Checked = True
                   Ctl(Of CheckBox)(page, "cbDualMode").Checked = True
                   Ctl(Of CheckBox)(page, "cbScroll").Checked = True
                   Ctl(Of CheckBox)(page, "cbPopUp").Checked = False
                   Ctl(Of CheckBox)(page, "cbReadMode").Checked = True
                   Ctl(Of CheckBox)(page, "cbDeleteHistory").Checked = True
                   Ctl(Of NumericUpDown)(page, "nud1").Value = 20
                   Ctl(Of RadioButton)(page, "rb2").Checked = True
                   ' Node(6) holds the chosen search engine's name and Node(8) holds the numeric
                   ' box's value, both as text.
                   Assert.Equal({"True", "True", home, "Yandex", "20", "False"}, {Node(4), Node(13), Node(5), Node(6), Node(8), Node(12)})
                   main.Dispose()
               End Sub)
        ' Drops the in-memory values, so the second start reads the settings as they were saved.
        Bellanex.My.MySettings.Default.Reload()
        Ui.Run(Sub()
                   Dim main = Program.Start(keepData:=True)
                   Assert.Equal(home, main.tsNavigatorHomePage.Text)
                   ' The search button's tool tip carries the chosen engine's search address.
                   Assert.Equal("https://yandex.com/search/?text=", main.tsNavigatorSearchButton.ToolTipText)
                   ' The tab-alignment choice puts the tabs at the bottom, and the multiple-tab
                   ' choice makes them wrap onto several rows.
                   Assert.Equal(TabAlignment.Bottom, main.tcCenter200.Alignment)
                   Assert.True(main.tcCenter200.Multiline)
                   ' The dual-mode choice leaves the second browser panel shown.
                   Assert.False(main.scAllBrowser.Panel2Collapsed)
                   ' The new start opens the stored home page, not the start page, so the start
                   ' page is loaded first to make the settings link available.
                   Program.Go(main.getCurrentBrowser(), StartPage)
                   Dim page = OpenSettings(main)
                   Assert.Equal("Yandex", Node(6))
                   Assert.True(Ctl(Of RadioButton)(page, "rbS3").Checked)
                   Assert.Equal(home, Ctl(Of TextBox)(page, "txtUrlHome").Text)
                   For Each name As String In {"cbTabAlignment", "cbMultiTab", "cbDualMode", "cbScroll", "cbReadMode", "cbDeleteHistory"}
                       Assert.True(Ctl(Of CheckBox)(page, name).Checked, name)
                   Next
                   Assert.False(Ctl(Of CheckBox)(page, "cbPopUp").Checked)
                   Assert.Equal(20D, Ctl(Of NumericUpDown)(page, "nud1").Value)
                   Assert.True(Ctl(Of RadioButton)(page, "rb2").Checked)
                   ' Switching the engine back writes the new name at once, as the next assertion
                   ' shows. Choosing rb3 must leave SearchUpdates as Start set it.
                   Ctl(Of RadioButton)(page, "rbS1").Checked = True
                   Ctl(Of RadioButton)(page, "rb3").Checked = True
                   Assert.Equal("Google", Node(6))
                   Assert.Equal("Never", Bellanex.My.MySettings.Default.SearchUpdates)
                   main.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' A second start then checks that the program reads the user's file back.
    ''' </summary>
    <Fact>
    Public Sub ALoggedInUsersChoicesGoToItsOwnFileAndAreReadBack()
        Dim userFile, sharedFile As String
        Using web As New TestServer()
            web.Add("home.html", "text/html", "<html><head><title>Ann's home</title></head><body>home</body></html>")
            Ui.Run(Sub()
                       ' A first start and close creates the data files, settings.xml among them,
                       ' that are copied below.
                       Start().Dispose()
                       ' The user's file is named from the user name plus "Load.xml", inside the
                       ' Users folder of the data.
                       userFile = Path.Combine(Data.Folder, "Users", "annLoad.xml")
                       ' A copy of the shared settings gives the user a complete file with the
                       ' same node layout.
                       File.Copy(Data.Sys("settings.xml"), userFile)
                       ' Set before the start, so the program uses the user's file from launch.
                       Bellanex.My.MySettings.Default.CurrentUser = "ann"
                       Dim main = Program.Start(keepData:=True)
                       ' Snapshot of the shared file taken after the start; it must stay identical
                       ' through all the changes below.
                       sharedFile = File.ReadAllText(Data.Sys("settings.xml"))
                       Dim page = OpenSettings(main)
                       ' The blank-page button writes about:blank into the user's file as the home
                       ' page, at once.
                       Ctl(Of Button)(page, "btnBlankUrl").PerformClick()
                       Assert.Equal("about:blank", Node(5, userFile))
                       Ctl(Of TextBox)(page, "txtUrlHome").Text = web.Url("home.html")
                       Ctl(Of Button)(page, "btnCurrentUrl").PerformClick()
                       ' Flipped from whatever it was, so a change is written whatever the
                       ' starting value.
                       Ctl(Of CheckBox)(page, "cbScroll").Checked = Not Ctl(Of CheckBox)(page, "cbScroll").Checked
                       Ctl(Of RadioButton)(page, "rbS2").Checked = True
                       ' Read from the user's file: the home address, the engine name and the
                       ' scroll choice.
                       Assert.Equal({web.Url("home.html"), "Bing", "False"}, {Node(5, userFile), Node(6, userFile), Node(14, userFile)})
                       ' None of the changes touched the shared file.
                       Assert.Equal(sharedFile, File.ReadAllText(Data.Sys("settings.xml")))
                       main.Dispose()
                   End Sub)
            ' Drops the in-memory values. The next start must still open the user's home page, so
            ' the user choice has to come from the saved settings.
            Bellanex.My.MySettings.Default.Reload()
            Ui.Run(Sub()
                       Dim main = Program.Start(keepData:=True)
                       ' The first tab opens the user's home page, which shows the user's file is
                       ' read at start.
                       Assert.Equal(web.Url("home.html"), main.getCurrentBrowser().Url.ToString())
                       Assert.Equal(web.Url("home.html"), main.tsNavigatorHomePage.Text)
                       Assert.Equal(sharedFile, File.ReadAllText(Data.Sys("settings.xml")))
                       main.Dispose()
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Pages and forms created after a language change must use it; pages already open are not
    ''' checked.
    ''' </summary>
    <Fact>
    Public Sub ChosenLanguageIsStoredAndUsedByThePagesAndFormsOpenedNext()
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim page = OpenSettings(main)
                   ' Choosing Spanish stores the "es-AR" culture immediately.
                   Ctl(Of RadioButton)(page, "rbSpanish").Checked = True
                   Assert.Equal("es-AR", Bellanex.My.MySettings.Default.CurrentCulture)
                   ' A new tab shows the start page, whose text must now be the Spanish one.
                   main.addNewTab()
                   ' The page text arrives only after navigation, so it is polled.
                   Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().Controls(0).Text.Contains("Mostrar configuraciones")))
                   Ctl(Of RadioButton)(page, "rbEnglish").Checked = True
                   Assert.Equal("en-US", Bellanex.My.MySettings.Default.CurrentCulture)
                   ' A form created and shown after the switch; the UI thread's culture must then
                   ' match the stored choice.
                   Using about As New Bellanex.frmAbout()
                       about.Show()
                       Assert.Equal("en-US", Threading.Thread.CurrentThread.CurrentUICulture.Name)
                   End Using
                   main.addNewTab()
                   Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().Controls(0).Text.Contains("Show settings")))
                   main.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutPageOfTheSettingsSearchesUpdatesAndTellsTheAnswer()
        Using web As New TestServer()
            Ui.Run(Sub()
                       Dim main = Start()
                       ' The "About" link on the start page opens the settings straight at their
                       ' "x6" tab.
                       Dim page = OpenSettings(main, "About")
                       Assert.Equal("x6", Ctl(Of TabControl)(page, "tcSettings").SelectedTab.Name)
                       Assert.Contains(Bellanex.My.MyProject.Application.Info.Version.ToString(), Ctl(Of Label)(page, "lblVersion").Text)
                       ' Publishing the running version means the check finds nothing newer.
                       Publish(web, Bellanex.My.MyProject.Application.Info.Version.ToString())
                       Ctl(Of Button)(page, "btnSearchNow").PerformClick()
                       ' With no newer version, the up-to-date form appears; closing it lets the
                       ' next check run.
                       Shown(Of Bellanex.frmUpdateMsgOK)().Close()
                       ' An address the server does not serve, so the check receives an HTTP
                       ' error.
                       Bellanex.My.MySettings.Default.UpdateUrl = web.Url("missing.xml")
                       Using answer = Ui.AnswerMessageBoxes("OK")
                           Ctl(Of Button)(page, "btnSearchNow").PerformClick()
                           Assert.True(Ui.WaitFor(Function() answer.Messages.Count > 0))
                           ' The error message box carries the 404 status code.
                           Assert.Contains("404", answer.Messages(0))
                       End Using
                       main.Dispose()
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The stored date is nine days old, more than a week, so the first start must check. The check
    ''' then stores today's date, so the second start must not check.
    ''' </summary>
    <Fact>
    Public Sub WeeklyUpdateCheckRunsAtTheFirstStartAWeekOnAndKeepsItsDate()
        Using web As New TestServer()
            Ui.Run(Sub()
                       ' Start is not used here because it would launch the program before the
                       ' weekly setting and the date are in place.
                       Data.Reset()
                       Publish(web, "99.0.0.0")
                       Bellanex.My.MySettings.Default.SearchUpdates = "Week"
                       Bellanex.My.MySettings.Default.SearchUpdatesDate = Now.AddDays(-9)
                       Using answer = Ui.AnswerMessageBoxes("No")
                           ' The answerer is in place before the start because the check runs
                           ' during start-up.
                           Dim main = Program.Start(keepData:=True)
                           Assert.True(Ui.WaitFor(Function() answer.Messages.Count > 0), "No weekly check.")
                           Assert.Contains("99.0.0.0", answer.Messages(0))
                           main.Dispose()
                       End Using
                   End Sub)
            ' Reads back what the program saved, not the value the test set.
            Bellanex.My.MySettings.Default.Reload()
            ' Compared by date only, since the stored value can include the time of day.
            Assert.Equal(Today, Bellanex.My.MySettings.Default.SearchUpdatesDate.Date)
            Ui.Run(Sub()
                       Using answer = Ui.AnswerMessageBoxes("No")
                           Dim main = Program.Start(keepData:=True)
                           ' Gives a late check three seconds to show a message before concluding
                           ' that none came.
                           Ui.Pump(3)
                           Assert.Empty(answer.Messages)
                           main.Dispose()
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The engine is added through the dialog that "More..." opens. It is then picked from the list
    ''' and used by the address box.
    ''' </summary>
    <Fact>
    Public Sub AddedSearchEngineIsListedAndSearchesWithItsAddress()
        Using web As New TestServer()
            web.Add("find", "text/html", "<html><head><title>Found</title></head><body>results</body></html>")
            Ui.Run(Sub()
                       Dim main = Start()
                       ' The default instance is the one the program itself uses, so the added
                       ' engine shows up in its list.
                       Dim suggest As Bellanex.frmOnlineSearch = Bellanex.My.MyProject.Forms.frmOnlineSearch
                       suggest.Show()
                       ' Registered before the click on "More...", which opens the add dialog
                       ' modally.
                       WhenShown(Of Bellanex.frmAddEngine)(Sub(add)
                                                               add.txtName.Text = "Local"
                                                               ' The search words are appended to this address, so
                                                               ' searching for "kittens" must lead to
                                                               ' find?q=kittens.
                                                               add.txtUrl.Text = web.Url("find?q=")
                                                               add.btnAdd.PerformClick()
                                                           End Sub)
                       Dim more As ToolStripItem = suggest.tsLoadhistory.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "More...")
                       ' Returns only after WhenShown has filled in the dialog, added the engine
                       ' and closed it.
                       ClickItem(more)
                       ' Single fails if the engine is missing or is listed twice.
                       Dim local As ToolStripItem = suggest.tsLoadhistory.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Local")
                       suggest.Show()
                       ClickItem(local)
                       ' The selected tab's Tag holds its browser form, and the test types into
                       ' that form's address box.
                       Dim tab As Bellanex.frmBrowser = DirectCast(main.tcCenter200.SelectedTab.Tag, Bellanex.frmBrowser)
                       tab.txtUrl.Text = "kittens"
                       ' Enter in the address box starts the search; OnKeyDown is Protected, so
                       ' reflection is needed.
                       GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(tab.txtUrl, {New KeyEventArgs(Keys.Enter)})
                       ' The address must be the engine's address with the typed words at its end.
                       Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().Url.ToString() = web.Url("find?q=kittens")))
                       main.Dispose()
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' The proxy checkbox works inverted: unchecked turns the proxy on and checked turns it off, as
    ''' the engine preferences below show.
    ''' </summary>
    <Fact>
    Public Sub ProxyIsSetForTheEngineAndTurnedOffAgain()
        ' The engine's global preference store, read after each close of the proxy form.
        Dim prefs As Gecko.GeckoPreferences = Gecko.GeckoPreferences.Default
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim page = OpenSettings(main)
                   ' Fills in the proxy form, which the proxy button opens modally, and closes it
                   ' through its close button so that the values are applied.
                   WhenShown(Of Bellanex.frmSettings)(Sub(proxy)
                                                          proxy.cb1Proxy.Checked = False
                                                          proxy.txtProxyServer.Text = "127.0.0.1"
                                                          proxy.txtProxyPort.Text = "3128"
                                                          proxy.txtDomain.Text = "corp"
                                                          proxy.txtUser.Text = "ann"
                                                          proxy.txtPassword.Text = "secret"
                                                          proxy.btnClose.PerformClick()
                                                      End Sub)
                   Ctl(Of Button)(page, "btnProxy").PerformClick()
                   ' Type 1, with the same server and port for http and ssl; the login joins the
                   ' domain and the user with a backslash.
                   Assert.Equal({"1", "127.0.0.1", "3128", "127.0.0.1", "3128", "corp\ann", "secret"},
                                {"type", "http", "http_port", "ssl", "ssl_port", "login", "password"}.Select(Function(k) CStr(prefs("network.proxy." & k))).ToArray())
                   ' Reload shows that the proxy choice was saved, not just held in memory.
                   Bellanex.My.MySettings.Default.Reload()
                   Assert.True(Bellanex.My.MySettings.Default.ProxyEnabled)
                   WhenShown(Of Bellanex.frmSettings)(Sub(proxy)
                                                          ' The second opening shows every value from the
                                                          ' first one again.
                                                          Assert.Equal({"127.0.0.1", "3128", "corp", "ann", "secret"}, {proxy.txtProxyServer.Text, proxy.txtProxyPort.Text, proxy.txtDomain.Text, proxy.txtUser.Text, proxy.txtPassword.Text})
                                                          proxy.cb1Proxy.Checked = True
                                                          proxy.btnClose.PerformClick()
                                                      End Sub)
                   Ctl(Of Button)(page, "btnProxy").PerformClick()
                   ' Type 0 after the proxy is turned off.
                   Assert.Equal(0, prefs("network.proxy.type"))
                   Bellanex.My.MySettings.Default.Reload()
                   Assert.False(Bellanex.My.MySettings.Default.ProxyEnabled)
                   main.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub BackgroundPictureChosenInThemesIsTheOneTheMainWindowShowsAtTheNextStart()
        ' A 20 by 10 picture filled red, saved in the temp folder so the theme form can load it.
        Dim red As String = Path.Combine(Path.GetTempPath(), "bellanex-red.png")
        Dim scheme As Color
        Using bmp As New Bitmap(20, 10)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(red)
        End Using
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim page = OpenSettings(main)
                   WhenShown(Of Bellanex.frmThemes)(Sub(themes)
                                                        ' The seventh picture box gets the red file and is
                                                        ' then clicked as the mouse would; the confirmation
                                                        ' is answered Yes.
                                                        themes.pb7.ImageLocation = red
                                                        Using Ui.AnswerMessageBoxes("Yes")
                                                            GetType(Control).GetMethod("OnClick", Flags).Invoke(themes.pb7, {EventArgs.Empty})
                                                        End Using
                                                    End Sub)
                   Ctl(Of Button)(page, "btnThemes").PerformClick()
                   ' Node(3) stores which picture was chosen, here "7".
                   Assert.Equal("7", Node(3))
                   ' Pixel (5, 5) lies inside the 20 by 10 picture, so red there means the chosen
                   ' picture is the window's background.
                   Assert.Equal(Color.Red.ToArgb(), DirectCast(main.BackgroundImage, Bitmap).GetPixel(5, 5).ToArgb())
                   ' The colour the theme gave the window, compared again after the restart.
                   scheme = main.BackColor
                   main.Dispose()
               End Sub)
        Bellanex.My.MySettings.Default.Reload()
        Ui.Run(Sub()
                   Dim main = Program.Start(keepData:=True)
                   ' After the reload and a new start, the same picture and colour come back from
                   ' the saved settings.
                   Assert.Equal(Color.Red.ToArgb(), DirectCast(main.BackgroundImage, Bitmap).GetPixel(5, 5).ToArgb())
                   Assert.Equal(scheme, main.BackColor)
                   main.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' Each of the four lists gets two addresses and then loses one. The second start must show
    ''' what is left, and removing all entries from one list must empty its saved setting.
    ''' </summary>
    <Fact>
    Public Sub SecurityListsAreAddedToRemovedFromSavedAndListedBack()
        ' Suffixes of each list's add, remove and remove-all buttons and of its list box.
        Dim lists As String() = {"1", "2", "3", "4"}
        ' The text box each list takes its address from, in the same order as lists.
        Dim boxes As String() = {"txtPopUp", "txtBs", "txtPs", "txtCert"}
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim page = OpenSettings(main)
                   Dim tabs = Ctl(Of TabControl)(page, "tcSettings")
                   ' The security lists are on the "x3" tab of the settings.
                   tabs.SelectedTab = tabs.TabPages("x3")
                   For i As Integer = 0 To 3
                       ' Selects the list's own tab, so its controls are the ones in use.
                       Ctl(Of TabControl)(page, "tcExceptions").SelectedIndex = i
                       For Each site As String In {"http://one.example/", "http://two.example/"}
                           Ctl(Of TextBox)(page, boxes(i)).Text = site
                           Ctl(Of Button)(page, "btnAdd" & lists(i)).PerformClick()
                       Next
                       Dim lb = Ctl(Of ListBox)(page, "lb" & lists(i))
                       ' Selecting by value removes the first address and keeps the second.
                       lb.SelectedItem = "http://one.example/"
                       Ctl(Of Button)(page, "btnRemove" & lists(i)).PerformClick()
                   Next
                   main.Dispose()
               End Sub)
        Bellanex.My.MySettings.Default.Reload()
        ' Only addresses matching the test's pattern are compared, so entries the data held before
        ' do not count.
        Assert.Equal({"http://two.example/"}, Bellanex.My.MySettings.Default.BlockedSites.Cast(Of String)().Where(Function(x) x Like "http://*o.example/"))
        Ui.Run(Sub()
                   Dim main = Program.Start(keepData:=True)
                   Dim page = OpenSettings(main)
                   Dim tabs = Ctl(Of TabControl)(page, "tcSettings")
                   tabs.SelectedTab = tabs.TabPages("x3")
                   For i As Integer = 0 To 3
                       Dim listed = Ctl(Of ListBox)(page, "lb" & lists(i)).Items.Cast(Of String)().Where(Function(x) x Like "http://*o.example/").ToArray()
                       Assert.Equal({"http://two.example/"}, listed)
                   Next
                   Ctl(Of TabControl)(page, "tcExceptions").SelectedIndex = 1
                   ' After remove-all on the second list, BlockedSites is empty, which shows this
                   ' list is the one stored as BlockedSites.
                   Ctl(Of Button)(page, "btnRemoveAll2").PerformClick()
                   Assert.Empty(Ctl(Of ListBox)(page, "lb2").Items)
                   main.Dispose()
               End Sub)
        Bellanex.My.MySettings.Default.Reload()
        Assert.Empty(Bellanex.My.MySettings.Default.BlockedSites)
    End Sub

    <Fact>
    Public Sub DownloadFolderChosenInTheSettingsIsStoredAndShownAgain()
        ' The temp folder is used because it exists on any machine that runs the test.
        Dim folder As String = Path.GetTempPath()
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim page = OpenSettings(main)
                   Dim tabs = Ctl(Of TabControl)(page, "tcSettings")
                   tabs.SelectedTab = tabs.TabPages("x4")
                   Dim link = Ctl(Of LinkLabel)(page, "ll1")
                   ' LinkLabel raises LinkClicked through a Protected method, so the first link is
                   ' clicked through reflection.
                   Dim clickLink As Action = Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Flags).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                   ' The link opens a modal form whose folder box and change button store the
                   ' download folder.
                   WhenShown(Of Bellanex.frmChangeHomeURL)(Sub(change)
                                                               change.txtFolder.Text = folder
                                                               change.btnChange.PerformClick()
                                                           End Sub)
                   clickLink()
                   ' Node(9) holds the stored folder, written at once.
                   Assert.Equal(folder, Node(9))
                   Dim shown As String = Nothing
                   ' The second opening only records what the folder box shows; WhenShown then
                   ' closes the form.
                   WhenShown(Of Bellanex.frmChangeHomeURL)(Sub(change) shown = change.txtFolder.Text)
                   clickLink()
                   Assert.Equal(folder, shown)
                   main.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' Sending fails under the test; the user gets a message that is not the success text, and the
    ''' form keeps the text for another try.
    ''' </summary>
    <Fact>
    Public Sub FeedbackThatCannotBeSentTellsTheUserAndStaysOpen()
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim told As New List(Of String)
                   Dim stayed As Boolean
                   WhenShown(Of Bellanex.frmFeedback)(Sub(feedback)
                                                          ' The box starts with a hint text that contains
                                                          ' "suggestion".
                                                          Assert.Contains("suggestion", feedback.rtb1.Text)
                                                          feedback.rtb1.Text = "Tabs are great"
                                                          Using answer = Ui.AnswerMessageBoxes("OK")
                                                              feedback.btnSend.PerformClick()
                                                              Assert.True(Ui.WaitFor(Function() answer.Messages.Count > 0))
                                                              told.AddRange(answer.Messages)
                                                          End Using
                                                          ' Checked before WhenShown closes the form: it must
                                                          ' still be visible, with its text unchanged.
                                                          stayed = feedback.Visible AndAlso feedback.rtb1.Text = "Tabs are great"
                                                      End Sub)
                   ' The help menu item opens the feedback form modally.
                   Member(Of ToolStripMenuItem)(main, "msSideHelp").PerformClick()
                   Assert.NotEmpty(told(0))
                   Assert.DoesNotContain("Message has been send", told(0))
                   Assert.True(stayed)
                   main.Dispose()
               End Sub)
    End Sub

    ''' <summary>Waits up to a minute for a visible window of the child whose name fits the pattern; gives its id, or Nothing.</summary>
    Private Shared Function WindowOf(child As Process, pattern As String) As String
        Dim id As String = Nothing
        ' Polls for up to 60 seconds. WaitFor's own result is ignored; the caller checks for
        ' Nothing instead.
        Ui.WaitFor(Function()
                       ' xdotool prints one window id per line; the first visible window of the
                       ' child whose name matches the pattern is taken.
                       id = Run("xdotool", "search --onlyvisible --pid " & child.Id & " --name """ & pattern & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
                       Return id IsNot Nothing
                   End Function, 60)
        Return id
    End Function

    ''' <summary>Runs a command and returns what it printed.</summary>
    Private Shared Function Run(file As String, args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' All output is read before waiting for exit, so a full output pipe cannot stop the
            ' command from ending.
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    <Fact>
    Public Sub ErrorMessageShowsAndRestartsTheProgram()
        ' The program runs as a child process: a restart ends the process that asks for it.
        Dim root As String = Path.Combine(Path.GetTempPath(), "bellanex-restart-" & Guid.NewGuid().ToString("N"))
        ' The settings file the child process reads, under the config folder handed to it below.
        Dim settings As String = Path.Combine(root, "config", "Telvilix", "Bellanex SE", "4.0.0.0", "Data", "Sys", "settings.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(settings))
        ' A root element with no child nodes, which the test expects to bring up the error
        ' message.
        File.WriteAllText(settings, "<settings/>")
        Dim start As New ProcessStartInfo("mono", "bellanex.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        ' Points the child's per-user config and data folders into root, so it does not use the
        ' test's own data.
        start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(root, "config")
        start.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(root, "data")
        Ui.Run(Sub()
                   Dim child As Process = Process.Start(start)
                   Try
                       ' Waits for a visible window titled exactly "Error message".
                       Dim window As String = WindowOf(child, "^Error message$")
                       Assert.True(window IsNot Nothing, "No error message.")
                       ' Deleted before the click, so a settings file found later must have been
                       ' written by the new process.
                       File.Delete(settings)
                       ' Gives the window time to settle before its position is read.
                       Ui.Pump(2)
                       ' With --shell, getwindowgeometry prints lines such as X=100 and Y=50.
                       Dim at As String() = Run("xdotool", "getwindowgeometry --shell " & window).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                       ' The click goes to a fixed offset from the window's top-left corner: with
                       ' X=100 and Y=50 it lands at 300, 187.
                       Dim x As Integer = CInt(at.First(Function(l) l.StartsWith("X=")).Substring(2)) + 200
                       Dim y As Integer = CInt(at.First(Function(l) l.StartsWith("Y=")).Substring(2)) + 137
                       Run("xdotool", "mousemove " & x & " " & y & " click 1")
                       ' The first process must end within 30 seconds of the click.
                       Assert.True(child.WaitForExit(30000), "The program did not end.")
                       Dim restarted As Process = Nothing
                       Assert.True(Ui.WaitFor(Function()
                                                  ' A program process found by Programs for root,
                                                  ' other than the first child, counts as the restart.
                                                  restarted = Programs(root).FirstOrDefault(Function(p) p.Id <> child.Id)
                                                  Return restarted IsNot Nothing AndAlso File.Exists(settings)
                                              End Function, 60), "The program did not start again.")
                       ' Ends the restarted process, which the test did not start directly and
                       ' must not leave running.
                       restarted.Kill()
                   Finally
                       If Not child.HasExited Then child.Kill()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsChangedByTheProgramAreKeptWhenItsWindowClosesIt()
        ' The program as a child process (its close ends the process) on a French desktop: it takes
        ' the desktop's language into its settings at start, and closing its last tab closes it.
        Dim root As String = Path.Combine(Path.GetTempPath(), "bellanex-close-" & Guid.NewGuid().ToString("N"))
        Dim start As New ProcessStartInfo("mono", "bellanex.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(root, "config")
        start.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(root, "data")
        ' MONO_IOMAP=all makes Mono ignore case differences in the child's file paths.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' LANG and LC_ALL are both set, so the child's culture is French whichever variable it
        ' reads.
        start.EnvironmentVariables("LANG") = "fr_FR.UTF-8"
        start.EnvironmentVariables("LC_ALL") = "fr_FR.UTF-8"
        Dim child As Process = Process.Start(start)
        Try
            ' The first tab's window is found by its title.
            Dim page As String = WindowOf(child, "^BELLANEX 4$")
            Assert.True(page IsNot Nothing, "No first tab.")
            Threading.Thread.Sleep(1500)
            ' Clicks into the page to give it focus; Ctrl+W then closes the only tab.
            Run("xdotool", "mousemove --window " & page & " 400 300 click 1 key ctrl+w")
            Assert.True(child.WaitForExit(30000), "The program did not end.")
            ' Exactly one user.config must be written under root; Single fails if none was saved.
            Dim config As String = Directory.GetFiles(root, "user.config", SearchOption.AllDirectories).Single()
            ' The saved settings hold fr-FR, the culture taken from the desktop.
            Assert.Contains("<value>fr-FR</value>", File.ReadAllText(config))
        Finally
            If Not child.HasExited Then child.Kill()
            ' Removes the folders the child used, whatever the outcome of the test.
            Directory.Delete(root, True)
        End Try
    End Sub

    <Fact>
    Public Sub AnAcceptedCertificateStillHoldsAtTheNextStart()
        ' An https server on this machine with a self-signed certificate.
        Dim cert As New Security.Cryptography.X509Certificates.X509Certificate2(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "selfsigned.pfx"), "")
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint to build
        ' the address.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim url As String = "https://127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port & "/"
        Dim serve As New Threading.Thread(Sub()
                                              ' Serves one connection after another until the
                                              ' listener stops.
                                              Do
                                                  Try
                                                      Using client = listener.AcceptTcpClient(), ssl As New Net.Security.SslStream(client.GetStream())
                                                          ' The TLS handshake uses the self-signed
                                                          ' certificate, which the browser has to accept
                                                          ' before anything loads.
                                                          ssl.AuthenticateAsServer(cert)
                                                          Dim request As New StreamReader(ssl)
                                                          ' Reads request lines up to the blank line that ends
                                                          ' the headers; the request itself is ignored.
                                                          Do While request.ReadLine() <> ""
                                                          Loop
                                                          Dim page = Text.Encoding.UTF8.GetBytes("<html><head><title>Secure page</title></head><body>Secure text</body></html>")
                                                          ' Content-Length and "Connection: close" tell the
                                                          ' client where the page ends and that the connection
                                                          ' closes after it.
                                                          Dim head = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf & "Content-Length: " & page.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                          ssl.Write(head)
                                                          ssl.Write(page)
                                                      End Using
                                                  Catch ex As Net.Sockets.SocketException
                                                      ' Once listener.Stop runs, AcceptTcpClient throws
                                                      ' SocketException and the thread ends.
                                                      Return ' stopped
                                                  Catch
                                                  End Try
                                              Loop
                                          End Sub) With {.IsBackground = True}
        ' As a background thread, the server does not keep the test process alive.
        serve.Start()
        Dim child As Process = Nothing
        Try
            ' "Continue anyway?" Yes: the page loads.
            Ui.Run(Sub()
                       Dim main = Start()
                       ' The certificate question is answered Yes.
                       Using AnswerMessageBoxes("Yes")
                           Program.Go(main.getCurrentBrowser(), url)
                           ' The title appears once the page has loaded.
                           Assert.True(Ui.WaitFor(Function() main.getCurrentBrowser().DocumentTitle = "Secure page"), "The page did not load.")
                       End Using
                       ' An address an earlier session kept in the accepted list, whose host the engine does not know: it loads, without asking.
                       Dim kept As String = url.Replace("127.0.0.1", "localhost")
                       ' Added directly to the accepted list, as an earlier session would have
                       ' left it.
                       Bellanex.My.MySettings.Default.listOfCertificates.Add(kept)
                       Program.Go(main.getCurrentBrowser(), kept)
                       ' Read right after Go, with no wait and no answerer in place.
                       Assert.Equal("Secure page", main.getCurrentBrowser().DocumentTitle)
                   End Sub)
            ' The next start (a process of its own, same data) opens the page without asking again.
            child = Process.Start(New ProcessStartInfo("mono", "bellanex.exe " & url) With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
            ' The pattern matches a window whose title starts with the page title.
            Ui.Run(Sub() Assert.True(WindowOf(child, "^Secure page") IsNot Nothing, "The page did not load at the next start."))
        Finally
            If child IsNot Nothing AndAlso Not child.HasExited Then child.Kill()
            ' Stopping the listener ends the serving thread through its SocketException branch.
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AnErrorShowsOneMessageWhoseCloseSafelyEndsTheProgram()
        Ui.Run(Sub()
                   Start()
                   Ui.AnswersErrors = True
                   Dim ended As Integer = 0
                   ' The Answer watches for the error form, clicks its close button, counts
                   ' Program.Closings at that moment and then closes the form.
                   Using shown As New Answer(Function(f) TypeOf f Is Bellanex.frmExceptionMsg, Sub(f)
                                                                                            DirectCast(f, Bellanex.frmExceptionMsg).btnClose.PerformClick()
                                                                                            ' Counted inside the handler, right after the close
                                                                                            ' button and before the form itself closes.
                                                                                            ended = Program.Closings.Count
                                                                                            f.Close()
                                                                                        End Sub)
                       ' An error that reaches the UI thread's message loop.
                       Application.OnThreadException(New InvalidOperationException("Broken step"))
                       ' One second of message pumping, for the error form to appear and be
                       ' answered.
                       Ui.Pump(1)
                       ' Exactly one error form was seen for the one error.
                       Assert.Single(shown.Seen)
                   End Using
                   ' Closing the message started exactly one closing of the program.
                   Assert.Equal(1, ended)
               End Sub)
    End Sub

    <Fact>
    Public Sub MediaPageOpensTheProgramsTools()
        Ui.Run(Sub()
                   Dim main = Start()
                   Dim page = OpenSettings(main)
                   Dim tabs = Ctl(Of TabControl)(page, "tcSettings")
                   ' The media tools are on the "x2" tab.
                   tabs.SelectedTab = tabs.TabPages("x2")
                   Ctl(Of Button)(page, "btnDual").PerformClick()
                   ' The dual button shows the second browser panel.
                   Assert.False(main.scAllBrowser.Panel2Collapsed)
                   Ctl(Of Button)(page, "btnGallery").PerformClick()
                   ' The gallery button shows the first panel of the browser split.
                   Assert.False(main.scBellanexBrowser.Panel1Collapsed)
                   Dim shown As New List(Of String)
                   ' Each WhenShown is registered before its button, since the button can open its
                   ' form with ShowDialog.
                   WhenShown(Of Bellanex.frmTabManager)(Sub(f) shown.Add("tab manager"))
                   Ctl(Of Button)(page, "btnTabManager").PerformClick()
                   WhenShown(Of Bellanex.frmOrgFav)(Sub(f) shown.Add("bookmarks"))
                   Ctl(Of Button)(page, "btnBookmarks").PerformClick()
                   WhenShown(Of Bellanex.frmAddSitesGroup)(Sub(f) shown.Add("groups"))
                   Ctl(Of Button)(page, "btnGroups").PerformClick()
                   ' Source code: the button the user finds at the dialog's button spot shows the chosen tab's source,
                   ' also when no icon is stored for the site.
                   IO.File.Delete(Data.Sys("urlIcon.xml"))
                   WhenShown(Of Bellanex.frmChooseTabPage)(Sub(f)
                                                               ' A point five pixels inside the button's top-left
                                                               ' corner.
                                                               Dim at As Point = f.btnSource.Location + New Size(5, 5)
                                                               ' The button is the visible control at that point,
                                                               ' so a click there reaches it and not a control
                                                               ' lying on top.
                                                               Assert.Same(f.btnSource, f.GetChildAtPoint(at, GetChildAtPointSkip.Invisible))
                                                               ' Selects the option for the first tab.
                                                               DirectCast(f.pnTabPages.Controls(0), RadioButton).Checked = True
                                                               f.btnSource.PerformClick()
                                                               shown.Add("source")
                                                           End Sub)
                   Ctl(Of Button)(page, "btnSource").PerformClick()
                   ' All four forms were shown; on failure, the message lists those that were.
                   Assert.True(Ui.WaitFor(Function() shown.Count = 4), String.Join(", ", shown))
                   Dim source = Bellanex.My.MyProject.Forms.frmSourceUrl
                   Assert.True(source.Visible)
                   ' The source form loads the address of the first tab's browser.
                   Assert.Equal(DirectCast(main.tcCenter200.TabPages(0).Controls(0), Gecko.GeckoWebBrowser).Url, source.GeckoSource.Url)
                   main.Dispose()
               End Sub)
    End Sub
End Class
