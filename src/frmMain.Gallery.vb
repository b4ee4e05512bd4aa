' Builds and runs the gallery pane of frmMain, where three embedded Gecko browsers (gb1, gb2, gb3)
' preview pages from the most-visited list, today's history and the favorites, next to the list
' views lv4, lv5 and lv6. History and favorites are read from the XML files at historyXml and
' favXml, and only entries whose UserName attribute, passed through dUserNameXml, equals
' My.Settings.CurrentUser are used. showImageFromHistory must run first, because it creates the
' browsers that the loaders navigate and the handlers read; closeShowGallery disposes them and
' resets the preview indices and URL lists. The delete buttons edit the XML, save it, and rebuild
' the lists through the refresh methods, while the menu and key handlers send a selected URL to
' the main browser, a new tab, or the favorites and groups dialogs.
Imports Gecko
Imports GoogleSearchAPI
Imports System.ServiceModel
Imports System.Xml
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web
Imports System.Web.UI
Imports System.Security.Permissions
Imports System.Net.Mail

Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Last and Fevorites WebLoad"

''' <summary>
''' Fills lv5 and listHistLast with the current user's history entries visited today and points the
''' gb2 preview at one of them. If the history file is missing, nothing is loaded and gb2 is not
''' navigated.
''' </summary>
Private Sub webUrlLast()

    Dim doc As New XmlDocument
    If File.Exists(historyXml) = True Then
        doc.Load(historyXml)

        lv5.Items.Clear()

        For Each node As XmlElement In doc.DocumentElement.ChildNodes
            If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then


                Dim dt As DateTime
                ' When parsing fails, dt keeps its default of DateTime.MinValue, so the entry
                ' never passes the today test below.
                DateTime.TryParse(node.GetAttribute("lastVisited"), dt)

                If dt.Date = Now.Date Then

                    listHistLast.Add(node.GetAttribute("url"))
                    lv5.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))

                    ' Stops the scan once lv5 holds 50 entries, so at most 50 of today's URLs are
                    ' shown and collected per load.
                    If lv5.Items.Count = 50 Then
                        Exit For
                    End If
                End If
            End If
        Next

        ' With no matches, Google is used as a single fallback entry so the preview still shows a
        ' page.
        If listHistLast.Count = 0 Then
            listHistLast.Add("https://www.google.com")
            lv5.Items.Add(listHistLast(0))
            gb2.Navigate(listHistLast(0))
        ElseIf listHistLast.Count >= 0 Then
            ' plusHisL picks the entry to preview and then advances. On the first opening it is 0,
            ' so the first of today's URLs is shown and the index becomes 1. closeShowGallery sets
            ' it back to 0.
            gb2.Navigate(listHistLast(plusHisL))
            plusHisL += 1
        End If
    End If

    doc = Nothing
    MyGCCollect.largeObject()
End Sub

''' <summary>
''' Fills lv6 and listFav with the current user's favorites and points the gb3 preview at one of
''' them. Unlike webUrlLast, the navigation block below still runs when the favorites file is
''' missing, so Google is shown then.
''' </summary>
Private Sub webUrlFav()

    Dim doc As New XmlDocument
    If File.Exists(favXml) = True Then
        doc.Load(favXml)

        lv6.Items.Clear()

        If listFav.Count = -1 Then
            listFav.Add("https://www.google.com")
        End If

        ' Top-level nodes are either named folders or entries with an empty folderName. Both kinds
        ' are handled the same way: the node's owner must be the current user, and then so must
        ' each child, whose url is taken.
        For Each node As XmlElement In doc.DocumentElement.ChildNodes
            If Not node.GetAttribute("folderName").Equals(String.Empty) Then
                If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    For Each cNode As XmlElement In node.ChildNodes
                        If dUserNameXml(cNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            listFav.Add(cNode.GetAttribute("url"))
                            lv6.Items.Add(cNode.GetAttribute("url"), showIcon_Int(cNode.GetAttribute("url")))
                        End If
                    Next
                End If
            ElseIf node.GetAttribute("folderName").Equals(String.Empty) Then
                If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    For Each cNode As XmlElement In node.ChildNodes
                        If dUserNameXml(cNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            listFav.Add(cNode.GetAttribute("url"))
                            lv6.Items.Add(cNode.GetAttribute("url"), showIcon_Int(cNode.GetAttribute("url")))
                        End If
                    Next
                End If
            End If
        Next
    End If

    ' listFav is empty when no favorite matched or the file is missing, so Google becomes the
    ' single entry and is previewed.
    If listFav.Count = 0 Then
        listFav.Add("https://www.google.com")
        lv6.Items.Add(listFav(0))
        gb3.Navigate(listFav(0))

    ElseIf listFav.Count >= 0 Then
        ' plusFav works like plusHisL: it selects the favorite to preview, advances after use, and
        ' is reset by closeShowGallery.
        gb3.Navigate(listFav(plusFav))
        plusFav += 1
    End If

    doc = Nothing
    MyGCCollect.largeObject()
End Sub

#End Region

#Region "btnClose"

''' <summary>
''' Both close buttons collapse the gallery panel and dispose its browsers. The Panel1Collapsed
''' check means a second click does nothing, so closeShowGallery is not called again on browsers
''' that are already disposed.
''' </summary>
Private Sub btnCloseGallery_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseG1.Click
    If scBellanexBrowser.Panel1Collapsed = False Then
        scBellanexBrowser.Panel1Collapsed = True
        closeShowGallery()
    End If
End Sub

Private Sub btnCloseG2_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseG2.Click
    If scBellanexBrowser.Panel1Collapsed = False Then
        scBellanexBrowser.Panel1Collapsed = True
        closeShowGallery()
    End If
End Sub

#End Region

#Region "BtnDelete"

''' <summary>
''' Deletes the selected most-visited entries from the history file. Each match removes the XML node
''' and the list item, saves the file right away, and then rebuilds both history lists from disk so
''' lv4 and lv5 agree with the saved file.
''' </summary>
Private Sub btnDelete4_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete4.Click

    Dim doc As New XmlDocument
    If File.Exists(historyXml) = True Then
        doc.Load(historyXml)

        For Each li As ListViewItem In lv4.SelectedItems
            If li.Selected Then
                For Each node As XmlElement In doc.DocumentElement.ChildNodes
                    If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        If node.GetAttribute("url").Equals(li.Text) Then
                            Me.Cursor = Cursors.WaitCursor

                            doc.DocumentElement.RemoveChild(node)
                            lv4.Items.Remove(li)
                            doc.Save(historyXml)

                            refreshHistoryLast()
                            refreshHistoryMost()

                            ' Lets the list views repaint before the wait cursor is cleared.
                            Application.DoEvents()
                            Me.Cursor = Cursors.Default
                        End If
                    End If
                Next
            End If
        Next

        doc = Nothing
        MyGCCollect.largeObject()
    End If
End Sub

''' <summary>
''' Same deletion as btnDelete4_Click, driven by the selection in the today list lv5. It removes the
''' whole history node, so the URL also leaves the most-visited list after the refresh.
''' </summary>
Private Sub btnDelete5_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete5.Click

    Dim doc As New XmlDocument
    If File.Exists(historyXml) = True Then
        doc.Load(historyXml)

        For Each li As ListViewItem In lv5.SelectedItems
            If li.Selected Then
                For Each node As XmlElement In doc.DocumentElement.ChildNodes
                    If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        If node.GetAttribute("url").Equals(li.Text) Then
                            Me.Cursor = Cursors.WaitCursor

                            doc.DocumentElement.RemoveChild(node)
                            lv5.Items.Remove(li)
                            doc.Save(historyXml)

                            refreshHistoryLast()
                            refreshHistoryMost()

                            Application.DoEvents()
                            Me.Cursor = Cursors.Default
                        End If
                    End If
                Next
            End If
        Next

        doc = Nothing
        MyGCCollect.largeObject()
    End If
End Sub

''' <summary>
''' Deletes selected favorites from favXml after a Yes/No confirmation using the t16 and t17 texts.
''' The question is asked once for each matching favorite node, so a URL stored under two folders
''' prompts twice.
''' </summary>
Private Sub btnDelete6_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete6.Click

    Dim doc As New XmlDocument
    If File.Exists(favXml) = True Then
        doc.Load(favXml)

        For Each li As ListViewItem In lv6.SelectedItems
            If li.Selected Then
                For Each node As XmlElement In doc.DocumentElement.ChildNodes
                    If Not node.GetAttribute("folderName").Equals(String.Empty) Then
                        If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            ' ToList takes a snapshot of the children, so removing cNode from node
                            ' inside the loop does not disturb the enumeration.
                            For Each cNode As XmlElement In node.ChildNodes.Cast(Of XmlElement)().ToList()
                                If dUserNameXml(cNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                    If cNode.GetAttribute("url").Equals(li.Text) Then
                                        If MessageBox.Show(t16, t17, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                            Me.Cursor = Cursors.WaitCursor

                                            node.RemoveChild(cNode)
                                            lv6.Items.Remove(li)
                                            doc.Save(favXml)

                                            refreshFavorites()

                                            Me.Cursor = Cursors.Default
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    ElseIf node.GetAttribute("folderName").Equals(String.Empty) Then
                        If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            For Each cNode As XmlElement In node.ChildNodes.Cast(Of XmlElement)().ToList()
                                If dUserNameXml(cNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                    If cNode.GetAttribute("url").Equals(li.Text) Then
                                        If MessageBox.Show(t16, t17, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                            Me.Cursor = Cursors.WaitCursor

                                            node.RemoveChild(cNode)
                                            lv6.Items.Remove(li)
                                            doc.Save(favXml)

                                            refreshFavorites()

                                            Me.Cursor = Cursors.Default
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Next

        doc = Nothing
        MyGCCollect.largeObject()
    End If
End Sub

#End Region

#Region "RefreshHistory"

''' <summary>
''' Rebuilds lv5 from the history file with the same user and today filters as webUrlLast. It has no
''' 50-item cap and leaves listHistLast and the gb2 preview untouched.
''' </summary>
Private Sub refreshHistoryLast()

    Dim doc As New XmlDocument
    If File.Exists(historyXml) = True Then
        doc.Load(historyXml)

        lv5.Items.Clear()

        For Each node As XmlElement In doc.DocumentElement.ChildNodes
            If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                Dim dt As DateTime
                DateTime.TryParse(node.GetAttribute("lastVisited"), dt)

                If dt.Date = Now.Date Then
                    lv5.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                End If
            End If
        Next

        doc = Nothing
        MyGCCollect.smallObject()
    End If
End Sub

''' <summary>
''' Rebuilds lv4 from the history file, keeping the current user's entries whose visit count is
''' between 2 and 249 inclusive.
''' </summary>
Private Sub refreshHistoryMost()

    Dim doc As New XmlDocument
    If File.Exists(historyXml) = True Then
        doc.Load(historyXml)

        lv4.Items.Clear()

        For Each node As XmlElement In doc.DocumentElement.ChildNodes
            If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                Dim s As Integer
                ' A missing or unparsable times attribute leaves s at 0, so that entry is left
                ' out.
                Integer.TryParse(node.GetAttribute("times"), s)

                ' For example, times="1" and times="250" are both excluded, and times="5" is
                ' listed.
                If s < 250 Then
                    If s > 1 Then
                        lv4.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                    End If
                End If
            End If
        Next

        doc = Nothing
        MyGCCollect.smallObject()
    End If
End Sub

''' <summary>
''' Rebuilds lv6 from favXml with the same folder and user filtering as webUrlFav, without touching
''' listFav or the gb3 preview.
''' </summary>
Private Sub refreshFavorites()

    Dim doc As New XmlDocument
    If File.Exists(favXml) = True Then
        doc.Load(favXml)

        lv6.Items.Clear()

        For Each node As XmlElement In doc.DocumentElement.ChildNodes
            If Not node.GetAttribute("folderName").Equals(String.Empty) Then
                If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    For Each cNode As XmlElement In node.ChildNodes
                        If dUserNameXml(cNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            lv6.Items.Add(cNode.GetAttribute("url"), showIcon_Int(cNode.GetAttribute("url")))
                        End If
                    Next
                End If
            ElseIf node.GetAttribute("folderName").Equals(String.Empty) Then
                If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    For Each cNode As XmlElement In node.ChildNodes
                        If dUserNameXml(cNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            lv6.Items.Add(cNode.GetAttribute("url"), showIcon_Int(cNode.GetAttribute("url")))
                        End If
                    Next
                End If
            End If
        Next

        doc = Nothing
        MyGCCollect.smallObject()
    End If
End Sub

#End Region

#Region "ShowImageFromHistory"

''' <summary>
''' Opens the gallery. It creates three fresh preview browsers, docks each into its panel, and keeps
''' Gecko's default context menu available. Only after that are the loaders called, because
''' webUrlLast and webUrlFav navigate gb2 and gb3 directly. The load and pop-up handlers are
''' attached last.
''' </summary>
Friend Sub showImageFromHistory()
    Me.Cursor = Cursors.WaitCursor

    gb1 = New GeckoWebBrowser
    gb2 = New GeckoWebBrowser
    gb3 = New GeckoWebBrowser

    gb1.Dock = DockStyle.Fill
    pnInside4.Controls.Add(gb1)

    gb2.Dock = DockStyle.Fill
    pnInside5.Controls.Add(gb2)

    gb3.Dock = DockStyle.Fill
    pnInside6.Controls.Add(gb3)

    gb1.NoDefaultContextMenu = False
    gb2.NoDefaultContextMenu = False
    gb3.NoDefaultContextMenu = False

    webUrlMost()
    webUrlLast()
    webUrlFav()

    AddHandler gb1.DocumentCompleted, AddressOf wb4_DocumentCompleted
    AddHandler gb1.CreateWindow, AddressOf wb4_NewWindow

    AddHandler gb2.DocumentCompleted, AddressOf wb5_DocumentCompleted
    AddHandler gb2.CreateWindow, AddressOf wb5_NewWindow

    AddHandler gb3.DocumentCompleted, AddressOf wb6_DocumentCompleted
    AddHandler gb3.CreateWindow, AddressOf wb6_NewWindow

    Me.Cursor = Cursors.Default
End Sub

''' <summary>
''' After a page loads in gb1, the label shows the page's host, and full zoom is set to 0.25 so the
''' whole page fits the small preview at a quarter of normal size. wb5 and wb6 do the same for gb2
''' and gb3.
''' </summary>
Private Sub wb4_DocumentCompleted(ByVal sender As Object, ByVal e As EventArgs)
    lbl4.Text = gb1.Url.Host

    gb1.GetMarkupDocumentViewer().SetFullZoomAttribute(0.25F)
End Sub

Private Sub wb5_DocumentCompleted(ByVal sender As Object, ByVal e As EventArgs)
    lbl5.Text = gb2.Url.Host

    gb2.GetMarkupDocumentViewer().SetFullZoomAttribute(0.25F)
End Sub

Private Sub wb6_DocumentCompleted(ByVal sender As Object, ByVal e As EventArgs)
    lbl6.Text = gb3.Url.Host

    gb3.GetMarkupDocumentViewer().SetFullZoomAttribute(0.25F)
End Sub

''' <summary>
''' Any request to open a new window from gb1 is sent back into gb1 itself, so links in a preview
''' never open a separate window. The handlers for gb2 and gb3 follow the same pattern.
''' </summary>
Private Sub wb4_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)
    e.WebBrowser = gb1
End Sub

Private Sub wb5_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)
    e.WebBrowser = gb2
