Imports System.Reflection
Imports System.Xml
Imports Xunit

' Bookmarks and history, tried from the main window as a user would.
Public Class BookmarkHistoryTests
    ' One server for the class, left open: on Mono a closed HttpListener still says IsListening, so
    ' TestServer's thread spins after Dispose and the test host can crash when it unloads.
    Friend Shared ReadOnly web As New TestServer()

    ''' <summary>A control, menu item or field of a form, Private ones included.</summary>
    Friend Shared Function Member(Of T)(o As Object, name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p As PropertyInfo = o.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(o.GetType().GetField(name, flags).GetValue(o), T)
    End Function

    ''' <summary>Clicks the named menu item or button of a form.</summary>
    Friend Shared Sub Click(o As Object, name As String)
        Dim c As Object = Member(Of Object)(o, name)
        If TypeOf c Is ToolStripItem Then
            DirectCast(c, ToolStripItem).PerformClick()
        ElseIf TypeOf c Is LinkLabel Then
            Dim ll As LinkLabel = DirectCast(c, LinkLabel)
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ll, {New LinkLabelLinkClickedEventArgs(ll.Links(0))})
        Else
            DirectCast(c, Button).PerformClick()
        End If
    End Sub

    ''' <summary>The open form of type T, waiting for it to show.</summary>
    Friend Shared Function Shown(Of T As Form)() As T
        Dim f As T = Nothing
        Assert.True(WaitFor(Function()
                                f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                Return f IsNot Nothing
                            End Function, 5), GetType(T).Name & " did not show.")
        Return f
    End Function

    Friend Shared Function Page(name As String) As String
        web.Add(name & ".html", "text/html", "<html><head><title>" & name & "</title></head><body>" & name & " text</body></html>")
        Return web.Url(name & ".html")
    End Function

    Friend Shared Function Xml(file As String) As XmlDocument
        Dim d As New XmlDocument()
        d.Load(Data.Sys(file))
        Return d
    End Function

    ''' <summary>Runs act on the form of type T once it shows (for dialogs shown with ShowDialog).</summary>
    Friend Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim tm As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                tm.Dispose()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Raises a control's event as the control itself does (its OnX method).</summary>
    Friend Shared Sub Raise(c As Object, onName As String, e As EventArgs)
        c.GetType().GetMethod(onName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(c, {e})
    End Sub

    <Fact>
    Public Sub AddPageIntoNewFolderShowsOnBarMenuAndDock()
            Dim url As String = Page("Alpha")
            Ui.Run(Sub()
                       Dim main = Program.Start()
                       Program.Go(main.getCurrentBrowser(), url)
                       Dim stayedOpen As Boolean
                       WhenShown(Of Bellanex.frmAddFavorites)(Sub(add)
                                                                  Click(add, "llNewFolder")
                                                                  Member(Of TextBox)(add, "txtFolderName").Text = "Work"
                                                                  Click(add, "btnAddFolder")
                                                                  stayedOpen = add.DialogResult = DialogResult.None
                                                                  Member(Of ComboBox)(add, "cboFolder").SelectedItem = "Work"
                                                                  Member(Of TextBox)(add, "txtWebSite").Text = "Alpha page"
                                                                  Click(add, "btnAdd")
                                                              End Sub)
                       main.tsbtnFav.PerformButtonClick()
                       Assert.True(stayedOpen, "Creating a folder closed the dialog.")
                       Dim item = Xml("favorits.xml").SelectSingleNode("//Folder[@folderName='Work']/item")
                       Assert.Equal(url, item.Attributes("url").Value)
                       Assert.Equal("Alpha page", item.Attributes("name").Value)
                       Click(main, "msSideAddToFavBar")
                       Dim onBar = main.msBarFav.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Work")
                       Assert.Equal(url, onBar.DropDownItems(0).ToolTipText)
                       main.tsbtnFav.PerformClick()
                       Dim inMenu = main.ListaDeFavoritosToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Work")
                       Assert.Equal("Alpha page", inMenu.DropDownItems(0).Text)
                       main.tsBarFavorites.PerformClick()
                       Assert.True(WaitFor(Function() main.favTreeView.Nodes.Count > 0))
                       Dim inDock = main.favTreeView.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Work")
                       Assert.Equal("Alpha page", inDock.Nodes(0).Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub QuickAddFromBarThenOpenFromDockByUrl()
        Dim url As String = Page("Beta"), other As String = Page("Gamma")
        Ui.Run(Sub()
                   Dim main = Program.Start()
                   Program.Go(main.getCurrentBrowser(), url)
                   Click(main, "msSideAddToFavBar")
                   main.tsBarAddFav.PerformClick()
                   Assert.Equal(url, main.msBarFav.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Beta").ToolTipText)
                   Program.Go(main.getCurrentBrowser(), other)
                   main.tsBarFavorites.PerformClick()
                   Assert.True(WaitFor(Function() main.favTreeView.Nodes.Count > 0))
                   Dim node = main.favTreeView.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Beta")
                   Raise(main.favTreeView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = url), "Double-click did not open the bookmark.")
                   Raise(main.favTreeView, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, 0, 0))
                   Click(main, "openInNewTabToolStripMenuItem")
                   Assert.Equal(3, main.tcCenter200.TabCount)
                   Assert.True(WaitFor(Function() main.getCurrentBrowser().Url.ToString() = url), "Not opened in a new tab.")
                   Click(main, "AbrirEnVentanaLadoToolStripMenuItem")
                   Assert.True(WaitFor(Function() main.getCurrentBrowserSide()?.Url?.ToString() = url), "Not opened in the side pane.")
               End Sub)
    End Sub
End Class
