' Fills six list views from per-user XML files and acts on the URLs listed in them.
' refreshHistoryMost fills lv1 and lv4, refreshHistoryLast fills lv2 and lv5, and refreshFavorites
' fills lv3 and lv6. Each refresh reloads its file, clears both of its lists and keeps only nodes
' whose UserName attribute, passed through dUserNameXml, equals My.Settings.CurrentUser. The
' context-menu handlers take the first suitable selected item and either navigate frmMain's
' current browser or open a dialog prefilled with the URL. Other handlers set up an owner-drawn
' tooltip, collapse or expand the control, and open frmYoutube.
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Partial Public Class ShowGalery
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Removes confirmed favorites of the current user from the XML file and from lv6. The user is
    ''' asked once for every matching node of every selected item, and nothing changes on a No. If
    ''' the favorites file does not exist, the click does nothing.
    ''' </summary>
    Private Sub btnDelete6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete6.Click
        Dim xdocs As New XmlDocument
        Dim node As XmlElement
        Dim item As ListViewItem

        If File.Exists(favXml) Then
            xdocs.Load(favXml)
            For Each item In lv6.SelectedItems
                If item.Selected = True Then
                    ' ToList takes a snapshot of the child nodes, so RemoveChild inside the loop
                    ' does not change the sequence being walked.
                    For Each node In xdocs.DocumentElement.ChildNodes.Cast(Of XmlNode)().ToList()
                        ' Favorites of other users with the same URL are never offered for
                        ' deletion.
                        If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            If node.GetAttribute("url").Equals(item.Text) Then
                                ' t6 is the message text and t7 the caption. t7 is also the
                                ' tooltip of every delete button.
                                If System.Windows.Forms.MessageBox.Show(t6, t7, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                    xdocs.DocumentElement.RemoveChild(node)
                                    lv6.Items.Remove(item)
                                    ' The document is saved before refreshFavorites, because that
                                    ' method reloads favXml from disk and would otherwise show the
                                    ' removed entry again.
                                    xdocs.Save(favXml)
                                    refreshFavorites()
                                    Me.Cursor = System.Windows.Forms.Cursors.Default
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists the current user's history URLs whose lastVisited date is today, in both lv2 and lv5.
    ''' If historyXml is missing, the lists keep their old contents because Clear is never reached.
    ''' </summary>
    Private Sub refreshHistoryLast()
        Dim xdocs As New XmlDocument
        Dim node As XmlElement
        Dim datetimeTmp As DateTime
        If File.Exists(historyXml) Then
            xdocs.Load(historyXml)
            lv2.Items.Clear()
            lv5.Items.Clear()
            For Each node In xdocs.DocumentElement.ChildNodes
                If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    ' When parsing fails, TryParse sets datetimeTmp to DateTime.MinValue, whose
                    ' date is never today, so such entries are left out.
                    DateTime.TryParse(node.GetAttribute("lastVisited"), datetimeTmp)
                    ' Only the calendar dates are compared. A visit stamped yesterday at 23:59 is
                    ' excluded, and one stamped today at 00:01 is included.
                    If DateTime.Compare(datetimeTmp.Date, Now.Date) = 0 Then
                        ' The text is the URL, and showIcon_Int supplies the image index for the
                        ' icon.
                        lv2.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                        lv5.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists the current user's history URLs by visit count, in both lv1 and lv4, in file order
    ''' with no sorting.
    ''' </summary>
    Private Sub refreshHistoryMost()
        Dim xdocs As New XmlDocument
        Dim node As XmlElement
        Dim timesTmp As Integer
        If File.Exists(historyXml) Then
            xdocs.Load(historyXml)
            lv1.Items.Clear()
            lv4.Items.Clear()
            For Each node In xdocs.DocumentElement.ChildNodes
                If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    ' An unparsable or missing count leaves timesTmp at 0, which the range test
                    ' below rejects.
                    Integer.TryParse(node.GetAttribute("times"), timesTmp)
                    ' Accepts counts from 2 to 998. For example, 1 visit is excluded, 5 is
                    ' included and 999 is excluded.
                    If timesTmp < 999 AndAlso timesTmp > 1 Then
                        lv1.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                        lv4.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists every favorite of the current user, with no other filter, in both lv3 and lv6.
    ''' btnDelete6_Click calls this after each deletion to rebuild both lists.
    ''' </summary>
    Private Sub refreshFavorites()
        Dim xdocs As New XmlDocument
        Dim node As XmlElement
        If File.Exists(favXml) Then
            xdocs.Load(favXml)
            lv3.Items.Clear()
            lv6.Items.Clear()
            For Each node In xdocs.DocumentElement.ChildNodes
                If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    lv3.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                    lv6.Items.Add(node.GetAttribute("url"), showIcon_Int(node.GetAttribute("url")))
                End If
            Next
        End If
    End Sub
    '###########################################################################################
    Private Sub toolTip1_Draw(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles tt1.Draw
        ' Paints each tip because tt1.OwnerDraw is set in ToolTips: first the system Info
        ' background, then the border, then the text.
        e.Graphics.FillRectangle(System.Drawing.SystemBrushes.Info, e.Bounds)
        e.DrawBorder()
        Dim sf As TextFormatFlags
        ' Centres the text both horizontally and vertically within the tip bounds.
        sf = System.Windows.Forms.TextFormatFlags.HorizontalCenter Or System.Windows.Forms.TextFormatFlags.NoFullWidthCharacterBreak Or System.Windows.Forms.TextFormatFlags.VerticalCenter
        e.DrawText(sf)
    End Sub
    ''' <summary>
    ''' Configures tt1 and assigns the tip strings, one string per group of buttons. The delays are
    ''' in milliseconds: tips show after half a second, stay for eight, and reappear after 0.8
    ''' seconds. ShowAlways lets tips appear even when the parent form is not active.
    ''' </summary>
    Private Sub ToolTips()
        tt1.AutoPopDelay = 8000
        tt1.InitialDelay = 500
        tt1.ReshowDelay = 800
        tt1.ForeColor = Color.DarkBlue
        ' Without this flag, toolTip1_Draw would never be raised and ForeColor would be the only
        ' styling applied.
        tt1.OwnerDraw = True
        tt1.ShowAlways = True

        ' The same text t7 also serves as the caption of the delete confirmation in
        ' btnDelete6_Click.
        tt1.SetToolTip(btnDelete1, t7)
        tt1.SetToolTip(btnDelete2, t7)
        tt1.SetToolTip(btnDelete3, t7)
        tt1.SetToolTip(btnDelete4, t7)
        tt1.SetToolTip(btnDelete5, t7)
        tt1.SetToolTip(btnDelete6, t7)

        ' The horizontal and vertical show buttons share the tip t8.
        tt1.SetToolTip(btnShowMost, t8)
        tt1.SetToolTip(btnShowLast, t8)
        tt1.SetToolTip(btnShowFav, t8)

        tt1.SetToolTip(btnShowMostV, t8)
        tt1.SetToolTip(btnLastV, t8)
        tt1.SetToolTip(btnFavV, t8)


        ' t11 labels all six buttons that open frmYoutube.
        tt1.SetToolTip(btnOpenNew1, t11)
        tt1.SetToolTip(btnOpenNew2, t11)
        tt1.SetToolTip(btnOpenNew3, t11)
        tt1.SetToolTip(btnOpenNew4, t11)
        tt1.SetToolTip(btnOpenNew5, t11)
        tt1.SetToolTip(btnOpenNew6, t11)

    End Sub
    '###########################################################################################
    Private Sub tsbtnHideme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHideme.Click
        ' Collapses the control to a height of 25 or expands it to 250 in 5-pixel steps, using the
        ' button text as the state. The loop stops only on exact equality, so the starting height
        ' must differ from the target by a multiple of 5. For example, 250 reaches 25 in 45 steps.
        If tsbtnHideme.Text = t9 Then
            Do Until Me.Height = 25
                Me.Height = Me.Height - 5
                tsbtnHideme.Text = t10
            Loop
        ElseIf tsbtnHideme.Text = t10 Then
            Do Until Me.Height = 250
                Me.Height = Me.Height + 5
                tsbtnHideme.Text = t9
            Loop
        End If
    End Sub
    Private Sub tsHidemeV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsHidemeV.Click
        ' The vertical counterpart works on Width, toggling between 255 and 35. That is 220
        ' pixels, or 44 steps of 5, and again the loops need an exact match. Here the text is
        ' switched once, after each loop ends.
        If tsHidemeV.Text = t9 Then
            Do Until Me.Width = 35
                Me.Width = Me.Width - 5
            Loop
            tsHidemeV.Text = t10
        ElseIf tsHidemeV.Text = t10 Then
            Do Until Me.Width = 255
                Me.Width = Me.Width + 5
            Loop
            tsHidemeV.Text = t9
        End If
    End Sub
    '###########################################################################################
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        ' Opens the URL of the first item that is both selected and focused in the current browser
        ' of frmMain. It checks lv1, lv2, lv4 and lv5 in that order and returns after the first
        ' match. A selected item without focus is skipped, and lv3 and lv6 are not consulted.
        If Not lv1 Is Nothing Then
            For Each itm As ListViewItem In lv1.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If

        If Not lv2 Is Nothing Then
            For Each itm As ListViewItem In lv2.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If

        If Not lv4 Is Nothing Then
            For Each itm As ListViewItem In lv4.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If

        If Not lv5 Is Nothing Then
            For Each itm As ListViewItem In lv5.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same search as OpenToolStripMenuItem_Click. addNewTab runs first, so the URL goes to
    ''' whatever browser getCurrentBrowser returns after the tab is added.
    ''' </summary>
    Private Sub OpenNewTabToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenNewTabToolStripMenuItem.Click
        If Not lv1 Is Nothing Then
            For Each itm As ListViewItem In lv1.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.addNewTab()
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If

        If Not lv2 Is Nothing Then
            For Each itm As ListViewItem In lv2.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.addNewTab()
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If

        If Not lv4 Is Nothing Then
            For Each itm As ListViewItem In lv4.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.addNewTab()
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If

        If Not lv5 Is Nothing Then
            For Each itm As ListViewItem In lv5.SelectedItems
                If itm.Selected AndAlso itm.Focused Then
                    frmMain.addNewTab()
                    frmMain.getCurrentBrowser.Navigate(itm.Text)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens frmAddFavorites for the first selected item found in lv1, lv2, lv4 or lv5, checked in
    ''' that order. The inner loop runs only once: its first subitem is the item itself, so urlHost
    ''' receives the same text as url, the URL. ShowDialog is modal with this control as owner, and
    ''' the method returns when the dialog closes.
    ''' </summary>
    Private Sub AddToBookmarksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddToBookmarksToolStripMenuItem.Click
        If Not lv1 Is Nothing Then
            For Each itm As ListViewItem In lv1.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim frmAF As New frmAddFavorites()
                        frmAF.url = itm.Text
                        frmAF.urlHost = itm1.Text
                        frmAF.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If
        'ListView2'
        If Not lv2 Is Nothing Then
            For Each itm As ListViewItem In lv2.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim frmAF As New frmAddFavorites()
                        frmAF.url = itm.Text
                        frmAF.urlHost = itm1.Text
                        frmAF.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If
        'ListView4'
        If Not lv4 Is Nothing Then
            For Each itm As ListViewItem In lv4.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim frmAF As New frmAddFavorites()
                        frmAF.url = itm.Text
                        frmAF.urlHost = itm1.Text
                        frmAF.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If
        'ListView5'
        If Not lv5 Is Nothing Then
            For Each itm As ListViewItem In lv5.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim frmAF As New frmAddFavorites()
                        frmAF.url = itm.Text
                        frmAF.urlHost = itm1.Text
                        frmAF.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens frmAddSitesGroup for the first selected item. It reads the selections of lv1, lv2, lv4
    ''' and lv5 in turn and returns after the first dialog closes. As in the bookmarks handler,
    ''' nameSite receives the first subitem, which is the URL text itself.
    ''' </summary>
    Private Sub AddToGroupsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddToGroupsToolStripMenuItem.Click
        If Not lv1 Is Nothing Then
            For Each itm As ListViewItem In lv1.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim afg As New frmAddSitesGroup()
                        afg.url = itm.Text
                        afg.nameSite = itm1.Text
                        afg.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If

        If Not lv2 Is Nothing Then
            For Each itm As ListViewItem In lv2.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim afg As New frmAddSitesGroup()
                        afg.url = itm.Text
                        afg.nameSite = itm1.Text
                        afg.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If
        'ListView3'
        If Not lv3 Is Nothing Then
            For Each itm As ListViewItem In lv4.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim afg As New frmAddSitesGroup()
                        afg.url = itm.Text
                        afg.nameSite = itm1.Text
                        afg.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If
        'ListView4'
        If Not lv4 Is Nothing Then
            For Each itm As ListViewItem In lv5.SelectedItems
                If itm.Selected Then
                    For Each itm1 As ListViewItem.ListViewSubItem In itm.SubItems
                        Dim afg As New frmAddSitesGroup()
                        afg.url = itm.Text
                        afg.nameSite = itm1.Text
                        afg.ShowDialog(Me)
                        Exit Sub
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only a left-button press calls MoveForm. Afterwards the control repaints and the cursor
    ''' returns to the default. The horizontal splitter below does exactly the same.
    ''' </summary>
    Private Sub scVertical_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles scVertical.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub scHorizontal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles scHorizontal.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm()
            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Buttons 1 to 3 each create a new frmYoutube and hide this control. Nothing here makes the
    ''' control visible again.
    ''' </summary>
    Private Sub btnOpenNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenNew1.Click
        Dim frmyoutube As New frmYoutube()
        Me.Visible = False
        frmyoutube.Show()
    End Sub
    Private Sub btnOpenNew2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenNew2.Click
        Dim frmyoutube2 As New frmYoutube()
        Me.Visible = False
        frmyoutube2.Show()
    End Sub
    Private Sub btnOpenNew3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenNew3.Click
        Dim frmyoutube3 As New frmYoutube()
        Me.Visible = False
        frmyoutube3.Show()
    End Sub
    Private Sub btnOpenNew4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenNew4.Click
        Dim frmyoutube4 As New frmYoutube()
        Me.Visible = False
        ' Buttons 4 to 6 also store the result of their getCurrentBrowser method in
        ' My.Settings.CurrentGecko. This happens before Show, so the setting is already updated
        ' when the new form loads.
        My.Settings.CurrentGecko = getCurrentBrowser4()
        frmyoutube4.Show()
    End Sub
    Private Sub btnOpenNew5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenNew5.Click
        Dim frmyoutube5 As New frmYoutube()
        Me.Visible = False
        My.Settings.CurrentGecko = getCurrentBrowser5()
        frmyoutube5.Show()
    End Sub
    Private Sub btnOpenNew6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenNew6.Click
        Dim frmyoutube6 As New frmYoutube()
        Me.Visible = False
        My.Settings.CurrentGecko = getCurrentBrowser6()
        frmyoutube6.Show()
    End Sub
    '############################################################################################

    Private Enum Exec As Integer
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum

    ''' <summary>
    ''' The values follow the execution options of the OLE IOleCommandTarget.Exec call: default
    ''' behaviour, prompt the user, do not prompt, or show help.
    ''' </summary>
    Private Enum execOpt As Integer
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum
End Class