End Sub

Private Sub wb6_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)
    e.WebBrowser = gb3
End Sub

''' <summary>
''' Clicking the host label opens the preview's current URL in the main browser. getSelectedBrowser
''' decides whether that is getCurrentBrowser or getCurrentBrowserSide, and nothing happens if the
''' chosen browser is Nothing.
''' </summary>
Private Sub lbl4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl4.LinkClicked
    If getSelectedBrowser() = True Then
        If getCurrentBrowser() IsNot Nothing Then getCurrentBrowser.Navigate(gb1.Url.ToString)
    Else
        If getCurrentBrowserSide() IsNot Nothing Then getCurrentBrowserSide.Navigate(gb1.Url.ToString)
    End If
End Sub

Private Sub lbl5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl5.LinkClicked
    If getSelectedBrowser() = True Then
        If getCurrentBrowser() IsNot Nothing Then getCurrentBrowser.Navigate(gb2.Url.ToString)
    Else
        If getCurrentBrowserSide() IsNot Nothing Then getCurrentBrowserSide.Navigate(gb2.Url.ToString)
    End If
End Sub

Private Sub lbl6_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl6.LinkClicked
    If getSelectedBrowser() = True Then
        If getCurrentBrowser() IsNot Nothing Then getCurrentBrowser.Navigate(gb3.Url.ToString)
    Else
        If getCurrentBrowserSide() IsNot Nothing Then getCurrentBrowserSide.Navigate(gb3.Url.ToString)
    End If
End Sub

''' <summary>
''' Tears down the gallery. Each preview is stopped and disposed, so showImageFromHistory has to
''' create new ones before the next use. The preview indices go back to 0.
''' </summary>
Public Sub closeShowGallery()
    gb1.Stop()
    gb1.Dispose()

    gb2.Stop()
    gb2.Dispose()

    gb3.Stop()
    gb3.Dispose()

    plusHis = 0
    plusHisL = 0
    plusFav = 0
    ' The lists are read again at the next opening.
    listHistMost.Clear() : listHistLast.Clear() : listFav.Clear()

    MyGCCollect.mediumObject()
End Sub

''' <summary>
''' Opens the first selected URL from lv4, or else from lv5, in the current main or side browser and
''' then returns. An invalid URL ends the whole handler rather than moving on to the next item, and
''' if the target browser is Nothing the loop moves to the next selected item.
''' </summary>
Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click

    If lv4 IsNot Nothing Then
        For Each li As ListViewItem In lv4.SelectedItems
            If li.Selected Then
                If IsValidUrl(li.Text) = False Then Exit Sub

                If getSelectedBrowser() = True Then
                    If getCurrentBrowser() IsNot Nothing Then
                        getCurrentBrowser.Navigate(li.Text)
                        Exit Sub
                    End If
                Else
                    If getCurrentBrowserSide() IsNot Nothing Then
                        getCurrentBrowserSide.Navigate(li.Text)
                        Exit Sub
                    End If
                End If
            End If
        Next
    End If

    If lv5 IsNot Nothing Then
        For Each li As ListViewItem In lv5.SelectedItems
            If li.Selected Then
                If IsValidUrl(li.Text) = False Then Exit Sub

                If getSelectedBrowser() = True Then
                    If getCurrentBrowser() IsNot Nothing Then
                        getCurrentBrowser.Navigate(li.Text)
                        Exit Sub
                    End If
                Else
                    If getCurrentBrowserSide() IsNot Nothing Then
                        getCurrentBrowserSide.Navigate(li.Text)
                        Exit Sub
                    End If
                End If
            End If
        Next
    End If

