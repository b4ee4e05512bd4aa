Imports System.Reflection

' Bookmarks and history, tried from the main window as a user would.
Public Class BookmarkHistoryTests
    ' One server for the class, left open: on Mono a closed HttpListener still says IsListening, so
    ' TestServer's thread spins after Dispose and the test host can crash when it unloads.
    Friend Shared ReadOnly web As New TestServer()

    ''' <summary>A control, menu item or field of a form, Private ones included.</summary>
    Friend Shared Function Member(Of T)(o As Object, name As String) As T
        ' The property lookup runs first and the field lookup second, and both include Private and
        ' Friend instance members, so designer-made controls that are not Public can be reached.
        ' If the name matches neither, GetField returns Nothing and the GetValue call throws
        ' NullReferenceException, so a misspelled name fails the test here. A member of the wrong
        ' type fails in the CType cast instead.
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p As PropertyInfo = o.GetType().GetProperty(name, flags)
        ' A property with the given name wins over a field with the same name.
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(o.GetType().GetField(name, flags).GetValue(o), T)
    End Function

    ''' <summary>Clicks the named menu item or button of a form.</summary>
    Friend Shared Sub Click(o As Object, name As String)
        ' The click is chosen by the member's runtime type. ToolStripItem has PerformClick.
        ' LinkLabel has none, so it is handled separately. Anything else is cast to Button, so a
        ' member of any other control type throws InvalidCastException.
        Dim c As Object = Member(Of Object)(o, name)
        If TypeOf c Is ToolStripItem Then
            DirectCast(c, ToolStripItem).PerformClick()
        ElseIf TypeOf c Is LinkLabel Then
            Dim ll As LinkLabel = DirectCast(c, LinkLabel)
            ' The protected OnLinkClicked is called through reflection with the label's first
            ' link, which raises LinkClicked to the form's handlers as a mouse click would. A
            ' LinkLabel gets one link spanning its text by default, so Links(0) exists unless that
            ' list was cleared.
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ll, {New LinkLabelLinkClickedEventArgs(ll.Links(0))})
        Else
            DirectCast(c, Button).PerformClick()
        End If
    End Sub

    ''' <summary>The open form of type T, waiting for it to show.</summary>
    Friend Shared Function Shown(Of T As Form)() As T
        ' WaitFor polls the lambda with a limit of 5, and the lambda stores its match in f as a
        ' side effect, so f holds the form from the last successful poll. Only visible forms
        ' count, so a form that is created but not yet shown is skipped. When several forms match,
        ' the first open one is returned.
        Dim f As T = Nothing
        Assert.True(WaitFor(Function()
                                f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                Return f IsNot Nothing
                            End Function, 5), GetType(T).Name & " did not show.")
        Return f
    End Function

    ''' <summary>
    ''' Registers a page on the shared server whose title and body are built from the name, and
    ''' returns its URL. For example, Page("Beta") serves Beta.html titled "Beta", and the quick-add
    ''' test expects that title as the bookmark's text on the bar.
    ''' </summary>
    Friend Shared Function Page(name As String) As String
        web.Add(name & ".html", "text/html", "<html><head><title>" & name & "</title></head><body>" & name & " text</body></html>")
        Return web.Url(name & ".html")
    End Function

    ''' <summary>
    ''' Reads the file from the data folder on every call, so each assertion sees what the program
    ''' has written to disk by then. The tests call it again after every action rather than keeping
    ''' an earlier document.
    ''' </summary>
    Friend Shared Function Xml(file As String) As XmlDocument
        Dim d As New XmlDocument()
        d.Load(Data.Sys(file))
        Return d
    End Function

    ''' <summary>Runs act on the form of type T once it shows (for dialogs shown with ShowDialog).</summary>
    Friend Shared Function WhenShown(Of T As Form)(act As Action(Of T), Optional fits As Func(Of T, Boolean) = Nothing) As IDisposable
        ' A WinForms timer ticks on the UI thread, so it keeps firing while a ShowDialog call
        ' further down the stack runs its modal loop. It can therefore reach a dialog that blocks
        ' the code that opened it.
        Dim tm As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' The fits filter picks among forms of the same type. AnswerFile
                                ' needs it because it matches plain Form.
                                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (fits Is Nothing OrElse fits(x)))
                                If f Is Nothing Then Return
                                ' The timer is disposed before act runs, which stops it, so act
                                ' runs at most once even if act pumps messages or shows another
                                ' form of type T.
                                tm.Dispose()
                                act(f)
                            End Sub
        tm.Start()
        ' The timer is returned so that a caller can cancel a wait for a form that never shows.
        Return tm
    End Function

    ''' <summary>
    ''' Runs open, which shows a T with ShowDialog, and act on that T while it shows; closes it if act
    ''' left it open, and throws what act threw.
    ''' </summary>
    Friend Shared Sub Modal(Of T As Form)(open As Action, act As Action(Of T))
        ' Because act runs inside a timer tick inside the dialog's modal loop, an exception it
        ' throws would surface in the message loop rather than in the test. It is therefore
        ' caught, stored in err and rethrown once the dialog is gone.
        Dim err As Exception = Nothing
        Dim tm = WhenShown(Of T)(Sub(f)
                            Try
                                act(f)
                            Catch ex As Exception
                                err = ex
                            End Try
                            ' If act left the dialog visible, Close ends ShowDialog so that open()
                            ' returns. Without it the test would wait in the modal loop
                            ' indefinitely.
                            If f.Visible Then f.Close()
                        End Sub)
        open()
        ' This cancels the timer when the dialog never showed, so it cannot fire during a later
        ' step.
        tm.Dispose()
        ' ExceptionDispatchInfo rethrows the stored exception with its original stack trace, so
        ' the failure points into act rather than here.
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>A user name as the program writes it into the rows of its shared files.</summary>
    Friend Shared Function Enc(user As String) As String
        ' Triple DES in ECB mode uses no IV, and the key is the MD5 hash of a fixed ASCII string.
        ' The same user name therefore always encodes to the same text, which lets the tests
        ' compare UserName attributes for equality and put Enc("bob") straight into XPath filters.
        ' For example, "bob" is 3 UTF-8 bytes, padded to one 8-byte block and encoded as 12 Base64
        ' characters. Base64 has no apostrophe, so the result fits inside the single-quoted XPath
        ' literals.
        Using des As New Security.Cryptography.TripleDESCryptoServiceProvider()
            des.Key = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.ASCII.GetBytes("outp9073"))
            des.Mode = Security.Cryptography.CipherMode.ECB
            Dim b As Byte() = Text.Encoding.UTF8.GetBytes(user)
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(b, 0, b.Length))
        End Using
    End Function

    ''' <summary>Answers the next Open/Save file dialog with the given path.</summary>
    Friend Shared Function AnswerFile(file As String) As IDisposable
        ' Only forms whose runtime type is named DialogForm are answered. Because the wait is a
        ' WhenShown, the answer is given once that dialog is visible, even though it is shown
        ' modally from inside the click.
        Return WhenShown(Of Form)(Sub(f)
                                      ' The exact-type test skips classes derived from ComboBox.
                                      ' The topmost remaining box is taken as the file-name field.
                                      ' First throws if the dialog has no such box or no Save/Open
                                      ' button.
                                      Dim name = f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First()
                                      name.Text = file
                                      f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                  End Sub, Function(f) f.GetType().Name = "DialogForm")
    End Function

    ''' <summary>Raises a control's event as the control itself does (its OnX method).</summary>
    Friend Shared Sub Raise(c As Object, onName As String, e As EventArgs)
        ' GetMethod searches the runtime type and its bases for public and protected instance
        ' methods, so inherited OnX methods are found. A missing name gives Nothing and a
        ' NullReferenceException; an overloaded one throws AmbiguousMatchException.
        c.GetType().GetMethod(onName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(c, {e})
    End Sub

    <Fact>
    Public Sub AddPageIntoNewFolderShowsOnBarMenuAndDock()
            Dim url As String = Page("Alpha")
            Ui.Run(Sub()
                       Dim main = Program.Start()
                       Program.Go(main.getCurrentBrowser(), url)
                       Dim stayedOpen As Boolean
                       ' The handler is registered before the dialog is opened below, so its timer
                       ' is already running when the dialog's modal loop starts. Inside the
                       ' dialog, the test creates the folder "Work", then files the current page
                       ' under it with the name "Alpha page".
                       WhenShown(Of Bellanex.frmAddFavorites)(Sub(add)
                                                                  Click(add, "llNewFolder")
                                                                  Member(Of TextBox)(add, "txtFolderName").Text = "Work"
                                                                  Click(add, "btnAddFolder")
                                                                  ' The dialog is expected to stay open after a folder
                                                                  ' is added; the flag is checked only after the
                                                                  ' dialog has closed.
                                                                  stayedOpen = add.DialogResult = DialogResult.None
                                                                  Member(Of ComboBox)(add, "cboFolder").SelectedItem = "Work"
                                                                  Member(Of TextBox)(add, "txtWebSite").Text = "Alpha page"
                                                                  Click(add, "btnAdd")
                                                              End Sub)
                       ' The button part of the split button is expected to open the add dialog.
                       ' Its handler has already run and closed the dialog by the time this call
                       ' returns.
                       main.tsbtnFav.PerformButtonClick()
                       Assert.True(stayedOpen, "Creating a folder closed the dialog.")
                       Dim item = Xml("favorits.xml").SelectSingleNode("//Folder[@folderName='Work']/item")
                       Assert.Equal(url, item.Attributes("url").Value)
                       Assert.Equal("Alpha page", item.Attributes("name").Value)
                       ' After the bar is shown, the new folder must appear there as a menu whose
                       ' first entry carries the bookmark's URL as its tooltip.
                       Click(main, "msSideAddToFavBar")
                       Dim onBar = main.msBarFav.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Work")
                       Assert.Equal(url, onBar.DropDownItems(0).ToolTipText)
                       ' PerformClick opens the split button's drop-down, where the folder is
                       ' listed by name with the bookmark inside. The drop-down is closed again
                       ' before the dock is opened.
                       main.tsbtnFav.PerformClick()
                       Dim inMenu = main.ListaDeFavoritosToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Work")
                       Assert.Equal("Alpha page", inMenu.DropDownItems(0).Text)
                       main.tsbtnFav.DropDown.Close()
                       main.tsBarFavorites.PerformClick()
                       ' The dock's tree is expected to fill after the click rather than during
                       ' it, so the test waits for nodes.
                       Assert.True(WaitFor(Function() main.favTreeView.Nodes.Count > 0))
                       Dim inDock = main.favTreeView.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Work")
                       Assert.Equal("Alpha page", inDock.Nodes(0).Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub MenuBarBookmarksMenuListsTheBookmarksOnceAndOpensOne()
        Dim url As String = Page("Kappa")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), url)
                   ' The add dialog is accepted as it opens, so the bookmark gets the dialog's
                   ' default folder and name. The XPath below expects that default to be the
                   ' folder whose name is empty.
                   WhenShown(Of Bellanex.frmAddFavorites)(Sub(add) Click(add, "btnAdd"))
                   Click(main, "msSideAddToFav")
                   Assert.True(WaitFor(Function() Xml("favorits.xml").SelectSingleNode("//Folder[@folderName='']/item[@url='" & url & "']") IsNot Nothing))
                   ' Moving to another page first means the final URL check can only pass if
                   ' clicking the bookmark navigated.
                   Program.Go(main.getCurrentBrowser(), Page("Lambda"))
                   Click(main, "menuBarToolStripMenuItem")
                   Dim menu = Member(Of ToolStripMenuItem)(main, "msSideFavoritesMenu")
                   ' The menu is shown, hidden and shown again before its items are read. The
                   ' Single checks below fail if reopening the menu adds a second copy of any
                   ' entry.
                   menu.ShowDropDown()
                   menu.HideDropDown()
                   menu.ShowDropDown()
                   Dim items = menu.DropDownItems.Cast(Of ToolStripItem).ToList()
                   Assert.Single(items, Function(i) i.Text = "Google") ' from the Social folder
                   ' Entries carry their URL as tooltip text. Assert.Single returns the one match,
                   ' which is then clicked.
                   Assert.Single(items, Function(i) i.ToolTipText = url).PerformClick()
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = url), "The bookmark did not open.")
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickAddFromBarThenOpenFromDockByUrl()
        Dim url As String = Page("Beta"), other As String = Page("Gamma")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), url)
                   Click(main, "msSideAddToFavBar")
                   IO.File.Delete(Data.Sys("favorits.xml")) ' the first bookmark makes the file anew
                   ' The bar's add button bookmarks the current page under its title, so the entry
                   ' is named after the page ("Beta").
                   main.tsBarAddFav.PerformClick()
                   Assert.Equal(url, main.msBarFav.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Beta").ToolTipText)
                   ' Moving to another page first means the dock's double-click must navigate back
                   ' for the check to pass.
                   Program.Go(main.getCurrentBrowser(), other)
                   main.tsBarFavorites.PerformClick()
                   Assert.True(WaitFor(Function() main.favTreeView.Nodes.Count > 0))
                   Dim node = main.favTreeView.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Beta")
                   ' Left button with a click count of 2 stands for a double-click on the node.
                   Raise(main.favTreeView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = url), "Double-click did not open the bookmark.")
                   ' A right click on the node comes before the context-menu items, which act on
                   ' that node. The test expects three tabs once one extra tab has opened.
                   Raise(main.favTreeView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, 0, 0))
                   Click(main, "openInNewTabToolStripMenuItem")
                   Assert.Equal(3, main.tcCenter200.TabCount)
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = url), "Not opened in a new tab.")
                   Click(main, "AbrirEnVentanaLadoToolStripMenuItem")
                   ' The null-conditional operators allow for no side browser, or no URL, before
                   ' the pane has loaded.
                   Assert.True(WaitFor(Function() main.getCurrentBrowserSide()?.Url?.ToString() = url), "Not opened in the side pane.")
                   main.tsSideFav.PerformClick() ' no link under the pointer: the page is offered
                   Dim add = Shown(Of Bellanex.frmAddFavorites)()
                   ' The add dialog's url member is expected to hold the current page's address.
                   Assert.Equal(url, add.url)
                   add.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheLinkFilesBookmarksShowOnTheBarAndOpen()
        Dim url As String = Page("Zeta")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   ' Bookmarks added through AddFavB are expected to appear on the bar as buttons
                   ' rather than menus once showLinks has run.
                   AddFavB.addFavorit(url, "Zeta")
                   AddFavB.showLinks()
                   Dim b = main.msBarFav.Items.OfType(Of ToolStripButton).Single(Function(i) i.Text = "Zeta")
                   b.PerformClick()
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = url))
               End Sub)
    End Sub

    <Fact>
    Public Sub OrganiserRenamesAndDeletesBookmarksAndFolders()
        Dim url As String = Page("Delta")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   main.addFavorit(url, "Delta", "")
                   ' The organiser opens modally from the menu item, so its controls are driven
                   ' through Modal.
                   Modal(Of Bellanex.frmOrgFav)(Sub() Click(main, "ManageBookmarksToolStripMenuItem"),
                       Sub(org)
                           Dim bookmarks = Member(Of TreeView)(org, "tvOnlyFav"), folders = Member(Of TreeView)(org, "tvFav")
                           ' A new folder is created under the placeholder name "Change me!",
                           ' which is then renamed.
                           Click(org, "btnNewFolder")
                           folders.SelectedNode = folders.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Change me!")
                           Click(org, "btnRenameFolder")
                           ' No edit box is typed into. Raising AfterLabelEdit with the new label
                           ' stands for the user finishing the edit that the rename button began.
                           Raise(folders, "OnAfterLabelEdit", New NodeLabelEditEventArgs(folders.SelectedNode, "Trips"))
                           bookmarks.SelectedNode = bookmarks.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Delta")
                           Click(org, "btnRename")
                           Raise(bookmarks, "OnAfterLabelEdit", New NodeLabelEditEventArgs(bookmarks.SelectedNode, "Delta page"))
                       End Sub)
                   Assert.NotNull(Xml("favorits.xml").SelectSingleNode("//Folder[@folderName='Trips']"))
                   Assert.Equal("Delta page", Xml("favorits.xml").SelectSingleNode("//item[@url='" & url & "']/@name").Value)
                   Assert.Contains(main.msBarFav.Items.Cast(Of ToolStripItem), Function(i) i.Text = "Delta page")
                   ' The organiser's confirmations are answered Yes, so both deletions go ahead.
                   Using AnswerMessageBoxes("Yes")
                       Modal(Of Bellanex.frmOrgFav)(Sub() Click(main, "ManageBookmarksToolStripMenuItem"),
                           Sub(org)
                               Dim bookmarks = Member(Of TreeView)(org, "tvOnlyFav"), folders = Member(Of TreeView)(org, "tvFav")
                               bookmarks.SelectedNode = bookmarks.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Delta page")
                               Click(org, "btnDelete")
                               folders.SelectedNode = folders.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Trips")
                               Click(org, "btnDeleteFolder")
                           End Sub)
                   End Using
                   Assert.Null(Xml("favorits.xml").SelectSingleNode("//Folder[@folderName='Trips']"))
                   Assert.Null(Xml("favorits.xml").SelectSingleNode("//item[@url='" & url & "']"))
                   Assert.DoesNotContain(main.msBarFav.Items.Cast(Of ToolStripItem), Function(i) i.Text = "Delta page")
               End Sub)
    End Sub

    <Fact>
    Public Sub OrganiserRenamesAndDeletesOnlyTheUsersOwnRows()
        Dim url As String = Page("Epsilon")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim fav = Xml("favorits.xml")
                   ' Each row is "folder|user". Bob gets a Trips folder and an unnamed folder,
                   ' each holding an Epsilon item with the test's URL. The running user, encoded
                   ' as "sys" here, gets an empty Trips folder.
                   For Each row In {"Trips|bob", "|bob", "Trips|sys"}
                       Dim user As String = row.Split("|"c)(1)
                       Dim folder = fav.CreateElement("Folder"), item = fav.CreateElement("item")
                       folder.SetAttribute("folderName", row.Split("|"c)(0))
                       folder.SetAttribute("UserName", Enc(user))
                       item.SetAttribute("url", url)
                       item.SetAttribute("name", "Epsilon")
                       item.SetAttribute("UserName", Enc(user))
                       ' Only bob's folders hold an item; the sys Epsilon bookmark is added by the
                       ' program below.
                       If user = "bob" Then folder.AppendChild(item)
                       ' InsertBefore with the first child puts bob's folders at the top, and with
                       ' Nothing it appends. A lookup that took the first row matching only by
                       ' name, folder or URL would therefore reach bob's rows before the user's.
                       fav.DocumentElement.InsertBefore(folder, If(user = "bob", fav.DocumentElement.FirstChild, Nothing))
                   Next
                   fav.Save(Data.Sys("favorits.xml"))
                   main.addFavorit(url, "Epsilon", "")
                   Using AnswerMessageBoxes("Yes")
                       Modal(Of Bellanex.frmOrgFav)(Sub() Click(main, "ManageBookmarksToolStripMenuItem"),
                           Sub(org)
                               Dim bookmarks = Member(Of TreeView)(org, "tvOnlyFav"), folders = Member(Of TreeView)(org, "tvFav")
                               bookmarks.SelectedNode = bookmarks.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Epsilon")
                               Click(org, "btnRename")
                               Raise(bookmarks, "OnAfterLabelEdit", New NodeLabelEditEventArgs(bookmarks.SelectedNode, "Mine"))
                               folders.SelectedNode = folders.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Trips")
                               Click(org, "btnDeleteFolder")
                           End Sub)
                   End Using
                   Dim doc = Xml("favorits.xml")
                   ' Both of bob's Epsilon items must keep their name. The user's Trips folder
                   ' must be gone while bob's remains, and only the user's item is renamed to
                   ' "Mine".
                   Assert.Equal(2, doc.SelectNodes("//Folder[@UserName='" & Enc("bob") & "']/item[@name='Epsilon']").Count)
                   Assert.Null(doc.SelectSingleNode("//Folder[@folderName='Trips'][@UserName='" & Enc("sys") & "']"))
                   Assert.Equal("Mine", doc.SelectSingleNode("//item[@url='" & url & "'][@UserName='" & Enc("sys") & "']/@name").Value)
                   Assert.DoesNotContain(main.msBarFav.Items.Cast(Of ToolStripItem), Function(i) i.Text = "Epsilon")
               End Sub)
    End Sub

    <Fact>
    Public Sub RestoreReplacesTheBookmarksWithAnOlderVersions()
        Dim url As String = Page("Zeta"), old As String = Page("Eta")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim older As String = Path.Combine(Directory.GetParent(Path.GetDirectoryName(Data.Folder)).FullName, "3.9.0.0", "Data", "Sys")
                   main.addFavorit(url, "Zeta", "")
                   Directory.CreateDirectory(older)
                   Dim copy = Xml("favorits.xml")
                   ' The older copy differs only in Zeta's URL, so the assertions can tell which
                   ' file is in place after the restore.
                   copy.SelectSingleNode("//item[@name='Zeta']").Attributes("url").Value = old
                   copy.Save(Path.Combine(older, "favorits.xml"))
                   Try
                       Using AnswerMessageBoxes("Yes")
                           Modal(Of Bellanex.frmOrgFav)(Sub() Click(main, "ManageBookmarksToolStripMenuItem"), Sub(org) Click(org, "btnRestore"))
                       End Using
                   Finally
                       Directory.Delete(Directory.GetParent(older).Parent.FullName, True)
                   End Try
                   Dim fav = Xml("favorits.xml")
                   Assert.Null(fav.SelectSingleNode("//item[@url='" & url & "']"))
                   Assert.NotNull(fav.SelectSingleNode("//item[@url='" & old & "']"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportHtmlBookmarksIntoTheUsersHtmlFolderOnce()
        Dim theta As String = Page("Theta"), iota As String = Page("Iota")
        Dim file As String = Path.Combine(Path.GetTempPath(), "bellanex-bookmarks.html")
        ' The file is a Netscape-format bookmark export. It has a News folder holding Theta, a
        ' top-level Iota, and a DD description line after Iota.
        IO.File.WriteAllLines(file, {"<!DOCTYPE NETSCAPE-Bookmark-file-1>", "<TITLE>Bookmarks</TITLE>", "<H1>Bookmarks</H1>", "<DL><p>",
                                     "    <DT><H3 ADD_DATE=""1"">News</H3>", "    <DL><p>", "        <DT><A HREF=""" & theta & """ ADD_DATE=""1"">Theta</A>",
                                     "    </DL><p>", "    <DT><A HREF=""" & iota & """>Iota</A>", "    <DD>About iota", "</DL><p>"})
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim fav = Xml("favorits.xml")
                   Dim bobs = fav.CreateElement("Folder")
                   bobs.SetAttribute("folderName", "HTML")
                   bobs.SetAttribute("UserName", Enc("bob"))
                   ' Bob's HTML folder is put first, so an import that took the first folder named
                   ' HTML without checking the user would fill bob's folder instead.
                   fav.DocumentElement.PrependChild(bobs)
                   fav.Save(Data.Sys("favorits.xml"))
                   ' The import runs twice, each time in a fresh organiser. The second run must
                   ' reuse the user's HTML folder rather than create another.
                   For i As Integer = 1 To 2
                       Modal(Of Bellanex.frmOrgFav)(Sub() Click(main, "ManageBookmarksToolStripMenuItem"),
                           Sub(org)
                               ' Both waits are disposed after the click, so neither stays pending
                               ' if its dialog never showed. Messages must stay empty, meaning the
                               ' import raised no message box.
                               Using a = AnswerFile(file), w = AnswerMessageBoxes("OK")
                                   Click(org, "btnImportHTML")
                                   Assert.Empty(w.Messages)
                               End Using
                               Assert.Contains(Member(Of TreeView)(org, "tvFav").Nodes.Cast(Of TreeNode), Function(n) n.Text = "HTML")
                           End Sub)
                   Next
                   Dim mine = Xml("favorits.xml").SelectNodes("//Folder[@folderName='HTML'][@UserName='" & Enc("sys") & "']")
                   ' One folder; each import adds the file's bookmarks to it.
                   Assert.Equal(1, mine.Count)
                   ' All the file's links land flat in the one folder in file order, with the News
                   ' folder's Theta included. The second import appends the same two again.
                   Assert.Equal({"Theta|" & theta, "Iota|" & iota, "Theta|" & theta, "Iota|" & iota}, mine(0).ChildNodes.Cast(Of XmlElement).Select(Function(i) i.GetAttribute("name") & "|" & i.GetAttribute("url")))
                   Assert.False(Xml("favorits.xml").SelectSingleNode("//Folder[@UserName='" & Enc("bob") & "']").HasChildNodes)
               End Sub)
    End Sub

    <Fact>
    Public Sub OrganiserMovesABookmarkIntoAFolderByDragAndDrop()
        Dim url As String = Page("Kappa")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   main.addFavorit(url, "Kappa", "")
                   Modal(Of Bellanex.frmOrgFav)(Sub() Click(main, "ManageBookmarksToolStripMenuItem"),
                       Sub(org)
                           Dim bookmarks = Member(Of TreeView)(org, "tvOnlyFav")
                           Dim node = bookmarks.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Kappa")
                           Dim social = bookmarks.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Social")
                           ' The drop point is 2 pixels inside the Social node's bounds.
                           ' DragEventArgs carries screen coordinates, so the client point is
                           ' converted first.
                           Dim p As Point = bookmarks.PointToScreen(New Point(social.Bounds.X + 2, social.Bounds.Y + 2))
                           ' The data object wraps the dragged TreeNode itself, and the drop is a
                           ' Move.
                           Raise(bookmarks, "OnDragDrop", New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
                       End Sub)
                   ' The bookmark must now sit in Social and not in the unnamed root folder, and
                   ' the bar's Social menu must list it.
                   Assert.NotNull(Xml("favorits.xml").SelectSingleNode("//Folder[@folderName='Social']/item[@url='" & url & "']"))
                   Assert.Null(Xml("favorits.xml").SelectSingleNode("//Folder[@folderName='']/item"))
                   Dim onBar = main.msBarFav.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Social")
                   Assert.Contains(onBar.DropDownItems.Cast(Of ToolStripItem), Function(i) i.Text = "Kappa")
               End Sub)
    End Sub

    <Fact>
    Public Sub VisitsAreRecordedOncePerUrlWithTimesAndLastVisit()
        Dim a As String = Page("Lambda"), b As String = Page("Muon")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   ' Bob already has a Lambda row with 7 visits from three days ago. CStr writes
                   ' the date in the current culture, and Date.Parse below reads it back in that
                   ' culture.
                   IO.File.WriteAllText(Data.Sys("history.xml"), "<history><item url=""" & a & """ lastVisited=""" & CStr(Now.AddDays(-3)) & """ friendlyName=""Lambda"" UserName=""" & Enc("bob") & """ times=""7"" /></history>")
                   For Each url In {a, b, a}
                       Program.Go(main.getCurrentBrowser(), url)
                   Next
                   Dim rows = Xml("history.xml").DocumentElement.ChildNodes.Cast(Of XmlElement).ToList()
                   ' Visiting a, b, a gives the user one row for a with 2 visits and one for b
                   ' with 1. Bob's row for the same URL stays at 7, so rows are matched per user
                   ' as well as per URL.
                   Assert.Equal({a & "|2|sys", b & "|1|sys", a & "|7|bob"}, rows.Select(Function(r) r.GetAttribute("url") & "|" & r.GetAttribute("times") & "|" & If(r.GetAttribute("UserName") = Enc("bob"), "bob", "sys")))
                   Assert.Equal(Today, Date.Parse(rows(0).GetAttribute("lastVisited")).Date)
                   Assert.Equal("Lambda", rows(0).GetAttribute("friendlyName"))
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoryDockListsByDateVisitsAndSiteAndFindsRemovingTheRest()
        Dim a As String = Page("Nubia"), b As String = Page("Xigma"), c As String = Page("Omicron")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim rows As New Text.StringBuilder("<history>")
                   ' Each row is "url|days ago|visits|user". Bob's localhost entry must appear in
                   ' no view.
                   For Each r In {a & "|0|60|sys", b & "|1|3|sys", c & "|10|12|sys", "http://localhost:9/Pi.html|0|1|bob"}
                       Dim f = r.Split("|"c)
                       rows.Append("<item url=""" & f(0) & """ lastVisited=""" & CStr(Now.AddDays(-CInt(f(1)))) & """ friendlyName=""x"" UserName=""" & Enc(f(3)) & """ times=""" & f(2) & """ />")
                   Next
                   IO.File.WriteAllText(Data.Sys("history.xml"), rows.Append("</history>").ToString())
                   main.tsBarFavorites.PerformClick()
                   Dim tree = Member(Of TreeView)(main, "historyTreeView"), mode = Member(Of ComboBox)(main, "cboHistory")
                   Assert.True(WaitFor(Function() tree.Nodes.Count > 0))
                   ' under(i) joins the entry texts of the i-th top-level group with spaces, and
                   ' an empty group gives "".
                   Dim under = Function(i As Integer) String.Join(" ", tree.Nodes(i).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                   mode.SelectedIndex = 0
                   ' In mode 0 the rows fall into five groups by age. Omicron (10 days) is in the
                   ' second group, Xigma (1 day) in the fourth and Nubia (today) in the fifth.
                   Assert.Equal({"", c, "", b, a}, Enumerable.Range(0, 5).Select(under))
                   mode.SelectedIndex = 3
                   ' In mode 3 the groups follow visit counts: Nubia's 60 in the first group,
                   ' Omicron's 12 in the third and Xigma's 3 in the last.
                   Assert.Equal({a, "", c, "", b}, Enumerable.Range(0, 5).Select(under))
                   mode.SelectedIndex = 2
                   ' In mode 2 the test pages form a single host group, and bob's row adds no
                   ' group of its own.
                   Assert.Equal({"127.0.0.1"}, tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                   Assert.Equal(a & " " & b & " " & c, under(0))
                   ' The search keeps the matching entries of each group and removes the rest;
                   ' clearing it lists them all again.
                   Using boxes = AnswerMessageBoxes("OK")
                       ' The search text is lower case while the URL has "Xigma", so the match is
                       ' expected to ignore case. The matching entry is kept and shaded Beige.
                       main.txtSearchTree.Text = "xigma"
                       Assert.Equal(b, under(0))
                       Assert.Equal(Color.Beige, tree.Nodes(0).Nodes(0).BackColor)
                       main.txtSearchTree.Text = ""
                       Assert.Equal(a & " " & b & " " & c, under(0))
                       mode.SelectedIndex = 0
                       main.txtSearchTree.Text = "xigma"
                       Assert.Equal({"", "", "", b, ""}, Enumerable.Range(0, 5).Select(under))
                       ' Messages are pumped for a moment before checking, so a message box raised
                       ' late by the search would still be counted.
                       Pump(0.5)
                       Assert.Empty(boxes.Messages)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoryDockOpensAndDeletesAnEntry()
        Dim a As String = Page("Rho"), b As String = Page("Sigma")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), a)
                   Program.Go(main.getCurrentBrowser(), b)
                   main.tsBarFavorites.PerformClick()
                   Dim tree = Member(Of TreeView)(main, "historyTreeView")
                   Assert.True(WaitFor(Function() tree.Nodes.Count > 0))
                   ' The first group is expected to hold both visits made just above.
                   Dim node = tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = a)
                   Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = a), "Double-click did not open the entry.")
                   ' The right click selects the node that the delete menu item then removes from
                   ' the file and the tree, leaving b in both.
                   Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, 0, 0))
                   Click(main, "tsdeleteHistory")
                   Assert.Null(Xml("history.xml").SelectSingleNode("//item[@url='" & a & "']"))
                   Assert.NotNull(Xml("history.xml").SelectSingleNode("//item[@url='" & b & "']"))
                   Assert.DoesNotContain(tree.Nodes(0).Nodes.Cast(Of TreeNode), Function(n) n.Text = a)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearBrowsingDataDoesWhatEachBoxSays()
        Dim a As String = Page("Tau"), b As String = Page("Upsilon")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), a)
                   main.addFavorit(a, "Tau", "")
                   ' One row string for bob is reused for history, a bookmark folder and
                   ' downloads, so each file has one row that clearing must keep.
                   Dim bobs As String = "<item url=""" & a & """ lastVisited=""" & CStr(Now) & """ friendlyName=""x"" UserName=""" & Enc("bob") & """ times=""1"" Name=""x"" />"
                   Dim history = Xml("history.xml")
                   history.DocumentElement.InnerXml &= bobs
                   history.Save(Data.Sys("history.xml"))
                   Dim fav = Xml("favorits.xml")
                   fav.DocumentElement.InnerXml &= "<Folder folderName="""" UserName=""" & Enc("bob") & """>" & bobs & "</Folder>"
                   fav.Save(Data.Sys("favorits.xml"))
                   IO.File.WriteAllText(Data.Sys("DLhistory.xml"), "<downloads><item UserName=""" & Enc("sys") & """ Name=""f.zip"" />" & bobs & "</downloads>")
                   ' The cookie container is a private static field on the Gecko.PageLoad type,
                   ' read through reflection every time jar is called.
                   Dim jar = Function() CType(GetType(Gecko.GeckoWebBrowser).Assembly.GetType("Gecko.PageLoad").GetField("Cookies", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Net.CookieContainer)
                   jar().Add(New Uri(a), New Net.Cookie("id", "1"))
                   ' Going to a second page gives the browser a back entry; after the clear,
                   ' CanGoBack must be False.
                   Program.Go(main.getCurrentBrowser(), b)
                   Dim settings = Xml("settings.xml")
                   settings.DocumentElement.ChildNodes(5).Attributes(0).Value = "about:blank"
                   settings.Save(Data.Sys("settings.xml"))
                   Using AnswerMessageBoxes("Yes")
                       Modal(Of Bellanex.frmDeleteHistory)(Sub() Click(main, "msSideDeleteHistory"),
                           Sub(f)
                               ' Only cbFav is cleared; every other box keeps the state the dialog
                               ' opens with.
                               Member(Of CheckBox)(f, "cbFav").Checked = False
                               Click(f, "btnDelete")
                           End Sub)
                   End Using
                   ' Only bob's rows may remain in history, downloads and bookmarks. The user's
                   ' cookie for a must be gone, and no links.xml may have been written.
                   Assert.Equal({Enc("bob")}, Xml("history.xml").SelectNodes("//item/@UserName").Cast(Of XmlNode).Select(Function(n) n.Value))
                   Assert.Equal({Enc("bob")}, Xml("DLhistory.xml").SelectNodes("//item/@UserName").Cast(Of XmlNode).Select(Function(n) n.Value))
                   Assert.False(IO.File.Exists(Data.Sys("links.xml")), "A missing file was written under another file's name.")
                   Assert.Equal({Enc("bob")}, Xml("favorits.xml").SelectNodes("//item/@UserName").Cast(Of XmlNode).Select(Function(n) n.Value))
                   Assert.Equal("", jar().GetCookieHeader(New Uri(a)))
                   Assert.False(main.getCurrentBrowser().CanGoBack)
                   Assert.Equal("https://www.google.com/", Xml("settings.xml").DocumentElement.ChildNodes(5).Attributes(0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoryIsDeletedOnCloseWhenTheSettingIsOn()
        Dim a As String = Page("Phi")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), a)
                   Dim history = Xml("history.xml")
                   history.DocumentElement.InnerXml &= "<item url=""" & a & """ lastVisited=""" & CStr(Now) & """ friendlyName=""x"" UserName=""" & Enc("bob") & """ times=""1"" />"
                   history.Save(Data.Sys("history.xml"))
                   Dim settings = Xml("settings.xml")
                   ' The setting is turned on by writing "True" into the fifth child's first
                   ' attribute before closing.
                   settings.DocumentElement.ChildNodes(4).Attributes(0).Value = "True"
                   settings.Save(Data.Sys("settings.xml"))
                   Click(main, "btnTclose")
                   Assert.False(main.Visible)
                   ' Closing the window must hide it and leave only bob's history row.
                   Assert.Equal({Enc("bob")}, Xml("history.xml").SelectNodes("//item/@UserName").Cast(Of XmlNode).Select(Function(n) n.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub TopFiveShowsTheUsersSitesOf5To100VisitsAndOpensOne()
        Dim urls As String() = {Page("Alpha5"), Page("Beta5"), Page("Gamma5"), Page("Delta5")}
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Dim rows As New Text.StringBuilder("<history>")
                   ' Each row is "url|visits|user". Alpha5 has 101 visits and Delta5 has 4, both
                   ' outside 5 to 100. Bob's 50 visits to Beta5 must not count for the user.
                   For Each r In {urls(0) & "|101|sys", urls(1) & "|5|sys", urls(2) & "|100|sys", urls(3) & "|4|sys", urls(1) & "|50|bob"}
                       Dim f = r.Split("|"c)
                       rows.Append("<item url=""" & f(0) & """ lastVisited=""" & CStr(Now) & """ friendlyName=""x"" UserName=""" & Enc(f(2)) & """ times=""" & f(1) & """ />")
                   Next
                   IO.File.WriteAllText(Data.Sys("history.xml"), rows.Append("</history>").ToString())
                   ' The Top 5 button belongs to the form returned by frmBrowsers, and its OnClick
                   ' is raised directly.
                   Raise(Member(Of Button)(main.frmBrowsers(), "btnTop5"), "OnClick", EventArgs.Empty)
                   Dim top = Shown(Of Bellanex.frmTop5)()
                   Dim links = {"ll1", "ll2", "ll3", "ll4", "ll5"}.Select(Function(n) Member(Of LinkLabel)(top, n)).ToList()
                   ' Qualifying sites are listed by visits, most first: Gamma5 (100), then Beta5
                   ' (5). The three unused labels are empty.
                   Assert.Equal({urls(2), urls(1), "", "", ""}, links.Select(Function(l) l.Text))
                   ' Clicking the second label must open Beta5 in the current browser.
                   Click(top, "ll2")
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = urls(1)))
               End Sub)
    End Sub
End Class
