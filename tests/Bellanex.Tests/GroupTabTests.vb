Imports Bellanex.Tests.BookmarkHistoryTests

' Site groups, the tab manager, the close-all-tabs dialog and the home page, tried from the main window.
Public Class GroupTabTests

    ''' <summary>The URLs the centre tabs show, the new-tab tab left out.</summary>
    Private Shared Function CentreUrls(main As Bellanex.frmMain) As String()
        ' The last tab page is skipped. Each other page must hold a GeckoWebBrowser as its first
        ' control, or the cast throws.
        Return main.tcCenter200.TabPages.Cast(Of TabPage).Take(main.tcCenter200.TabCount - 1).Select(Function(p) CType(p.Controls(0), Gecko.GeckoWebBrowser).Url.ToString()).ToArray()
    End Function

    ''' <summary>Picks a group in the dialog's combo as a user does (open the list, choose).</summary>
    Private Shared Sub ChooseGroup(f As Form, name As String)
        Dim cbo = Member(Of ComboBox)(f, "cboSitesGroup")
        ' The dropdown event is raised before choosing, so whatever the dialog does when its list
        ' opens runs first.
        Raise(cbo, "OnDropDown", EventArgs.Empty)
        cbo.SelectedItem = name
    End Sub

    ''' <summary>Selects one item of a list as a click does (the others lose their selection).</summary>
    Private Shared Sub Pick(list As ListView, index As Integer)
        ' The selection is cleared first so exactly one item ends up selected.
        list.SelectedItems.Clear()
        list.Items(index).Selected = True
    End Sub

    ''' <summary>
    ''' A "Work" group is built from the current page and a typed URL, opened in tabs after closing
    ''' all others, then emptied and deleted while another group stays.
    ''' </summary>
    <Fact>
    Public Sub SiteGroupIsMadeFilledOpenedInTabsAndDeleted()
        Dim a As String = Page("Groupone"), b As String = Page("Grouptwo")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), a)
                   Click(main, "MyGroupsToolStripMenuItem")
                   Dim g = Shown(Of Bellanex.frmAddSitesGroup)()
                   Member(Of TextBox)(g, "txtGroupName").Text = "Work"
                   Click(g, "btnAddGroupName")
                   ChooseGroup(g, "Work")
                   ' The first site is added with no URL typed. The asserts below show it takes
                   ' the current page, named by its host.
                   Click(g, "btnAddSiteToGroup")
                   Member(Of TextBox)(g, "txtUrl").Text = b
                   Member(Of TextBox)(g, "txtFriendlyName").Text = "Second"
                   ChooseGroup(g, "Work")
                   Click(g, "btnAddSiteToGroup")
                   Dim items = Xml("AddGroups.xml").SelectNodes("//Groups[@groupName='Work']/item")
                   ' The items keep the order they were added in.
                   Assert.Equal({"127.0.0.1|" & a, "Second|" & b}, items.Cast(Of XmlElement).Select(Function(i) i.GetAttribute("name") & "|" & i.GetAttribute("url")))
                   Dim tv = Member(Of TreeView)(g, "tv1")
                   ' Nodes(0).Nodes("Work") looks the node up by key under the root, so group
                   ' nodes must be keyed by their name.
                   tv.SelectedNode = tv.Nodes(0).Nodes("Work")
                   main.addNewTab()
                   main.addNewTab()
                   ' With two extra tabs open, checking cb1 means only the group's two pages
                   ' remain afterwards.
                   Member(Of CheckBox)(g, "cb1").Checked = True ' close all tabs first
                   Click(g, "btnOpenGroup")
                   Assert.True(WaitFor(Function() CentreUrls(main).SequenceEqual({a, b})), String.Join(" ", CentreUrls(main)))
                   Click(main, "MyGroupsToolStripMenuItem")
                   g = Shown(Of Bellanex.frmAddSitesGroup)()
                   tv = Member(Of TreeView)(g, "tv1")
                   tv.SelectedNode = tv.Nodes(0).Nodes("Work")
                   ' "Yes" answers the confirmations and "OK" collects any other box. An empty
                   ' errors list proves removing the group raised no error.
                   Using yes = AnswerMessageBoxes("Yes"), errors = AnswerMessageBoxes("OK")
                       Click(g, "btnRemoveSite")
                       Assert.Empty(Xml("AddGroups.xml").SelectNodes("//Groups[@groupName='Work']/item"))
                       Click(g, "btnRemoveGroup")
                       Assert.Empty(errors.Messages)
                   End Using
                   Assert.Null(Xml("AddGroups.xml").SelectSingleNode("//Groups[@groupName='Work']"))
                   ' The "Social" group is untouched, so only the chosen group was deleted.
                   Assert.NotNull(Xml("AddGroups.xml").SelectSingleNode("//Groups[@groupName='Social']"))
               End Sub)
    End Sub

    ''' <summary>
    ''' A group saved as the start-up group opens its sites when the program next starts.
    ''' </summary>
    <Fact>
    Public Sub StartUpGroupOpensItsSitesAtTheNextStart()
        Dim a As String = Page("Morningone"), b As String = Page("Morningtwo")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Click(main, "MyGroupsToolStripMenuItem")
                   Dim g = Shown(Of Bellanex.frmAddSitesGroup)()
                   Member(Of TextBox)(g, "txtGroupName").Text = "Morning"
                   Click(g, "btnAddGroupName")
                   For Each url In {a, b}
                       Member(Of TextBox)(g, "txtUrl").Text = url
                       Member(Of TextBox)(g, "txtFriendlyName").Text = url
                       ChooseGroup(g, "Morning")
                       Click(g, "btnAddSiteToGroup")
                   Next
                   Dim tv = Member(Of TreeView)(g, "tv1")
                   tv.SelectedNode = Nothing
                   Member(Of CheckBox)(g, "cbStartUp").Checked = True
                   Click(g, "btnSave") ' no group picked: nothing to write
                   tv.SelectedNode = tv.Nodes(0).Nodes("Morning")
                   Using AnswerMessageBoxes("Yes")
                       ' The save asks for confirmation, which Yes accepts.
                       Click(g, "btnSave")
                   End Using
               End Sub)
        Ui.Run(Sub()
                   ' keepData keeps the saved files, so this start reads the start-up group.
                   Dim main = Program.Start(keepData:=True)
                   Assert.True(WaitFor(Function() CentreUrls(main).SequenceEqual({a, b})), String.Join(" ", CentreUrls(main)))
               End Sub)
    End Sub

    ''' <summary>
    ''' The tab manager lists each tab by full title with its URL as tooltip and the host's icon. It
    ''' can open a copy of a tab and can close one.
    ''' </summary>
    <Fact>
    Public Sub TabManagerListsTabsWithThumbnailsOpensOneAndRemovesOne()
        ' A title over 35 letters: the window's title shows it cut short.
        Dim a As String = Page("TaboneWithATitleOfMoreThanThirtyFiveLetters"), b As String = Page("Tabtwo")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), a)
                   main.addNewTab()
                   Program.Go(main.getCurrentBrowser(), b)
                   IO.File.Delete(Data.Sys("urlIcon.xml")) ' no stored icon: the window keeps its own
                   ' Modal runs the first action, which shows the dialog, and then acts on the
                   ' dialog once it is shown.
                   Modal(Of Bellanex.frmTabManager)(Sub() Click(main, "TabManagerToolStripMenuItem"),
                       Sub(m)
                           Dim list = Member(Of ListView)(m, "lv1")
                           Assert.Equal({"TaboneWithATitleOfMoreThanThirtyFiveLetters|" & a, "Tabtwo|" & b}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.ToolTipText))
                           Assert.True(list.Items.Cast(Of ListViewItem).All(Function(i) Member(Of ImageList)(m, "imgList").Images.ContainsKey("127.0.0.1") AndAlso i.ImageIndex = Member(Of ImageList)(m, "imgList").Images.IndexOfKey("127.0.0.1")))
                           Pick(list, 0)
                           ' Picking an item selects its tab at once, before any button is
                           ' pressed.
                           Assert.Equal(0, main.tcCenter200.SelectedIndex)
                           ' The copy of the picked tab goes to the end, giving a, b, a.
                           Click(m, "OpenNewTabToolStripMenuItem")
                       End Sub)
                   Assert.Equal({a, b, a}, CentreUrls(main))
                   Modal(Of Bellanex.frmTabManager)(Sub() Click(main, "TabManagerToolStripMenuItem"),
                       Sub(m)
                           Pick(Member(Of ListView)(m, "lv1"), 1)
                           Click(m, "btnDelete")
                       End Sub)
                   ' The removal is only checked after the idle event, so anything the program
                   ' leaves for idle has run.
                   Application.RaiseIdle(EventArgs.Empty)
                   Assert.Equal({a, a}, CentreUrls(main))
                   Assert.Equal(1, main.tcCenter200.SelectedIndex) ' the item that took the removed one's place
                   ' The removed page's URL is also gone from tabUrl.xml.
                   Assert.Null(Xml("tabUrl.xml").SelectSingleNode("//link[@url='" & b & "']"))
               End Sub)
    End Sub

    ''' <summary>
    ''' With a settings tab current, picking an item selects its own tab and Delete closes that tab
    ''' alone, even after an earlier removal has shifted the positions.
    ''' </summary>
    <Fact>
    Public Sub TabManagerItemsSelectAndCloseTheirOwnTabsBesideSettingsAndAfterARemoval()
        Dim b As String = Page("Tabthree"), c As String = Page("Tabfour")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim settings = SettingsTests.OpenSettings(main)
                   For Each url In {b, c}
                       main.addNewTab()
                       Program.Go(main.getCurrentBrowser(), url)
                   Next
                   For Each url In {b, c}
                       ' The settings tab is made current before each round, so the manager always
                       ' opens beside it.
                       main.tcCenter200.SelectedTab = settings
                       Using boxes = AnswerMessageBoxes("OK")
                           Modal(Of Bellanex.frmTabManager)(Sub() Click(main, "TabManagerToolStripMenuItem"),
                               Sub(m)
                                   Assert.Same(settings, main.tcCenter200.SelectedTab)
                                   Dim list = Member(Of ListView)(m, "lv1")
                                   ' Items are found by URL, not position, because the first
                                   ' removal shifts the later tabs.
                                   Pick(list, list.Items.Cast(Of ListViewItem).Single(Function(i) i.ToolTipText = url).Index)
                                   Assert.Equal(url, main.getCurrentBrowser().Url.ToString())
                                   Click(m, "btnDelete")
                               End Sub)
                           ' No OK box appeared, so nothing reported an error.
                           Assert.Empty(boxes.Messages)
                       End Using
                       Application.RaiseIdle(EventArgs.Empty)
                       Dim pages = main.tcCenter200.TabPages.Cast(Of TabPage)
                       ' Every tab's browsers are searched, and none may still show the removed
                       ' URL.
                       Assert.DoesNotContain(url, pages.SelectMany(Function(p) p.Controls.OfType(Of Gecko.GeckoWebBrowser)).Select(Function(g) g.Url.ToString()))
                       Assert.Contains(settings, pages)
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' The close dialog with "remember" checked closes only the current tab, stores the choice, and
    ''' then acts without showing. "Close all" leaves the ads window in place of the main window and
    ''' stores False.
    ''' </summary>
    <Fact>
    Public Sub CloseAllTabsDialogClosesTheCurrentTabOrAllAndRemembers()
        Dim a As String = Page("Closeone"), b As String = Page("Closetwo")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), a)
                   main.addNewTab()
                   Program.Go(main.getCurrentBrowser(), b)
                   Modal(Of Bellanex.frmCloseAllTab)(Sub() Click(main, "btnTclose"),
                       Sub(f)
                           ' The stored choice is the first attribute of the eighth child of
                           ' settings.xml.
                           Member(Of CheckBox)(f, "cb1").Checked = True
                           Click(f, "btnCloseCurrent")
                       End Sub)
                   Application.RaiseIdle(EventArgs.Empty)
                   Assert.Equal({a}, CentreUrls(main))
                   Assert.Equal("True", Xml("settings.xml").DocumentElement.ChildNodes(7).Attributes(0).Value)
                   main.addNewTab()
                   Click(main, "btnTclose")
                   ' With the choice remembered, the button acts without showing the dialog.
                   Assert.Empty(Application.OpenForms.OfType(Of Bellanex.frmCloseAllTab)())
                   Assert.True(Shown(Of Bellanex.frmAds)().Visible)
                   Assert.False(main.Visible)
               End Sub)
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   main.addNewTab()
                   ' Modal expects the dialog, so this run must show it again.
                   Modal(Of Bellanex.frmCloseAllTab)(Sub() Click(main, "btnTclose"), Sub(f) Click(f, "btnCloseAll"))
                   Assert.True(Shown(Of Bellanex.frmAds)().Visible)
                   Assert.Equal("False", Xml("settings.xml").DocumentElement.ChildNodes(7).Attributes(0).Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' The home page is set first to blank and then to the current page. The home button and a
    ''' later start with kept data both load it.
    ''' </summary>
    <Fact>
    Public Sub HomePageFromTheCurrentPageOrBlankIsUsedByTheHomeButtonAndTheNextStart()
        Dim home As String = Page("Homeward"), other As String = Page("Elsewhere")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), home)
                   Modal(Of Bellanex.frmHomePage)(Sub() Click(main, "tsNavigatorHomeChange"),
                       Sub(f)
                           ' rb3 stores about:blank, read back from the sixth child of
                           ' settings.xml.
                           f.rb3.Checked = True
                           f.btnOK.PerformClick()
                       End Sub)
                   Assert.Equal("about:blank", Xml("settings.xml").DocumentElement.ChildNodes(5).Attributes(0).Value)
                   Modal(Of Bellanex.frmHomePage)(Sub() Click(main, "tsNavigatorHomeChange"),
                       Sub(f)
                           ' rb1 takes the page now shown, which is the home page opened above.
                           f.rb1.Checked = True
                           f.btnOK.PerformClick()
                       End Sub)
                   Program.Go(main.getCurrentBrowser(), other)
                   ' The page is changed first so that reaching home proves the button navigated.
                   Click(main, "msSideGoHomePage")
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = home))
               End Sub)
        Ui.Run(Sub()
                   Dim main = Program.Start(keepData:=True)
                   Click(main, "tsNavigatorHomePage")
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = home))
               End Sub)
    End Sub
End Class
