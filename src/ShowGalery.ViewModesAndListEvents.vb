' Previews a user's most visited, last visited and bookmarked sites in three embedded Gecko
' browsers and in list views, and switches the control between a horizontal and a vertical layout.
' showImageFromHistory adds a control to each of pnInside4, pnInside5 and pnInside6, calls
' webUrlMost, webUrlLast and webUrlFav, and then hooks DocumentCompleted and CreateWindow so each
' panel's label shows the loaded host and pop-ups stay in the same panel. The getCurrentBrowser4
' to getCurrentBrowser6 helpers read Controls(0) of their panel, so every preview call depends on
' that slot being filled. The list views open a chosen address in frmMain's current browser, and
' the delete buttons remove the current user's matching entries from the history or bookmarks XML
' file, save it and refresh the views. translation sets the t1 to t11 captions that the toggles
' and the delete dialog reuse later.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports GoogleSearch
Imports System.Xml
Imports System.Resources
Imports System.Reflection
Imports Gecko

Partial Public Class ShowGalery
    Inherits System.Windows.Forms.UserControl

#Region "Show user title lv4,lv5, lv6"
    ''' <summary>
    ''' Lists the current user's bookmarks in both lv3 and lv6 and moves the third preview to the
    ''' next address in listFav. listFav is not cleared here, so each call appends the user's
    ''' bookmarks again after whatever earlier calls added, and plusFav goes up by one per call.
    ''' </summary>
    Private Sub webUrlFav()

        Dim doc As New XmlDocument()
        ' Without the bookmarks file neither list is touched and only the navigation step below
        ' runs.
        If IO.File.Exists(favXml) Then
            doc.Load(favXml)
            ' Both lists are emptied before refilling, so a repeat call replaces their rows rather
            ' than doubling them.
            lv3.Items.Clear()
            lv6.Items.Clear()
            If listFav.Count = -1 Then
                listFav.Add("https://www.google.com")
            End If
            For Each elem1 As XmlElement In doc.DocumentElement.ChildNodes
                ' An entry is kept only when its UserName attribute, passed through dUserNameXml,
                ' equals My.Settings.CurrentUser; other users' bookmarks in the same file are
                ' skipped.
                If dUserNameXml(elem1.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    listFav.Add(elem1.GetAttribute("url"))
                    ' showIcon_Int's result for the address is used as the item's image index, and
                    ' the address itself is the item text that the Enter and mouse handlers later
                    ' navigate to.
                    lv3.Items.Add(elem1.GetAttribute("url"), showIcon_Int(elem1.GetAttribute("url")))                    'add icon to listvew and web address
                    lv6.Items.Add(elem1.GetAttribute("url"), showIcon_Int(elem1.GetAttribute("url")))
                    ' Both lists gain one row per kept entry, so they reach 14 together: the 14th
                    ' matching bookmark is still added to listFav and both lists, and the loop
                    ' stops before a 15th.
                    If lv3.Items.Count = 14 And lv6.Items.Count = 14 Then
                        Exit For
                    End If
                End If
            Next
        End If

        ' With nothing collected, a fallback start page is added and loaded, so the panel shows a
        ' page even when the user has no bookmarks.
        If listFav.Count = 0 Then
            listFav.Add("https://www.google.com")
            getCurrentBrowser6().Navigate(listFav(0))

        ElseIf listFav.Count >= 0 Then
            ' Otherwise the address at plusFav is loaded and plusFav moves on; with plusFav at 0,
            ' calls in a row load index 0, then 1, then 2.
            getCurrentBrowser6.Navigate(listFav(plusFav))
            plusFav += 1

        End If

    End Sub

    ''' <summary>
    ''' Each helper returns its panel's first child as a GeckoWebBrowser, converted from Control on
    ''' return, so the panel's browser has to sit at index 0.
    ''' </summary>
    Private Function getCurrentBrowser4() As GeckoWebBrowser
        Return pnInside4.Controls(0)
    End Function
    Private Function getCurrentBrowser5() As GeckoWebBrowser
        Return pnInside5.Controls(0)
    End Function
    Private Function getCurrentBrowser6() As GeckoWebBrowser
        Return pnInside6.Controls(0)
    End Function

    ''' <summary>
    ''' Fills the three preview panels, runs the three loaders, then attaches the load and pop-up
    ''' handlers to whatever each panel holds at Controls(0).
    ''' </summary>
    Friend Sub showImageFromHistory()

        newWb = New GeckoWebBrowser
        newWb.Name = "wb4"
        newWb.Dock = DockStyle.Fill
        pnInside4.Controls.Add(wbAdded)

        newWb = New GeckoWebBrowser
        newWb.Name = "wb5"
        newWb.Dock = DockStyle.Fill
        pnInside5.Controls.Add(wbAdded)

        newWb = New GeckoWebBrowser
        newWb.Name = "wb6"
        newWb.Dock = DockStyle.Fill
        pnInside6.Controls.Add(wbAdded)

        ' The loaders run after the panels receive their controls, since they reach the browsers
        ' through the getCurrentBrowser helpers.
        webUrlMost()
        webUrlLast()
        webUrlFav()

        ' Handlers are attached only once each panel holds a control, because every
        ' getCurrentBrowser call indexes Controls(0) and an empty panel has nothing at that index.
        AddHandler Me.getCurrentBrowser4.DocumentCompleted, AddressOf wb4_DocumentCompleted
        AddHandler Me.getCurrentBrowser4.CreateWindow, AddressOf wb4_NewWindow

        AddHandler Me.getCurrentBrowser5.DocumentCompleted, AddressOf wb5_DocumentCompleted
        AddHandler Me.getCurrentBrowser5.CreateWindow, AddressOf wb5_NewWindow

        AddHandler Me.getCurrentBrowser6.DocumentCompleted, AddressOf wb6_DocumentCompleted
        AddHandler Me.getCurrentBrowser6.CreateWindow, AddressOf wb6_NewWindow

    End Sub

    'Put title
    Private Sub wb2_NewWindow(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs)
        ' Setting Cancel stops the new window from opening at all, unlike the wb4 to wb6 handlers,
        ' which keep the pop-up in their panel.
        e.Cancel = True
    End Sub
    Private Sub wb1_NewWindow(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs)
        e.Cancel = True
    End Sub
    Private Sub wb3_NewWindow(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs)
        e.Cancel = True
    End Sub
    Private Sub wb4_DocumentCompleted(ByVal sender As Object, ByVal e As System.EventArgs)
        lbl4.Text = getCurrentBrowser4.Url.Host
    End Sub
    Private Sub wb5_DocumentCompleted(ByVal sender As Object, ByVal e As System.EventArgs)
        lbl5.Text = getCurrentBrowser5.Url.Host
    End Sub
    Private Sub wb6_DocumentCompleted(ByVal sender As Object, ByVal e As System.EventArgs)
        lbl6.Text = getCurrentBrowser6.Url.Host
    End Sub
    'Change style of popupWindow
    Private Sub wb4_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)
        ' Returning the panel's own browser as e.WebBrowser makes a pop-up load inside that same
        ' panel instead of in a separate window.
        e.WebBrowser = Me.getCurrentBrowser4
    End Sub
    Private Sub wb5_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)
        e.WebBrowser = Me.getCurrentBrowser5
    End Sub
    Private Sub wb6_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)
        e.WebBrowser = Me.getCurrentBrowser6
    End Sub
    'Navigate hyperlink
    Private Sub lbl4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl4.LinkClicked
        ' The click opens the preview's full current URL, not only the host shown on the label, in
        ' frmMain's active browser.
        frmMain.getCurrentBrowser.Navigate(getCurrentBrowser4.Url.ToString)
    End Sub
    Private Sub lbl5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl5.LinkClicked
        frmMain.getCurrentBrowser.Navigate(getCurrentBrowser5.Url.ToString)
    End Sub
    Private Sub lbl6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl6.LinkClicked
        frmMain.getCurrentBrowser.Navigate(getCurrentBrowser6.Url.ToString)
    End Sub
#End Region
#Region "Close horizontal mode"
    ''' <summary>
    ''' Same teardown as tsbtnCloseV_Click; keep the two in step. Each panel's preview browser is
    ''' stopped and disposed.
    ''' </summary>
    Private Sub tsbtnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnCloseH.Click
        ' Each browser is stopped before it is disposed so that no load keeps running. Disposing a
        ' control also removes it from its panel, so after this the getCurrentBrowser helpers find
        ' no browser until showImageFromHistory fills the panels again.
        Me.Visible = False
        CType(pnInside4.Controls(0), GeckoWebBrowser).Stop()
        CType(pnInside4.Controls(0), GeckoWebBrowser).Dispose()

        CType(pnInside5.Controls(0), GeckoWebBrowser).Stop()
        CType(pnInside5.Controls(0), GeckoWebBrowser).Dispose()

        CType(pnInside6.Controls(0), GeckoWebBrowser).Stop()
        CType(pnInside6.Controls(0), GeckoWebBrowser).Dispose()

    End Sub

    ''' <summary>
    ''' A left-button press on either toolbar calls MoveForm; the repaint and cursor reset run only
    ''' after MoveForm returns.
    ''' </summary>
    Private Sub tsTopMenu_ItemClicked_1(sender As Object, e As MouseEventArgs) Handles tsTopMenu.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub tsBottomMenu_ItemClicked(sender As Object, e As MouseEventArgs) Handles tsBottomMenu.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub


#End Region
#Region "Translate to Vertical Mode"
    ''' <summary>
    ''' Vertical mode collapses scShow's first panel, shows the second, and resizes the control to
    ''' 255 by 525.
    ''' </summary>
    Private Sub tsShowVerticalMode_Click(sender As Object, e As EventArgs) Handles tsShowVerticalMode.Click
        scShow.Panel1Collapsed = True
        scShow.Panel2Collapsed = False
        If scVertical.Panel2Collapsed Then
            scVertical.Panel2Collapsed = True
        End If
        Me.Size = New Size(255, 525)
        ' t9 is set in translation, so translation has to run before the mode buttons or the
        ' caption gets no text.
        tsbtnHideme.Text = t9
    End Sub
    'Change to Horizontal mode
    Private Sub tsbtnHorizontalMode_Click_1(sender As Object, e As EventArgs) Handles tsbtnHorizontalMode.Click
        ' Mirrors the vertical switch: scShow shows its first panel and the control becomes 645 by
        ' 250, and t9 again comes from translation.
        scShow.Panel2Collapsed = True
        scShow.Panel1Collapsed = False
        'check show as list or show as web
        If scHorizontal.Panel2Collapsed Then
            scHorizontal.Panel2Collapsed = True
        End If

        Me.Size = New Size(645, 250)
        tsHidemeV.Text = t9

    End Sub

#End Region

#Region "Close button at Vertical mode"

    Private Sub tsbtnCloseV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnCloseV.Click
        Me.Visible = False
        CType(pnInside4.Controls(0), GeckoWebBrowser).Stop()
        CType(pnInside4.Controls(0), GeckoWebBrowser).Dispose()

        CType(pnInside5.Controls(0), GeckoWebBrowser).Stop()
        CType(pnInside5.Controls(0), GeckoWebBrowser).Dispose()

        CType(pnInside6.Controls(0), GeckoWebBrowser).Stop()
        CType(pnInside6.Controls(0), GeckoWebBrowser).Dispose()

    End Sub

#End Region

#Region "Show as list or web"

    ''' <summary>
    ''' Each click shows exactly one of scHorizontal's two panels and switches the button caption
    ''' between t1 and t2 to match the panel that is now showing.
    ''' </summary>
    Private Sub tsbtnShowAsH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnShowAsH.Click
        If scHorizontal.Panel2Collapsed Then
            scHorizontal.Panel2Collapsed = False
            scHorizontal.Panel1Collapsed = True
            tsbtnShowAsH.Text = t2
        Else
            scHorizontal.Panel2Collapsed = True
            scHorizontal.Panel1Collapsed = False
            tsbtnShowAsH.Text = t1
        End If

    End Sub

    ''' <summary>
    ''' The same toggle as the horizontal one, applied to scVertical and to its own button.
    ''' </summary>
    Private Sub tsbtnShowAsV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnShowAsV.Click
        If scVertical.Panel2Collapsed Then
            scVertical.Panel2Collapsed = False
            scVertical.Panel1Collapsed = True
            tsbtnShowAsV.Text = t2
        Else
            scVertical.Panel2Collapsed = True
            scVertical.Panel1Collapsed = False
            tsbtnShowAsV.Text = t1
        End If

    End Sub