End Sub

''' <summary>
''' Same selection rules as OpenToolStripMenuItem_Click, but the URL opens in a new tab through
''' addNewTabUrl or addNewTabUrlSide, depending on which browser is selected.
''' </summary>
Private Sub OpenNewTabToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenNewTabToolStripMenuItem.Click

    If lv4 IsNot Nothing Then
        For Each li As ListViewItem In lv4.SelectedItems
            If li.Selected Then
                If IsValidUrl(li.Text) = False Then Exit Sub

                If getSelectedBrowser() = True Then
                    If getCurrentBrowser() IsNot Nothing Then
                        addNewTabUrl(li.Text)
                        Exit Sub
                    End If
                Else
                    If getCurrentBrowserSide() IsNot Nothing Then
                        addNewTabUrlSide(li.Text)
                        Exit Sub
                    End If
                End If
            End If
        Next
    End If

    If lv5 IsNot Nothing Then
        For Each li As ListViewItem In lv5.SelectedItems
            If li.Selected Then
                If IsValidUrl(li.Text) = False Then Exit Sub

                If getSelectedBrowser() = True Then
                    If getCurrentBrowser() IsNot Nothing Then
                        addNewTabUrl(li.Text)
                        Exit Sub
                    End If
                Else
                    If getCurrentBrowserSide() IsNot Nothing Then
                        addNewTabUrlSide(li.Text)
                        Exit Sub
                    End If
                End If
            End If
        Next
    End If

