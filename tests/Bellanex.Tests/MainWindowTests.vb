Imports System.Reflection

' The main window's jobs, each tried from the program's start as a user would.
Public Class MainWindowTests

    ''' <summary>A control or menu item the form keeps in a Private WithEvents field.</summary>
    Private Shared Function Part(Of T)(owner As Object, name As String) As T
        ' A WithEvents field is reached through a property of the same name, so the lookup uses
        ' GetProperty with both public and non-public instance flags. A misspelt name makes
        ' GetProperty return Nothing, and GetValue then throws. A value of another type fails in
        ' CType.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner), T)
    End Function

    ''' <summary>
    ''' Takes the page's first child control as its browser. CType throws InvalidCastException if a
    ''' page at that index holds anything else first.
    ''' </summary>
    Private Shared Function Browser(tc As TabControl, i As Integer) As Gecko.GeckoWebBrowser
        Return CType(tc.TabPages(i).Controls(0), Gecko.GeckoWebBrowser)
    End Function

    ''' <summary>
    ''' The frmBrowser that runs a page is found through the page's Tag. A page with no Tag gives
    ''' Nothing.
    ''' </summary>
    Private Shared Function Tab(tc As TabControl, i As Integer) As Bellanex.frmBrowser
        Return CType(tc.TabPages(i).Tag, Bellanex.frmBrowser)
    End Function

    ''' <summary>Moves the pointer over a point of the strip and presses the left button there.</summary>
    Private Shared Sub ClickStrip(tc As Bellanex.TabControlButton, p As Point)
        ' The real cursor is moved first, so any code that reads Cursor.Position during the move
        ' or press finds the same point as the event arguments.
        Cursor.Position = tc.PointToScreen(p)
        ' OnMouseMove is protected, so it is invoked by reflection; this updates the strip's hover
        ' state before the press arrives, as a real pointer would.
        tc.GetType().GetMethod("OnMouseMove", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tc, {New MouseEventArgs(MouseButtons.None, 0, p.X, p.Y, 0)})
        ' This builds the left-button-down message with wParam 1 (left button held) and the point
        ' packed into lParam, y in the high word and x in the low one. For example, (5, 5) gives
        ' (5 << 16) Or 5 = 327685. Negative coordinates would not pack this way.
        Dim m As Message = Message.Create(tc.Handle, &H201, New IntPtr(1), New IntPtr((p.Y << 16) Or p.X))
        ' Invoking WndProc handles the message at once, on this thread, through the control's own
        ' press handling rather than the message queue.
        tc.GetType().GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tc, {m})
    End Sub

    ''' <summary>
    ''' Aims at the close glyph at a tab's right end: half a font height in from the right edge,
    ''' halfway down.
    ''' </summary>
    Private Shared Function GlyphOf(tc As TabControl, i As Integer) As Point
        Dim r As Rectangle = tc.GetTabRect(i)
        ' For a tab rectangle with Right 120, Top 0 and Height 20, and a font height of 13, this
        ' gives (120 - 6, 0 + 10) = (114, 10).
        Return New Point(r.Right - tc.Font.Height \ 2, r.Top + r.Height \ 2)
    End Function

    ''' <summary>
    ''' Title and body are joined without escaping, so a body may carry markup such as a link.
    ''' </summary>
    Private Shared Function Page(title As String, body As String) As String
        Return "<html><title>" & title & "</title><body>" & body & "</body></html>"
    End Function

    ''' <summary>Runs act (a navigation) and waits until the browser's page has come.</summary>
    Private Shared Sub Await(b As Gecko.GeckoWebBrowser, act As Action)
        ' The flag is captured by the handler lambda and polled by WaitFor.
        Dim done As Boolean = False
        Dim h As EventHandler(Of Gecko.Events.GeckoDocumentCompletedEventArgs) = Sub(s, e) done = True
        ' The handler is attached before act runs, so a page that completes during act itself is
        ' still counted.
        AddHandler b.DocumentCompleted, h
        act()
        ' Any DocumentCompleted raised by this browser sets the flag.
        Assert.True(WaitFor(Function() done), "No page came.")
        RemoveHandler b.DocumentCompleted, h
    End Sub

    ''' <summary>Types text in a tab's URL bar and presses Enter there; the key comes up once the page is there.</summary>
    Private Shared Sub Enter(f As Bellanex.frmBrowser, text As String)
        ' The text is placed first, so the Enter handler reads the new address.
        f.txtUrl.Text = text
        ' OnKeyDown is protected and is invoked by reflection, so the box's handlers run without
        ' the box needing keyboard focus. Await waits until that navigation completes.
        Await(f.g1, Sub() f.txtUrl.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtUrl, {New KeyEventArgs(Keys.Enter)}))
        ' The key-up is sent only after the page has loaded, the order the summary describes.
        f.txtUrl.GetType().GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.txtUrl, {New KeyEventArgs(Keys.Enter)})
        ' The suggestions do not open again for the loaded page's title.
        Assert.False(Bellanex.My.MyProject.Forms.frmOnlineSearch.Visible)
    End Sub

    ''' <summary>Runs xdotool (the user's keys and clicks on the display) while the program goes on.</summary>
    Private Shared Sub Xdotool(args As String)
        ' UseShellExecute is False so the tool is started directly from the PATH. The assert fails
        ' the test if it has not exited within WaitFor's limit.
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
            Assert.True(WaitFor(Function() p.HasExited, 30))
        End Using
        ' Pumping afterwards lets the window process the input events the tool produced.
        Ui.Pump(0.5)
    End Sub

    ''' <summary>Answers the next file dialog with the given path.</summary>
    Private Shared Function AnswerFileDialog(file As String) As Timer
        ' A forms timer ticks on the UI thread, so it keeps firing while the dialog's modal loop
        ' blocks the caller's PerformClick.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The form list is copied with ToList, because clicking Save or
                               ' Open closes the dialog and changes OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' The dialog is recognised only by its type name and
                                   ' visibility.
                                   If Not f.Visible OrElse f.GetType().Name <> "DialogForm" Then Continue For
                                   ' The timer is stopped before answering, so each call answers
                                   ' exactly one dialog.
                                   t.Stop()
                                   Dim all As New List(Of Control)
                                   ' Collects the whole control tree, depth first, because the
                                   ' file name box and buttons are nested inside panels.
                                   Dim walk As Action(Of Control) = Sub(c)
                                                                        all.Add(c)
                                                                        For Each k As Control In c.Controls
                                                                            walk(k)
                                                                        Next
                                                                    End Sub
                                   walk(f)
                                   ' The first editable combo box (DropDown style) is taken as the
                                   ' file name field. First throws if the dialog has none.
                                   all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                   ' Mnemonic ampersands are stripped before comparing, so "&Save"
                                   ' matches "Save".
                                   all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save" OrElse b.Text.Replace("&", "") = "Open").PerformClick()
                               Next
                           End Sub
        t.Start()
        ' The caller disposes the timer with Using once the blocking click has returned.
        Return t
    End Function

    ''' <summary>
    ''' A fresh window has its start page and the plus tab, which is always last. Clicking 5 pixels
    ''' inside the plus tab adds a page before it and selects that page (index 1). The fav47 element
    ''' confirms the page is the start page. The menu item named closeTabToolStripMenuItem1 is
    ''' asserted to add a page too, taking the count from 3 to 4.
    ''' </summary>
    <Fact>
    Public Sub NewTabFromThePlusTabsAndTheMenu()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim tc = main.tcCenter200
                   ClickStrip(tc, tc.GetTabRect(tc.TabCount - 1).Location + New Size(5, 5))
                   Assert.Equal(3, tc.TabCount)
                   Assert.Equal(1, tc.SelectedIndex)
                   Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 1))))
                   Assert.NotNull(Browser(tc, 1).Document.GetElementById("fav47"))

                   Part(Of ToolStripItem)(main, "closeTabToolStripMenuItem1").PerformClick()
                   Assert.Equal(4, tc.TabCount)
               End Sub)
    End Sub

    ''' <summary>
    ''' Tabs are built in the order A, B, start page, plus. Closing B by its glyph shifts the start
    ''' page into index 1. The menu then closes that last page and selects A at index 0.
    ''' </summary>
    <Fact>
    Public Sub CloseTabFromTheGlyphAndTheMenus()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim tc = main.tcCenter200
                   Using server As New TestServer()
                       server.Add("a", "text/html", "<html><title>Page A</title><body>a</body></html>")
                       server.Add("b", "text/html", "<html><title>Page B</title><body>b</body></html>")
                       Program.Go(main.getCurrentBrowser(), server.Url("a"))
                       main.addNewTabUrl(server.Url("b"))
                       main.addNewTab()
                       ' The test waits for both added pages to load before clicking, so a late
                       ' load cannot alter the selection.
                       Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 1)) AndAlso Program.Loaded(Browser(tc, 2))))
                       ' The glyph of the middle tab: B goes, the start page slides in and is shown.
                       ClickStrip(tc, GlyphOf(tc, 1))
                       Assert.Equal(3, tc.TabCount)
                       Assert.Equal(1, tc.SelectedIndex)
                       Assert.NotNull(main.getCurrentBrowser().Document.GetElementById("fav47"))
                       ' The menu closes the selected last page: its left neighbour A is shown with its address.
                       Part(Of ToolStripItem)(main, "CerrarPestañaToolStripMenuItem").PerformClick()
                       Assert.Equal(2, tc.TabCount)
                       Assert.Equal(0, tc.SelectedIndex)
                       ' Pumping once lets the address bar take A's address before it is read.
                       Application.DoEvents()
                       Assert.Equal(server.Url("a"), Tab(tc, 0).txtUrl.Text)
                   End Using
                   ' Side pane: closing its only tab collapses it.
                   main.NuevaVentanaAbajoToolStripMenuItem.PerformClick()
                   main.CerrarPestañaToolStripMenuItem1.PerformClick()
                   ' After its only page closes, the side strip keeps only its plus tab, so the
                   ' count is 1 and not 0.
                   Assert.Equal(1, main.tcSide200.TabCount)
                   Assert.True(main.scSecondaryBrowser.Panel2Collapsed)
                   ' Closing the last page, by its glyph or the menu, closes the window.
                   Assert.Empty(Program.Closings)
                   ClickStrip(tc, GlyphOf(tc, 0))
                   Assert.Single(Program.Closings)
                   Part(Of ToolStripItem)(main, "CerrarPestañaToolStripMenuItem").PerformClick()
                   Assert.Equal(2, Program.Closings.Count)
                   Assert.Equal(1, tc.TabCount)
               End Sub)
    End Sub

    ''' <summary>
    ''' Duplicating opens a copy at index 1 without moving the selection off the original. The copy
    ''' loads the same address, and its caption and bar show the page title. The side menu's
    ''' duplicate item, run next, is asserted to add a fourth tab at index 2 and select it.
    ''' </summary>
    <Fact>
    Public Sub DuplicateTab()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim tc = main.tcCenter200
                   Using server As New TestServer()
                       server.Add("a", "text/html", Page("Page A", "a"))
                       Program.Go(main.getCurrentBrowser(), server.Url("a"))
                       main.DuplicateTabToolStripMenuItem.PerformClick()
                       Assert.Equal(3, tc.TabCount)
                       Assert.Equal(0, tc.SelectedIndex)
                       Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 1))))
                       Assert.Equal(server.Url("a"), Browser(tc, 1).Url.ToString())
                       ' The copy's caption and address bar follow its page.
                       Application.DoEvents()
                       Assert.Equal("Page A", tc.TabPages(1).Text.Trim())
                       Assert.Equal("Page A", Tab(tc, 1).txtUrl.Text)
                       Part(Of ToolStripItem)(main, "msSideDuplicateTab").PerformClick()
                       Assert.Equal(4, tc.TabCount)
                       Assert.Equal(2, tc.SelectedIndex)
                       Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 2))))
                       Assert.Equal(server.Url("a"), main.getCurrentBrowser().Url.ToString())
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The spawned program is found by its config home, the parent of XDG_CONFIG_HOME. The Finally
    ''' block kills every match, so a failed wait leaves no process behind.
    ''' </summary>
    <Fact>
    Public Sub NewWindowStartsTheProgramAgain()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim home As String = Path.GetDirectoryName(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"))
                   main.tsNewWindow.PerformClick()
                   Try
                       Assert.True(WaitFor(Function() Programs(home).Count = 1))
                   Finally
                       For Each p In Programs(home)
                           p.Kill()
                       Next
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' An address given on the command line opens as an extra page next to the start page and the
    ''' plus tab, and is shown.
    ''' </summary>
    <Fact>
    Public Sub TheAddressOfANewWindowOpensInATab()
        Ui.Run(Sub()
                   Using server As New TestServer()
                       server.Add("a", "text/html", Page("Page A", "a"))
                       Dim main = Program.Start(commandLine:={server.Url("a")})
                       Assert.Equal(3, main.tcCenter200.TabCount)
                       Assert.Equal(server.Url("a"), main.getCurrentBrowser().Url.ToString())
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The test adds a page, then counts completed loads per browser. Reload affects only the
    ''' selected tab (index 1); the 0.3-second pump gives tab 0 time to show any stray reload.
    ''' Reload-all must then reload both original browsers.
    ''' </summary>
    <Fact>
    Public Sub ReloadTabAndAllTabs()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim tc = main.tcCenter200
                   main.addNewTab()
                   Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 1))))
                   Dim loads(1) As Integer
                   For i As Integer = 0 To 1
                       ' The loop variable is copied into k because a VB lambda that captured i
                       ' directly would share one variable and count into loads(2).
                       Dim k As Integer = i
                       AddHandler Browser(tc, i).DocumentCompleted, Sub(o, e) loads(k) += 1
                   Next
                   main.RecargarToolStripMenuItem.PerformClick()
                   Assert.True(WaitFor(Function() loads(1) = 1))
                   Ui.Pump(0.3)
                   Assert.Equal(0, loads(0))
                   ' A settings tab (the start page's "Show settings") holds no browser: it is passed over.
                   Dim view = CType(Browser(tc, 1).Controls(0), RichTextBox)
                   ' One character past the start of the link, offset by (1, 2) pixels, keeps the
                   ' click inside the text.
                   Dim at As Point = view.GetPositionFromCharIndex(view.Text.IndexOf("Show settings") + 1) + New Size(1, 2)
                   ' OnMouseDown and OnMouseUp are protected on Control, so they are taken from
                   ' Control and invoked in press-then-release order.
                   For Each name As String In {"OnMouseDown", "OnMouseUp"}
                       GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(view, {New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)})
                   Next
                   ' The selected tab's caption starts with "bellanex:" once the settings are
                   ' shown.
                   Assert.StartsWith("bellanex:", tc.SelectedTab.Text)
                   main.ReloadAllTabsToolStripMenuItem.PerformClick()
                   Assert.True(WaitFor(Function() loads(0) = 1 AndAlso loads(1) = 2))
               End Sub)
    End Sub

    ''' <summary>
    ''' The side pane starts collapsed and opens with one page plus its own plus tab. That plus tab
    ''' adds pages just as the centre one does. Hiding the pane keeps its three tabs, and Answer
    ''' presses "Close current" on the dialog the close button opens, so only a centre page goes (3
    ''' to 2).
    ''' </summary>
    <Fact>
    Public Sub OpenAndCloseTheSidePane()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   main.addNewTab()
                   Assert.True(main.scAllBrowser.Panel2Collapsed)
                   main.NuevaVentanaAbajoToolStripMenuItem.PerformClick()
                   Assert.False(main.scAllBrowser.Panel2Collapsed)
                   Assert.False(main.scSecondaryBrowser.Panel1Collapsed)
                   Dim side = main.tcSide200
                   Assert.Equal(2, side.TabCount)
                   Assert.True(WaitFor(Function() Program.Loaded(main.getCurrentBrowserSide())))
                   Assert.NotNull(main.getCurrentBrowserSide().Document.GetElementById("fav47"))
                   ' The side pane's plus tab opens a new tab there.
                   ClickStrip(side, side.GetTabRect(side.TabCount - 1).Location + New Size(5, 5))
                   Assert.Equal(3, side.TabCount)
                   Assert.True(WaitFor(Function() Program.Loaded(Browser(side, 1))))
                   Part(Of ToolStripItem)(main, "tsClose").PerformClick()
                   Assert.True(main.scAllBrowser.Panel2Collapsed)
                   ' The close button's "Close current" then closes the centre tab, not the hidden side one.
                   Using New Answer(Function(f) TypeOf f Is Bellanex.frmCloseAllTab, Sub(f) CType(f, Bellanex.frmCloseAllTab).btnCloseCurrent.PerformClick())
                       main.btnTclose.PerformClick()
                   End Using
                   Assert.Equal(2, main.tcCenter200.TabCount)
                   Assert.Equal(3, side.TabCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub GoToAnAddressOrSearchFromTheUrlBar()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim f = Tab(main.tcCenter200, 0)
                   Using server As New TestServer()
                       server.Add("a", "text/html", Page("Page A", "a"))
                       server.Add("b", "text/html", Page("Page B", "b"))
                       ' The bar shows once the tab starts loading a page.
                       Program.Go(f.g1, server.Url("a"))
                       ' Program.Go is expected to have started loading by the time it returns,
                       ' since the bar is checked right after it.
                       Assert.True(f.pnTop.Visible)
                       Enter(f, server.Url("b"))
                       Assert.Equal(server.Url("b"), f.g1.Url.ToString())
                   End Using
                   Enter(f, "www.example.org/x")
                   Assert.Equal("http://www.example.org/x", f.g1.Url.ToString())
                   Enter(f, "example.com")
                   Assert.Equal("http://www.example.com/", f.g1.Url.ToString())
                   ' The main window's own completion of an address likewise.
                   Assert.Equal({"http://www.example.org/x", "http://www.example.com", "http://localhost:8080/a.html", "ftp://example.org/f"},
                                {"www.example.org/x", "example.com", "localhost:8080/a.html", "ftp://example.org/f"}.Select(AddressOf main.FixAddress))
                   ' Words go to the engine chosen in the search button's list.
                   Dim bing = main.tsNavigatorSearchButton.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Bing")
                   bing.PerformClick()
                   Enter(f, "blue fish")
                   Assert.Equal(bing.ToolTipText & "blue%20fish", f.g1.Url.AbsoluteUri)
                   ' The search box sends its words to that engine too, the query encoded.
                   Dim box = Part(Of ToolStripTextBox)(main, "tsNavigatorSearchBar")
                   box.Text = "fish & chips"
                   ' The inner TextBox of the ToolStripTextBox gets the key, through Control's
                   ' protected OnKeyDown, inside Await so the search navigation completes first.
                   Await(f.g1, Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box.TextBox, {New KeyEventArgs(Keys.Enter)}))
                   Assert.Equal(bing.ToolTipText & "fish%20%26%20chips", f.g1.Url.AbsoluteUri)
               End Sub)
    End Sub

    ''' <summary>
    ''' Real X input through xdotool: one click focuses the bar, ctrl+a and BackSpace clear it, then
    ''' nine characters are typed 100 ms apart. The suggestions must be open and the bar must hold
    ''' every typed key.
    ''' </summary>
    <Fact>
    Public Sub TypingInTheUrlBarKeepsEveryKeyWhileTheSuggestionsShow()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim f = Tab(main.tcCenter200, 0)
                   Using server As New TestServer()
                       server.Add("a", "text/html", Page("Page A", "a"))
                       Program.Go(f.g1, server.Url("a"))
                   End Using
                   ' The user clicks into the bar, clears it and types at about ten keys a second.
                   Dim at As Point = f.txtUrl.PointToScreen(New Point(f.txtUrl.Width \ 2, f.txtUrl.Height \ 2))
                   Xdotool("mousemove " & at.X & " " & at.Y & " click 1")
                   Xdotool("key ctrl+a BackSpace")
                   Xdotool("type --delay 100 ""blue fish""")
                   Assert.True(Bellanex.My.MyProject.Forms.frmOnlineSearch.Visible)
                   Assert.Equal("blue fish", f.txtUrl.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Visiting A and then B puts A in the history. Typing "page" fills the suggestions list, and a
    ''' real double click (two clicks 80 ms apart, 5 pixels inside the item) on "Page A" navigates
    ''' there. After a one-second pump the suggestions must be closed.
    ''' </summary>
    <Fact>
    Public Sub DoubleClickingASuggestionOpensIt()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim f = Tab(main.tcCenter200, 0)
                   Using server As New TestServer()
                       server.Add("a", "text/html", Page("Page A", "a"))
                       server.Add("b", "text/html", Page("Page B", "b"))
                       Program.Go(f.g1, server.Url("a"))
                       Program.Go(f.g1, server.Url("b"))
                       ' Typing shows the suggestions, the visited page A among them.
                       Dim at As Point = f.txtUrl.PointToScreen(New Point(f.txtUrl.Width \ 2, f.txtUrl.Height \ 2))
                       Xdotool("mousemove " & at.X & " " & at.Y & " click 1")
                       Xdotool("key ctrl+a BackSpace")
                       Xdotool("type --delay 100 page")
                       Dim list As ListView = Bellanex.My.MyProject.Forms.frmOnlineSearch.lv1
                       ' First throws if no suggestion has that exact text.
                       Dim item As ListViewItem = list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Page A")
                       at = list.PointToScreen(item.Bounds.Location + New Size(5, 5))
                       Await(f.g1, Sub() Xdotool("mousemove " & at.X & " " & at.Y & " click --repeat 2 --delay 80 1"))
                       Assert.Equal(server.Url("a"), f.g1.Url.ToString())
                       Ui.Pump(1)
                       Assert.False(Bellanex.My.MyProject.Forms.frmOnlineSearch.Visible)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The three menu items toggle the menu bar, command bar and links bar in that order. The first
    ''' three child nodes of settings.xml hold their states in their first attribute. The window is
    ''' disposed and started again with keepData, so the saved states are read back at start.
    ''' </summary>
    <Fact>
    Public Sub ShowAndHideTheBarsKeptForTheNextStart()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim items = {"menuBarToolStripMenuItem", "commandBarToolStripMenuItem", "linksBarToolStripMenuItem"}
                   Dim bars As Control() = {main.msBarMenu, main.tsBottom, main.msBarFav}
                   For i As Integer = 0 To 2
                       Assert.False(bars(i).Visible)
                       Part(Of ToolStripItem)(main, items(i)).PerformClick()
                       Assert.True(bars(i).Visible)
                   Next
                   Dim doc As New Xml.XmlDocument()
                   doc.Load(Data.Sys("settings.xml"))
                   For i As Integer = 0 To 2
                       Assert.Equal("True", doc.DocumentElement.ChildNodes(i).Attributes(0).Value)
                   Next
                   ' Disposing before the second Start leaves one window reading and writing the
                   ' same settings file.
                   main.Dispose()
                   main = Program.Start(keepData:=True)
                   bars = {main.msBarMenu, main.tsBottom, main.msBarFav}
                   For i As Integer = 0 To 2
                       Assert.True(bars(i).Visible)
                       Part(Of ToolStripItem)(main, items(i)).PerformClick()
                       Assert.False(bars(i).Visible)
                   Next
                   doc.Load(Data.Sys("settings.xml"))
                   Assert.Equal("False", doc.DocumentElement.ChildNodes(0).Attributes(0).Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each press goes through Control's protected OnMouseDown at (50, 5) with the left button. The
    ''' window, and the add-bookmark dialog after it, must still be visible once the press returns.
    ''' </summary>
    <Fact>
    Public Sub PressingTheHeaderHandsTheWindowToTheMove()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   ' The header's press releases the capture and sends the window the caption press (user32 both).
                   Dim press As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic)
                   press.Invoke(main.pnTopBar, {New MouseEventArgs(MouseButtons.Left, 1, 50, 5, 0)})
                   Assert.True(main.Visible)
                   ' So does the header of a dialog that declares them with Declare (the tab's add-bookmark dialog).
                   Part(Of ToolStripItem)(Tab(main.tcCenter200, 0), "tsAddToFavorites").PerformClick()
                   Dim add = Bellanex.My.MyProject.Forms.frmAddFavorites
                   press.Invoke(Part(Of Control)(add, "pnT"), {New MouseEventArgs(MouseButtons.Left, 1, 50, 5, 0)})
                   Assert.True(add.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' The menu bar and command bar are shown first, so full screen's hiding of them is observable.
    ''' </summary>
    <Fact>
    Public Sub FullScreenHidesTheBars()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Part(Of ToolStripItem)(main, "menuBarToolStripMenuItem").PerformClick()
                   Part(Of ToolStripItem)(main, "commandBarToolStripMenuItem").PerformClick()
                   Part(Of ToolStripItem)(main, "msSizeFullScreen").PerformClick()
                   Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
                   Assert.False(main.msBarMenu.Visible)
                   Assert.False(main.tsBottom.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Bold is applied to the whole selected text. Each format is saved, the editor cleared and the
    ''' file loaded back, with the file dialog answered by AnswerFileDialog. The rtf file must begin
    ''' with an RTF header.
    ''' </summary>
    <Fact>
    Public Sub SideTextEditorFormatsSavesLoadsAndPreviews()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   main.OpenTextEditionToolStripMenuItem.PerformClick()
                   Assert.False(main.scAllBrowser.Panel2Collapsed)
                   Assert.False(main.scSecondaryBrowser.Panel2Collapsed)
                   Dim rtb = main.rtb1
                   rtb.Text = "Note"
                   rtb.SelectAll()
                   main.btnBlod.PerformClick()
                   Assert.True(rtb.SelectionFont.Bold)
                   Dim folder As String = Path.Combine(Data.Folder, "notes")
                   Directory.CreateDirectory(folder)
                   For Each name As String In {"n.rtf", "n.txt"}
                       Dim file As String = Path.Combine(folder, name)
                       ' The timer must run before the click, because PerformClick blocks until
                       ' the dialog closes.
                       Using AnswerFileDialog(file)
                           main.btnSave1.PerformClick()
                       End Using
                       Assert.True(IO.File.Exists(file), name)
                       rtb.Clear()
                       Using AnswerFileDialog(file)
                           main.btnLoadFile.PerformClick()
                       End Using
                       ' TrimEnd allows a trailing line break that loading may add.
                       Assert.Equal("Note", rtb.Text.TrimEnd())
                   Next
                   Assert.StartsWith("{\rtf", IO.File.ReadAllText(Path.Combine(folder, "n.rtf")))
                   ' Print preview: Mono's preview needs an installed printer, which this machine lacks, so
                   ' the pages are drawn by the document's own handlers as the preview would draw them.
                   rtb.Text = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Line " & i))
                   Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                   ' BeginPrint runs first, as in a real print job, before any page is drawn.
                   GetType(Bellanex.frmMain).GetMethod("pd1_BeginPrint", flags).Invoke(main, {Nothing, Nothing})
                   Dim pages As Integer = 0
                   Using sheet As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(sheet)
                       Dim e As Drawing.Printing.PrintPageEventArgs
                       Do
                           ' A new event argument is made for each page: 650x900 margins inside an
                           ' 850x1100 sheet. The handler sets HasMorePages on it.
                           e = New Drawing.Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                           GetType(Bellanex.frmMain).GetMethod("pd1_PrintPage", flags).Invoke(main, {Nothing, e})
                           pages += 1
                       Loop While e.HasMorePages AndAlso pages < 50
                   End Using
                   Assert.InRange(pages, 2, 6)
               End Sub)
    End Sub

    ''' <summary>
    ''' Hovering over the link puts its address in the status text. A real right click then opens
    ''' only the link menu. Open-in-new-tab adds a page at index 1, and both copy items put the link
    ''' on the clipboard.
    ''' </summary>
    <Fact>
    Public Sub PageContextMenuCopiesAndOpensTheLink()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim tc = main.tcCenter200
                   Dim f = Tab(tc, 0)
                   Using server As New TestServer()
                       server.Add("a", "text/html", Page("Page A", "A few words first (the window starts a little left of the screen), then <a href=""b"">to page b</a>"))
                       server.Add("b", "text/html", Page("Page B", "b"))
                       Program.Go(f.g1, server.Url("a"))
                       ' The pointer over the link, then the right button there: the link's menu shows, not the page's as well.
                       Dim view = CType(f.g1.Controls(0), RichTextBox)
                       ' Two characters into "to page b", offset by (1, 3), lands inside the link
                       ' text. The point is then made a screen point for xdotool.
                       Dim at As Point = view.PointToScreen(view.GetPositionFromCharIndex(view.Text.IndexOf("to page b") + 2) + New Size(1, 3))
                       Xdotool("mousemove " & at.X & " " & at.Y)
                       Assert.Equal(server.Url("b"), f.g1.StatusText)
                       Xdotool("click 3")
                       Assert.True(f.menuLinksCenter.Visible)
                       Assert.False(f.menNoLinksCenter.Visible)
                       f.tsmOpenNew.PerformClick()
                       ' The menu is closed by hand, because PerformClick on its item does not go
                       ' through a real click.
                       f.menuLinksCenter.Close()
                       Assert.Equal(3, tc.TabCount)
                       Assert.True(WaitFor(Function() Program.Loaded(Browser(tc, 1))))
                       Assert.Equal(server.Url("b"), Browser(tc, 1).Url.ToString())
                       tc.SelectedIndex = 0
                       Clipboard.Clear()
                       f.CopyLinkToolStripMenuItem1.PerformClick()
                       Assert.Equal(server.Url("b"), Clipboard.GetText())
                       Clipboard.Clear()
                       main.CopyLinkToolStripMenuItem1.PerformClick() ' the main window's own item, on a page with no picture
                       Assert.Equal(server.Url("b"), Clipboard.GetText())
                       ' Open in new window: a new program is started with the link.
                       Dim home As String = Path.GetDirectoryName(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"))
                       f.tsmOpenWindow.PerformClick()
                       Try
                           Assert.True(WaitFor(Function() Programs(home).Count = 1))
                           ' /proc/<id>/cmdline holds arguments separated by NUL characters, so a
                           ' NUL on each side proves the link was passed as one whole argument.
                           Assert.Contains(ControlChars.NullChar & server.Url("b") & ControlChars.NullChar, IO.File.ReadAllText("/proc/" & Programs(home)(0).Id & "/cmdline"))
                       Finally
                           For Each p In Programs(home)
                               p.Kill()
                           Next
                       End Try
                   End Using
               End Sub)
    End Sub


    ''' <summary>
    ''' Setting node 13 is switched on and saved before any key is pressed. PageUp shows the tab's
    ''' top bar and PageDown hides it. The side pane is switched to settings, so
    ''' getCurrentBrowserSide returns Nothing. A page built by mTabPage then sends PageDown and
    ''' PageUp to the main window, which turns borderless and back to Sizable.
    ''' </summary>
    <Fact>
    Public Sub PageKeysHideAndShowTheTabBarsWithTheScrollEffect()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim f = Tab(main.tcCenter200, 0)
                   Dim doc As New Xml.XmlDocument()
                   doc.Load(Data.Sys("settings.xml"))
                   doc.DocumentElement.ChildNodes(13).Attributes(0).Value = "True"
                   doc.Save(Data.Sys("settings.xml"))
                   ' OnKeyDown is protected, so it is invoked on Control through reflection with
                   ' the given key.
                   Dim press = Sub(view As Control, k As Keys) GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(view, {New KeyEventArgs(k)})
                   press(f.g1.Controls(0), Keys.PageUp)
                   Assert.True(f.pnTop.Visible)
                   press(f.g1.Controls(0), Keys.PageDown)
                   Assert.False(f.pnTop.Visible)
                   press(f.g1.Controls(0), Keys.PageUp)
                   Assert.True(f.pnTop.Visible)
                   ' A tab that mTabPage builds takes the main window's own handlers, while the side pane
                   ' shows the settings (no browser there).
                   main.NuevaVentanaAbajoToolStripMenuItem.PerformClick()
                   Assert.True(WaitFor(Function() Program.Loaded(main.getCurrentBrowserSide())))
                   SettingsTests.ClickText(main.getCurrentBrowserSide(), "Show settings")
                   Assert.Null(main.getCurrentBrowserSide())
                   Dim built As New mTabPage()
                   built.addNewTab(main.tcCenter200, "sys", Nothing)
                   Assert.True(WaitFor(Function() Program.Loaded(built._webBrowser)))
                   press(built._webBrowser.Controls(0), Keys.PageDown)
                   Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
                   press(built._webBrowser.Controls(0), Keys.PageUp)
                   Assert.Equal(FormBorderStyle.Sizable, main.FormBorderStyle)
               End Sub)
    End Sub


    ''' <summary>
    ''' A one-letter title is enough for loading to complete and for the tab caption to take it;
    ''' Trim drops any padding around the caption.
    ''' </summary>
    <Fact>
    Public Sub PageWithAOneLetterTitleCompletesAndNamesItsTab()
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Using server As New TestServer()
                       server.Add("a", "text/html", Page("A", "a"))
                       Program.Go(main.getCurrentBrowser(), server.Url("a"))
                       Assert.Equal("A", main.tcCenter200.TabPages(0).Text.Trim())
                   End Using
               End Sub)
    End Sub

End Class