#End Region

#Region "Open with Enter, mousedown"
    ''' <summary>
    ''' Enter navigates frmMain's current browser to each selected item in turn; each call replaces
    ''' the one before, so with several items selected the last one stays loaded.
    ''' </summary>
    Private Sub lv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv1.SelectedItems
                If item.Selected Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    Private Sub lv2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv2.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv2.SelectedItems
                If item.Selected Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    Private Sub lv3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv3.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv3.SelectedItems
                If item.Selected Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    Private Sub lv4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv4.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv4.SelectedItems
                If item.Selected Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    Private Sub lv5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv5.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv5.SelectedItems
                If item.Selected Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    Private Sub lv6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv6.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv6.SelectedItems
                If item.Selected Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
#End Region
#Region "MouseDown"

    ''' <summary>
    ''' The action runs once for each selected item: a double click or a middle press opens the
    ''' item, and a right press makes cMenuLv the control's context menu and shows it.
    ''' </summary>
    Private Sub lv1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseDown
        For Each item As ListViewItem In lv1.SelectedItems
            If (item.Selected) Then
                If (e.Clicks = 2) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Middle) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Right) Then
                    Me.ContextMenuStrip = cMenuLv
                    Me.ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub

    Private Sub lv2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv2.MouseDown
        For Each item As ListViewItem In lv2.SelectedItems
            If (item.Selected) Then
                If (e.Clicks = 2) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Middle) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Right) Then
                    Me.ContextMenuStrip = cMenuLv
                    Me.ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The bookmark lists lv3 and lv6 react only to a double click or a middle press; a right press
    ''' does nothing here.
    ''' </summary>
    Private Sub lv3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv3.MouseDown
        For Each item As ListViewItem In lv3.SelectedItems
            If (item.Selected) Then
                If (e.Clicks = 2) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Middle) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)

                End If
            End If
        Next
    End Sub

    Private Sub lv4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv4.MouseDown
        For Each item As ListViewItem In lv4.SelectedItems
            If (item.Selected) Then
                If (e.Clicks = 2) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Middle) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Right) Then
                    Me.ContextMenuStrip = cMenuLv
                    Me.ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub

    Private Sub lv5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv5.MouseDown
        For Each item As ListViewItem In lv5.SelectedItems
            If (item.Selected) Then
                If (e.Clicks = 2) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Middle) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Right) Then
                    Me.ContextMenuStrip = cMenuLv
                    Me.ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub

    Private Sub lv6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv6.MouseDown
        For Each item As ListViewItem In lv6.SelectedItems
            If (item.Selected) Then
                If (e.Clicks = 2) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf (e.Button = System.Windows.Forms.MouseButtons.Middle) Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)

                End If
            End If
        Next
    End Sub