End Sub

''' <summary>
''' Opens frmAddFavorites for the first selected item in lv4, or else in lv5. SubItems(0) of a
''' ListViewItem is the item's own text, and these items are added with only a text and an icon
''' index, so urlHost receives the same URL as url.
''' </summary>
Private Sub AddToBookmarksToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddToBookmarksToolStripMenuItem.Click
    If lv4 IsNot Nothing Then
        For Each li As ListViewItem In lv4.SelectedItems
            If li.Selected Then
                ' The inner loop never reaches a second subitem, because Exit Sub runs on the
                ' first pass.
                For Each s As ListViewItem.ListViewSubItem In li.SubItems
                    Dim frmfav As New frmAddFavorites
                    frmfav.url = li.Text
                    frmfav.urlHost = s.Text
                    frmfav.ShowDialog()
                    Exit Sub
                Next
            End If
        Next
    End If

    If lv5 IsNot Nothing Then
        For Each li As ListViewItem In lv5.SelectedItems
            If li.Selected Then
                For Each s As ListViewItem.ListViewSubItem In li.SubItems
                    Dim frmfav As New frmAddFavorites
                    frmfav.url = li.Text
                    frmfav.urlHost = s.Text
                    frmfav.ShowDialog()
                    Exit Sub
                Next
            End If
        Next
    End If

End Sub

''' <summary>
''' Opens frmAddSitesGroup for the first selected item of lv5, passing its URL as both url and
''' nameSite through the first subitem, just as the bookmarks handler does.
''' </summary>
Private Sub AddToGroupsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddToGroupsToolStripMenuItem.Click
    If lv4 IsNot Nothing Then
        For Each li As ListViewItem In lv5.SelectedItems
            If li.Selected Then
                For Each s As ListViewItem.ListViewSubItem In li.SubItems
                    Dim frmfav As New frmAddSitesGroup
                    frmfav.url = li.Text
                    frmfav.nameSite = s.Text
                    frmfav.ShowDialog()
                    Exit Sub
                Next
            End If
        Next
    End If
End Sub

''' <summary>
''' Pressing Enter navigates getCurrentBrowser to each selected URL in turn. These key handlers
''' always use the main browser, never the side browser, and do not check the browser for Nothing.
''' </summary>
Private Sub lv4_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles lv4.KeyDown
    If e.KeyCode = Keys.Enter Then
        For Each li As ListViewItem In lv4.SelectedItems
            If li.Selected Then getCurrentBrowser.Navigate(li.Text)
        Next
    End If
End Sub

Private Sub lv5_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles lv5.KeyDown
    If e.KeyCode = Keys.Enter Then
        For Each li As ListViewItem In lv5.SelectedItems
            If li.Selected Then getCurrentBrowser.Navigate(li.Text)
        Next
    End If
End Sub

''' <summary>
''' lv6 favorites get the same Enter-key behaviour. The context-menu handlers above do not read lv6,
''' so this handler and the delete button are the only actions on favorites here.
''' </summary>
Private Sub lv6_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles lv6.KeyDown
    If e.KeyCode = Keys.Enter Then
        For Each li As ListViewItem In lv6.SelectedItems
            If li.Selected Then getCurrentBrowser.Navigate(li.Text)
        Next
    End If
End Sub

#End Region

End Class