#End Region

#Region "Translate"
    ''' <summary>
    ''' Reads every caption from one ResourceManager; GetString returns Nothing for a missing key,
    ''' which leaves the field or text empty. The four label groups lb1 to lb3, lb4 to lb6, lb7 to
    ''' lb9 and lb10 to lb12 each get the same three captions in the same order.
    ''' </summary>
    Friend Sub translation()

        ' The base name must match the embedded resource name "Bellanex.Gallery" in this assembly, or
        ' every lookup fails.
        Dim r As New ResourceManager("Bellanex.Gallery", GetType(ShowGalery).Assembly)
        t1 = r.GetString("View as List")
        t2 = r.GetString("View as Website")
        tsShowVerticalMode.ToolTipText = r.GetString("Show in vertical mode")
        tsbtnCloseH.ToolTipText = r.GetString("Close")

        ' t3 to t11 are only stored here; t6 and t7 feed the bookmark delete dialog and t9 the
        ' hide captions set by the mode switches.
        t3 = r.GetString("Most Visited")
        t4 = r.GetString("Last visited")
        t5 = r.GetString("Bookmarks")
        t6 = r.GetString("Sure you want to delete this bookmark?")
        t7 = r.GetString("Delete")
        t8 = r.GetString("Next website")
        t9 = r.GetString("Hide me")
        t10 = r.GetString("Show me")
        t11 = r.GetString("Open in bigger window")
        tsbtnCloseV.ToolTipText = r.GetString("Close")
        tsbtnHorizontalMode.ToolTipText = r.GetString("Show in horizontal mode")
        tsbtnShowAsH.Text = r.GetString("View as List")
        lb1.Text = r.GetString("Most Visited")
        lb2.Text = r.GetString("Last visited")
        lb3.Text = r.GetString("Bookmarks")
        lb4.Text = r.GetString("Most Visited")
        lb5.Text = r.GetString("Last visited")
        lb6.Text = r.GetString("Bookmarks")
        tsbtnShowAsV.Text = r.GetString("View as List")
        lb7.Text = r.GetString("Most Visited")
        lb8.Text = r.GetString("Last visited")
        lb9.Text = r.GetString("Bookmarks")
        lb10.Text = r.GetString("Most Visited")
        lb11.Text = r.GetString("Last visited")
        lb12.Text = r.GetString("Bookmarks")
        tsHidemeV.Text = r.GetString("Hide me")
        tsbtnHideme.Text = r.GetString("Hide me")
        ' ToolTips runs last, after every caption above has been assigned.
        [ToolTips]()

    End Sub
#End Region

    ''' <summary>
    ''' Removes the current user's history entries whose url matches a selected lv1 item. Each match
    ''' found saves the file and runs both refreshes on its own, so an address stored twice causes
    ''' two saves.
    ''' </summary>
    Private Sub btnDelete1_Click(sender As Object, e As EventArgs) Handles btnDelete1.Click
        Dim doc As New XmlDocument()
        If (IO.File.Exists(historyXml)) Then
            doc.Load(historyXml)
            For Each item As ListViewItem In lv1.SelectedItems
                If (item.Selected) Then
                    For Each elem As XmlElement In doc.DocumentElement.ChildNodes
                        ' Both conditions must hold: the user check used for bookmarks and an
                        ' exact, case-sensitive url comparison with the item text.
                        If (dUsernameXml(elem.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso elem.GetAttribute("url").Equals(item.Text)) Then
                            Cursor = Cursors.WaitCursor

                            doc.DocumentElement.RemoveChild(elem)
                            lv1.Items.Remove(item)
                            ' The file is written before the refreshes, so refreshHistoryLast and
                            ' refreshHistoryMost see the entry already gone.
                            doc.Save(historyXml)
                            refreshHistoryLast()
                            refreshHistoryMost()

                            Cursor = Cursors.Default
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works like btnDelete1_Click, but the selection comes from lv2 and the row is removed from
    ''' lv2.
    ''' </summary>
    Private Sub btnDelete2_Click(sender As Object, e As EventArgs) Handles btnDelete2.Click
        Dim doc As New XmlDocument()
        If (IO.File.Exists(historyXml)) Then
            doc.Load(historyXml)
            For Each item As ListViewItem In lv2.SelectedItems
                If (item.Selected) Then
                    For Each elem As XmlElement In doc.DocumentElement.ChildNodes
                        If (dUsernameXml(elem.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso elem.GetAttribute("url").Equals(item.Text)) Then
                            Cursor = Cursors.WaitCursor

                            doc.DocumentElement.RemoveChild(elem)
                            lv2.Items.Remove(item)
                            doc.Save(historyXml)
                            refreshHistoryLast()
                            refreshHistoryMost()

                            Cursor = Cursors.Default
                        End If
                    Next
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Works like btnDelete1_Click for lv4: the entry is removed from the same history file and
    ''' both history refreshes follow.
    ''' </summary>
    Private Sub btnDelete4_Click(sender As Object, e As EventArgs) Handles btnDelete4.Click
        Dim doc As New XmlDocument()
        If (IO.File.Exists(historyXml)) Then
            doc.Load(historyXml)
            For Each item As ListViewItem In lv4.SelectedItems
                If (item.Selected) Then
                    For Each elem As XmlElement In doc.DocumentElement.ChildNodes
                        If (dUsernameXml(elem.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso elem.GetAttribute("url").Equals(item.Text)) Then
                            Cursor = Cursors.WaitCursor

                            doc.DocumentElement.RemoveChild(elem)
                            lv4.Items.Remove(item)
                            doc.Save(historyXml)
                            refreshHistoryLast()
                            refreshHistoryMost()

                            Cursor = Cursors.Default
                        End If
                    Next
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Works like btnDelete1_Click for lv5, with the same per-match save and refresh.
    ''' </summary>
    Private Sub btnDelete5_Click(sender As Object, e As EventArgs) Handles btnDelete5.Click
        Dim doc As New XmlDocument()
        If (IO.File.Exists(historyXml)) Then
            doc.Load(historyXml)
            For Each item As ListViewItem In lv5.SelectedItems
                If (item.Selected) Then
                    For Each elem As XmlElement In doc.DocumentElement.ChildNodes
                        If (dUsernameXml(elem.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso elem.GetAttribute("url").Equals(item.Text)) Then
                            Cursor = Cursors.WaitCursor

                            doc.DocumentElement.RemoveChild(elem)
                            lv5.Items.Remove(item)
                            doc.Save(historyXml)
                            refreshHistoryLast()
                            refreshHistoryMost()

                            Cursor = Cursors.Default
                        End If
                    Next
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Deletes a selected bookmark from the bookmarks file after the user confirms, using t6 as the
    ''' question and t7 as the title; refreshFavorites runs only when an entry was actually removed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnDelete3.Click
        Dim doc As New XmlDocument()
        If (IO.File.Exists(favXml)) Then
            doc.Load(favXml)

            For Each item As ListViewItem In lv3.SelectedItems
                If (item.Selected) Then
                    ' The children are copied into a list first, so RemoveChild inside the loop
                    ' does not change the collection being walked.
                    For Each elem As XmlElement In doc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                        If (dUsernameXml(elem.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso elem.GetAttribute("url").Equals(item.Text)) Then
                                ' The question is asked once for each matching entry; answering No
                                ' leaves the file and lv3 unchanged and moves on to the next
                                ' match.
                                If MessageBox.Show(t6, t7, _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question) = _
                        Windows.Forms.DialogResult.Yes Then
                                    Cursor = Cursors.WaitCursor

                                    doc.DocumentElement.RemoveChild(elem)
                                    lv3.Items.Remove(item)
                                    ' The file is saved before refreshFavorites runs, so the
                                    ' refresh reads the bookmarks without the deleted entry.
                                    doc.Save(favXml)
                                    refreshFavorites()

                                    Cursor = Cursors.Default
                                End If
                        End If
                    Next
                End If
            Next
        End If
    End Sub


End Class
