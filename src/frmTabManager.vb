' Lists the browser's open tabs from the main form's center and side tab controls, using an XML
' file of link elements that addlinkToTab writes. Each link holds a tab number, a side and a
' random rdm. On load, getRdm and getRdmSide map each rdm to a tab index in newTable and
' newTableSide, and populateRdm and populateSideRdm must run after them, because they join those
' tables back to the XML to fill lv1 and lv2 in tab order. Selecting an item switches the main
' form's tab, the delete buttons remove XML entries, shift the tables and close tabs, and the
' group buttons copy a list into a groups XML file. Every handler reloads the XML from disk, so
' the file is the state shared between calls.
Imports System.IO
Imports System.Xml

Public Class frmTabManager
    ''' <summary>
    ''' Each child of the root holds the attributes tabNumber, host, url, rdm, path and side, where
    ''' side is "Center" or "Side"; the path is built by appending to the user's application data
    ''' folder.
    ''' </summary>
    Public tabUrlXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\tabUrl.xml"
    Friend historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "Data\Sys\history.xml"
    ''' <summary>
    ''' Read only by showIcon_bmp, which matches elements on their name attribute and loads the
    ''' image file in their path attribute.
    ''' </summary>
    Public urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
    ''' <summary>
    ''' saveGroup1 and saveGroup2 write nothing unless this file exists, even when the group goes to
    ''' a per-user file instead.
    ''' </summary>
    Friend GroupsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\AddGroups.xml"
    ''' <summary>
    ''' A per-user group file is userPath followed by the user name and "Groups.xml".
    ''' </summary>
    Friend userPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users\"
    Public storeValue As String = String.Empty
    Dim j As Integer = 0
    ''' <summary>
    ''' English defaults, replaced by translation before ToolTips hands them to the tooltip.
    ''' </summary>
    Dim t1 As String = "Next"
    Dim t2 As String = "Previous"
    Dim t3 As String = "Close tab"
    Dim t4 As String = "Add to My Groups"
    ''' <summary>
    ''' Maps an rdm (boxed Integer key) to a zero-based tab index of the center control;
    ''' newTableSide does the same for the side control. removeRdm and removeSideRdm keep the
    ''' indexes in step when a tab is closed.
    ''' </summary>
    Dim newTable As New Hashtable
    Dim newTableSide As New Hashtable

    ''' <summary>
    ''' Loads the strings from the form's resource set and only then calls ToolTips, so the tooltips
    ''' pick up the translated text rather than the defaults.
    ''' </summary>
    Friend Sub translation()
        Dim rm As New System.Resources.ResourceManager("Bellanex.TabManager", GetType(frmTabManager).Assembly)
        t1 = rm.GetString("Next")
        t2 = rm.GetString("Previous")
        t3 = rm.GetString("Close tab")
        t4 = rm.GetString("Add to My Groups")
        lblSaved.Text = rm.GetString("Your group is saved!")
        Text = rm.GetString("Tabs Manager")
        ToolTips()
    End Sub

    Private Sub frmTabManager_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' True only when the SelectedTabControl setting is the text "Center".
    ''' </summary>
    Private Function IsTrue() As Boolean
        If My.Settings.SelectedTabControl = "Center" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The delete buttons, saved label and side group button stay hidden until a selection or
    ''' populateSideRdm shows them; translation runs before getImgFromHost so the tooltips are set
    ''' before the lists fill.
    ''' </summary>
    Private Sub TabManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnDelete.Visible = False
        btnDeleteSide.Visible = False
        lblSaved.Visible = False
        btnGroup2.Visible = False
        Me.translation()
        Me.getImgFromHost()
        WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Records the link for one tab position on one side. With no file, it creates a root "links"
    ''' holding the single element; otherwise it drops the stored element with the same tabNumber
    ''' and side and puts the new one first. Example: a call with number 2 and side "Center" removes
    ''' the old tabNumber=2 Center element and inserts the new one at the top.
    ''' </summary>
    Sub addlinkToTab(ByVal host As String, ByVal url As String, ByVal saveIn As String, ByVal number As Integer, ByVal side As String)
        Dim myXmlDocument As XmlDocument = New XmlDocument()

        Dim newElement As XmlElement = myXmlDocument.CreateElement("link")
        Static generator As New System.Random()
        ' rdm is the key that ties a link element to a tab index in newTable and newTableSide;
        ' Random.Next gives a value from 0 to Int32.MaxValue - 1. One generator serves every call:
        ' new ones made within one clock tick share their seed and would give the same rdm.
        Dim rdm As Integer = generator.Next()

        If Not File.Exists(tabUrlXml) Then
            Dim Newlink As XmlElement = myXmlDocument.CreateElement("links")

            newElement.SetAttribute("tabNumber", number)
            newElement.SetAttribute("host", host)
            newElement.SetAttribute("url", url)
            newElement.SetAttribute("rdm", rdm)
            newElement.SetAttribute("path", saveIn)
            newElement.SetAttribute("side", side)

            myXmlDocument.AppendChild(Newlink)
            Newlink.AppendChild(newElement)
        Else
            myXmlDocument.Load(tabUrlXml)
            ' Matching compares text, so number is turned into a string with CStr to line up with
            ' the stored attribute.
            For Each newE As XmlElement In myXmlDocument.DocumentElement.ChildNodes
                If newE.GetAttribute("tabNumber").Equals(CStr(number)) AndAlso newE.GetAttribute("side").Equals(side) Then
                    myXmlDocument.DocumentElement.RemoveChild(newE)
                End If
            Next

            ' The Integer arguments become attribute text through implicit conversion.
            newElement.SetAttribute("tabNumber", number)
            newElement.SetAttribute("host", host)
            newElement.SetAttribute("url", url)
            newElement.SetAttribute("rdm", rdm)
            newElement.SetAttribute("path", saveIn)
            newElement.SetAttribute("side", side)

            ' Newest link first: lookups that take the first match in document order, such as
            ' getRdm and showImg_Int, then see the latest entry for a tab.
            myXmlDocument.DocumentElement.InsertBefore(newElement, myXmlDocument.DocumentElement.FirstChild)
        End If
        ' The whole document is rewritten on every call.
        myXmlDocument.Save(tabUrlXml)
    End Sub
    ''' <summary>
    ''' Order matters: the rdm tables are built before the lists that read them, and the current
    ''' tab's item is selected last. Any exception along the way is shown in a message box; with no
    ''' file the lists stay empty.
    ''' </summary>
    Private Sub getImgFromHost()
        If File.Exists(tabUrlXml) Then
            Try
                getRdm(frmMain.tcCenter200)
                getRdmSide(frmMain.tcSide200)

                populateRdm(frmMain.tcCenter200)
                populateSideRdm(frmMain.tcSide200)

                ' A center item is matched to the current tab through the tab page in its Tag; a
                ' side item has no Tag and is matched by its list position.
                For Each itemLv1 As ListViewItem In lv1.Items
                    Dim index As Integer = frmMain.tcCenter200.TabPages.IndexOf(frmMain.tcCenter200.SelectedTab)
                    If index = frmMain.tcCenter200.TabPages.IndexOf(itemLv1.Tag) Then
                        Me.Text = itemLv1.Text
                        itemLv1.Selected = True
                        lv1.Invalidate()
                    End If
                Next
                For Each itemLv2 As ListViewItem In lv2.Items
                    Dim index As Integer = frmMain.tcSide200.TabPages.IndexOf(frmMain.tcSide200.SelectedTab)
                    If index = itemLv2.Index Then
                        Me.Text = itemLv2.Text
                        lv2.Items(index).Selected = True
                        lv2.Invalidate()
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fills newTableSide with one entry per matched side tab, skipping the last tab page: 4 pages
    ''' give passes 0, 1 and 2. Each pass looks for a Side element whose tabNumber equals the
    ''' running counter _label. A match stores rdm to _label and advances the counter; a miss leaves
    ''' it unchanged, so the next pass searches for the same number again.
    ''' </summary>
    Private Sub getRdmSide(ByVal tc As TabControl)
        newTableSide.Clear()
        If File.Exists(tabUrlXml) Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(tabUrlXml)
            Static _label As Integer = 0
            For j As Integer = 0 To tc.TabPages.Count - 2
                For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                    ' An element with an empty or non-numeric tabNumber makes CType throw, which
                    ' the caller getImgFromHost reports.
                    If CType(newE.GetAttribute("tabNumber"), Integer) = _label AndAlso newE.GetAttribute("side").Equals("Side") Then
                        Dim rdm As Integer = Integer.Parse(newE.GetAttribute("rdm"))
                        ' Hashtable.Add throws if two elements carry the same rdm.
                        newTableSide.Add(rdm, _label)
                        _label += 1
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same as getRdmSide, but the tab index is the loop counter j itself, so a missing number
    ''' leaves a gap in place of shifting the later ones. Exit For keeps the first Center element in
    ''' document order, which is the newest because addlinkToTab inserts at the front.
    ''' </summary>
    Private Sub getRdm(ByVal tc As TabControl)
        newTable.Clear()
        If File.Exists(tabUrlXml) Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(tabUrlXml)

            For j As Integer = 0 To tc.TabPages.Count - 2
                For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                    If CType(newE.GetAttribute("tabNumber"), Integer) = j AndAlso newE.GetAttribute("side").Equals("Center") Then
                        Dim rdm As Integer = Integer.Parse(newE.GetAttribute("rdm"))
                        newTable.Add(rdm, j)
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Mirrors a closed center tab in newTable: the entry whose value is id goes, and every value
    ''' above id drops by one. Example: values 0,1,2,3 with id 1 become 0,1,2, and the old 1 is
    ''' gone. Both branches do the same for id 0. It walks a ToList snapshot because the table
    ''' changes inside the loop, and any exception is swallowed.
    ''' </summary>
    Sub removeRdm(ByVal id As Integer)
        Try
            Dim keys As ICollection = newTable.Keys
            For Each de As DictionaryEntry In newTable.Cast(Of DictionaryEntry)().ToList()
                If id = 0 Then
                    If CType(de.Value, Integer) = 0 Then
                        newTable.Remove(de.Key)
                    ElseIf CType(de.Value, Integer) >= 1 Then
                        ' A Hashtable cannot change a value during enumeration, so the key is
                        ' removed and added again with the lower index.
                        Dim tmp As Object = de.Key
                        newTable.Remove(de.Key)
                        newTable.Add(tmp, CType(de.Value, Integer) - 1)
                    End If
                Else
                    If CType(de.Value, Integer) = id Then
                        newTable.Remove(de.Key)
                    ElseIf CType(de.Value, Integer) >= id + 1 Then
                        Dim tmp As Object = de.Key
                        newTable.Remove(de.Key)
                        newTable.Add(tmp, CType(de.Value, Integer) - 1)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Sub removeSideRdm()
        ' Read from the side control's selection, so the caller must run this before the side tab
        ' is closed and the selection moves. Example: values 0,1,2 with id 1 become 0,1.
        Dim id As Integer = frmMain.tcSide200.SelectedIndex
        Try
            Dim keys As ICollection = newTable.Keys
            For Each der As DictionaryEntry In newTableSide.Cast(Of DictionaryEntry)().ToList()
                If CType(der.Value, Integer) >= id Then
                    Dim tmp As Object = der.Key
                    newTableSide.Remove(der.Key)
                    ' The entry for that index goes; each later one is re-added one position lower.
                    If CType(der.Value, Integer) > id Then
                        newTableSide.Add(tmp, CType(der.Value, Integer) - 1)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds lv2 in tab order. For each side tab index i, it finds the table entry whose value is
    ''' i, then the XML element whose rdm text equals that key, and adds one item. The item's text
    ''' is the host and its tooltip is the url. The work grows as pages × entries × elements.
    ''' </summary>
    Private Sub populateSideRdm(ByVal tc As TabControl)
        If File.Exists(tabUrlXml) Then
            Dim doc As XmlDocument = New XmlDocument()
            doc.Load(tabUrlXml)
            lv2.Items.Clear()
            For i As Integer = 0 To tc.TabPages.Count - 1
                For Each der As DictionaryEntry In newTableSide
                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        ' The Integer key is turned into a string so it can be compared with the
                        ' rdm attribute text.
                        If CType(der.Key, String).Equals(newE.GetAttribute("rdm")) AndAlso i = CType(der.Value, Integer) Then
                            Dim item_li2 As New ListViewItem
                            item_li2.Text = newE.GetAttribute("host")
                            item_li2.ToolTipText = newE.GetAttribute("url")
                            ' The homepage host literal gets its icon by host name; every other
                            ' link gets its icon by the host of its URL.
                            If newE.GetAttribute("host").Equals("BELLANEX 4") Then
                                item_li2.ImageIndex = Me.showImg_Int_Homepage("BELLANEX 4")
                            Else
                                item_li2.ImageIndex = Me.showImg_Int(newE.GetAttribute("url"))
                            End If
                            lv2.Items.Add(item_li2)
                        End If
                    Next
                Next
            Next
            ' The side pane stays hidden while the main form's side panel is collapsed; otherwise
            ' the side group button is offered.
            If newTableSide.Count = -1 Or frmMain.scAllBrowser.Panel2Collapsed = True Then
                sc1.Panel2Collapsed = True
            Else
                btnGroup2.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same join as populateSideRdm for the center control, stopping before the last tab page. Each
    ''' item also keeps tc.TabPages(i) in its Tag, which lv1_SelectedIndexChanged and getImgFromHost
    ''' use to find its tab.
    ''' </summary>
    Private Sub populateRdm(ByVal tc As TabControl)
        If File.Exists(tabUrlXml) Then
            Dim doc As XmlDocument = New XmlDocument()
            doc.Load(tabUrlXml)
            lv1.Items.Clear()
            For i As Integer = 0 To tc.TabCount - 2
                For Each der As DictionaryEntry In newTable
                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        If CType(der.Key, String).Equals(newE.GetAttribute("rdm")) AndAlso CType(der.Value, Integer) = i Then
                            Dim item_li1 As New ListViewItem
                            item_li1.Text = newE.GetAttribute("host")
                            item_li1.ToolTipText = newE.GetAttribute("url")
                            item_li1.Tag = tc.TabPages(i)
                            If newE.GetAttribute("host").Equals("BELLANEX 4") Then
                                item_li1.ImageIndex = Me.showImg_Int_Homepage("BELLANEX 4")
                            Else
                                item_li1.ImageIndex = Me.showImg_Int(newE.GetAttribute("url"))
                            End If
                            lv1.Items.Add(item_li1)
                        End If
                    Next
                Next
            Next
            If newTable.Count = -1 Then
                sc1.Panel1Collapsed = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the page whose header rectangle contains pt, or Nothing when no header does.
    ''' </summary>
    Private Function GetTabPageByTab(ByVal pt As Point, ByVal tc As TabControl) As TabPage
        Dim tp As TabPage = Nothing
        For i As Integer = 0 To tc.TabPages.Count - 1
            If tc.GetTabRect(i).Contains(pt) Then
                tp = tc.TabPages(i)
                Exit For
            End If
        Next
        Return tp
    End Function
    ''' <summary>
    ''' Returns the page's position, or -1 when the control does not hold it.
    ''' </summary>
    Private Function FindIndex(ByVal page As TabPage, ByVal tc As TabControl) As Integer
        For i As Integer = 0 To tc.TabPages.Count - 1
            If tc.TabPages(i).Equals(page) Then
                Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Takes a full URL; the Uri constructor throws on a relative or malformed one. The first link
    ''' whose url contains that host and has a path loads its image once under the host key and
    ''' returns that key's index. A link with no path adds the Sky resource and the search goes on.
    ''' When nothing matches, 0 is returned, which is the list's first image.
    ''' </summary>
    Private Function showImg_Int(ByVal hostName As String) As Integer
        If Not File.Exists(tabUrlXml) Then
            Return 0
        Else
            Dim uri As New Uri(hostName)
            Dim doc_img As XmlDocument
            doc_img = New XmlDocument
            doc_img.Load(tabUrlXml)
            For Each newE As XmlElement In doc_img.DocumentElement.ChildNodes
                If newE.GetAttribute("url").Contains(uri.Host) Then
                    If Not newE.GetAttribute("path") = String.Empty Then
                        If Not imgList.Images.ContainsKey(uri.Host) Then imgList.Images.Add(uri.Host, Image.FromFile(osPath(newE.GetAttribute("path"))))
                        Return imgList.Images.IndexOfKey(uri.Host)
                    Else
                        imgList.Images.Add(uri.Host, My.Resources.Sky)
                    End If
                End If
            Next
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Same as showImg_Int, but it matches on the host attribute containing the given text and keys
    ''' the image by that text.
    ''' </summary>
    Private Function showImg_Int_Homepage(ByVal hostName As String) As Integer
        If Not File.Exists(tabUrlXml) Then
            Return 0
        Else
            Dim doc_img As XmlDocument
            doc_img = New XmlDocument
            doc_img.Load(tabUrlXml)

            For Each newE As XmlElement In doc_img.DocumentElement.ChildNodes
                If newE.GetAttribute("host").Contains(hostName) Then
                    If Not newE.GetAttribute("path") = String.Empty Then
                        If Not imgList.Images.ContainsKey(hostName) Then imgList.Images.Add(hostName, Image.FromFile(osPath(newE.GetAttribute("path"))))
                        Return imgList.Images.IndexOfKey(hostName)
                    Else
                        imgList.Images.Add(hostName, My.Resources.Sky)
                    End If

                End If
            Next
            Return 0
        End If
    End Function

    Private Sub lv1_KeyDown(sender As Object, e As KeyEventArgs) Handles lv1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' A double click on a selected item closes the form, leaving the main form on the tab that
    ''' SelectedIndexChanged already chose; a right click attaches the context menu.
    ''' </summary>
    Private Sub lv1_MouseDown(sender As Object, e As MouseEventArgs) Handles lv1.MouseDown
        For Each Itm As ListViewItem In lv1.SelectedItems
            If Itm.Selected Then
                If e.Clicks = 2 Then
                    Me.Close()
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    lv1.ContextMenuStrip = menuListView
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' For the selected item, it switches the main center tab, moves the delete button over the
    ''' item at an offset of 45 and 10 pixels, and sets the window icon. The icon comes from the
    ''' icon file entry for the current browser's URL, shrunk to 16×16.
    ''' </summary>
    Private Sub lv1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv1.SelectedIndexChanged
        If File.Exists(tabUrlXml) Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(tabUrlXml)

            For Each itm As ListViewItem In lv1.SelectedItems
                If itm.Selected Then
                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        Me.Text = itm.Text
                        ' Each item holds its own tab page (populateRdm).
                        frmMain.tcCenter200.SelectedTab = itm.Tag
                        lv1.EnsureVisible(itm.Index)
                        btnDelete.Location = New Point(itm.Bounds.X + 45, itm.Bounds.Y + 10)
                        btnDelete.Visible = True
                        ' Without an icon for the host the window keeps its icon.
                        Dim found As Bitmap = showIcon_bmp(frmMain.getCurrentBrowser().Url.ToString())
                        If found Is Nothing Then Continue For
                        Dim bmp As Bitmap = CType(found.GetThumbnailImage(16, 16, Nothing, IntPtr.Zero), Bitmap)
                        bmp.MakeTransparent()
                        Dim ico As Icon = Icon.FromHandle(bmp.GetHicon())
                        Icon = ico

                    Next
                End If
                ' The delete button's visibility follows the item's selection, so it also hides
                ' when an item is deselected.
                btnDelete.Visible = itm.Selected
            Next
            MyGCCollect.mediumObject()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the title short: a 50-character title becomes its first 35 characters plus "...", 38
    ''' in all.
    ''' </summary>
    Private Sub Me_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        If Text.Length > 35 Then
            Text = Text.Substring(0, 35) + "..."
        End If
    End Sub
    ''' <summary>
    ''' lv1 is searched before lv2. The first link whose host contains the selected item's text is
    ''' opened in a new main-form tab, and this form closes at once.
    ''' </summary>
    Private Sub OpenNewTabToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenNewTabToolStripMenuItem.Click
        If File.Exists(tabUrlXml) Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(tabUrlXml)

            For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                For Each itm As ListViewItem In lv1.Items
                    If itm.Selected = True Then
                        ' The first link in document order whose host contains the item's text is
                        ' opened (the title may be cut to 35 characters plus "...").
                        If newE.GetAttribute("host").Contains(itm.Text) Then
                            frmMain.addNewTabUrl(newE.GetAttribute("url"))
                            Me.Close()
                            Return
                        End If
                    End If
                Next
            Next
            For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                For Each itm As ListViewItem In lv2.Items
                    If itm.Selected = True Then
                        If newE.GetAttribute("host").Contains(itm.Text) Then
                            frmMain.addNewTabUrl(newE.GetAttribute("url"))
                            Me.Close()
                            Return
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Unlike the open command, this one needs the host to equal the item text exactly. A selection
    ''' in lv1 wins over one in lv2, and the first matching link's url goes to the modal, topmost
    ''' bookmark dialog.
    ''' </summary>
    Private Sub AddToBookmarksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToBookmarksToolStripMenuItem.Click
        For Each itm As ListViewItem In lv1.SelectedItems
            If itm.Selected Then
                If Not File.Exists(tabUrlXml) Then
                    Exit Sub
                Else
                    Dim doc As XmlDocument
                    doc = New XmlDocument
                    doc.Load(tabUrlXml)

                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        If newE.GetAttribute("host").Equals(itm.Text) Then
                            Dim frm As New frmAddFavorites
                            frm.url = newE.GetAttribute("url")
                            frm.urlHost = itm.Text
                            frm.TopMost = True
                            frm.ShowDialog()
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Next

        For Each itm As ListViewItem In lv2.SelectedItems
            If itm.Selected Then
                If Not File.Exists(tabUrlXml) Then
                    Exit Sub
                Else
                    Dim doc As XmlDocument
                    doc = New XmlDocument
                    doc.Load(tabUrlXml)

                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        If newE.GetAttribute("host").Equals(itm.Text) Then
                            Dim frm As New frmAddFavorites
                            frm.url = newE.GetAttribute("url")
                            frm.urlHost = itm.Text
                            frm.TopMost = True
                            frm.ShowDialog()
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same lookup as AddToBookmarksToolStripMenuItem_Click, but the url and item text go to the
    ''' site-group dialog.
    ''' </summary>
    Private Sub AddToGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToGroupsToolStripMenuItem.Click
        For Each itm As ListViewItem In lv1.SelectedItems
            If itm.Selected Then
                If Not File.Exists(tabUrlXml) Then
                    Exit Sub
                Else
                    Dim doc As XmlDocument
                    doc = New XmlDocument
                    doc.Load(tabUrlXml)

                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        If newE.GetAttribute("host").Equals(itm.Text) Then
                            Dim frm As New frmAddSitesGroup
                            frm.url = newE.GetAttribute("url")
                            frm.nameSite = itm.Text
                            frm.TopMost = True
                            frm.ShowDialog()
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Next

        For Each itm As ListViewItem In lv2.SelectedItems
            If itm.Selected Then
                If Not File.Exists(tabUrlXml) Then
                    Exit Sub
                Else
                    Dim doc As XmlDocument
                    doc = New XmlDocument
                    doc.Load(tabUrlXml)

                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        If newE.GetAttribute("host").Equals(itm.Text) Then
                            Dim frm As New frmAddSitesGroup
                            frm.url = newE.GetAttribute("url")
                            frm.nameSite = itm.Text
                            frm.TopMost = True
                            frm.ShowDialog()
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts from the list item whose position equals the main center tab's index, or 0 when none
    ''' does, and selects the next item down the list. Example: with 5 items and tab 2 current, item
    ''' 3 is selected and its SelectedIndexChanged switches the tab; with tab 4 current, item 4
    ''' stays selected and this button is disabled.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        Dim length As Integer = lv1.Items.Count - 1
        Dim indexStart As Integer = 0
        btnDown.Enabled = True
        ' Keeps the highlight visible while the list does not have focus.
        lv1.HideSelection = False
        For Each item As ListViewItem In lv1.Items
            If frmMain.tcCenter200.TabPages.IndexOf(frmMain.tcCenter200.SelectedTab) = item.Index Then
                indexStart = item.Index
                Exit For
            End If
        Next
        lv1.Items(indexStart).Selected = False
        If indexStart = length Then
            indexStart = length
            btnUp.Enabled = False

            lv1.Items(indexStart).Selected = True
            lv1.EnsureVisible(indexStart)
        Else
            indexStart += 1
            lv1.Items(indexStart).Selected = True
            lv1.EnsureVisible(indexStart)
        End If
    End Sub
    ''' <summary>
    ''' Mirror of btnUp_Click toward index 0: from tab 3 it selects item 2, and at item 0 it
    ''' disables itself.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        Dim length As Integer = lv1.Items.Count - 1
        Dim indexStart As Integer = 0
        lv1.HideSelection = False
        btnUp.Enabled = True
        For Each item As ListViewItem In lv1.Items
            If frmMain.tcCenter200.TabPages.IndexOf(frmMain.tcCenter200.SelectedTab) = item.Index Then
                indexStart = item.Index
                Exit For
            End If
        Next
        lv1.Items(indexStart).Selected = False
        If indexStart = 0 Then
            indexStart = 0
            btnDown.Enabled = False
            lv1.Items(indexStart).Selected = True
            lv1.EnsureVisible(indexStart)
        Else
            indexStart -= 1
            lv1.Items(indexStart).Selected = True
            lv1.EnsureVisible(indexStart)
        End If
    End Sub
    ''' <summary>
    ''' Fills the tooltip with the system info colour, draws its border and centres the text both
    ''' ways.
    ''' </summary>
    Private Sub toolTip1_Draw(sender As Object, e As DrawToolTipEventArgs) Handles tt1.Draw
        e.Graphics.FillRectangle(SystemBrushes.Info, e.Bounds)
        e.DrawBorder()
        Dim lvw As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoFullWidthCharacterBreak Or TextFormatFlags.VerticalCenter
        e.DrawText(lvw)
    End Sub
    ''' <summary>
    ''' The delays are in milliseconds; OwnerDraw sends the painting to toolTip1_Draw.
    ''' </summary>
    Private Sub ToolTips()
        tt1.AutoPopDelay = 8000
        tt1.InitialDelay = 500
        tt1.ReshowDelay = 800
        tt1.ForeColor = Color.DarkBlue
        tt1.OwnerDraw = True
        tt1.ShowAlways = True
        tt1.SetToolTip(btnDelete, t3)
        tt1.SetToolTip(btnDeleteSide, t3)
        tt1.SetToolTip(btnUp, t1)
        tt1.SetToolTip(btnDown, t2)
        tt1.SetToolTip(btnGroup1, t4)
        tt1.SetToolTip(btnGroup2, t4)
    End Sub

    ''' <summary>
    ''' Side items carry no tab page, so the side control is selected by the item's list position,
    ''' which relies on lv2 being built in tab order.
    ''' </summary>
    Private Sub lv2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv2.SelectedIndexChanged
        If File.Exists(tabUrlXml) Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(tabUrlXml)

            For Each itm As ListViewItem In lv2.SelectedItems
                If itm.Selected Then
                    For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                        Me.Text = itm.Text
                        frmMain.tcSide200.SelectedIndex = itm.Index
                        lv2.EnsureVisible(itm.Index)
                        btnDeleteSide.Location = New Point(itm.Bounds.X + 45, itm.Bounds.Y + 10)
                        btnDeleteSide.Visible = True

                        ' Without an icon for the host the window keeps its icon.
                        Dim found As Bitmap = showIcon_bmp(frmMain.getCurrentBrowser().Url.ToString())
                        If found Is Nothing Then Continue For
                        Dim bmp As Bitmap = CType(found.GetThumbnailImage(16, 16, Nothing, IntPtr.Zero), Bitmap)
                        bmp.MakeTransparent()
                        Dim ico As Icon = Icon.FromHandle(bmp.GetHicon())
                        Icon = ico
                    Next
                End If
                btnDeleteSide.Visible = itm.Selected
            Next
            MyGCCollect.smallObject()
        End If
    End Sub
    Private Sub lv2_MouseDown(sender As Object, e As MouseEventArgs) Handles lv2.MouseDown
        For Each Itm As ListViewItem In lv2.SelectedItems
            If Itm.Selected Then
                If e.Clicks = 2 Then
                    Me.Close()
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    lv2.ContextMenuStrip = menuListView
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Takes a full URL and returns the image of the first icon entry whose name contains the URL's
    ''' host. It returns Nothing when the icon file is missing or no entry matches, and the Uri
    ''' constructor throws on a URL that is not absolute.
    ''' </summary>
    Private Function showIcon_bmp(ByVal hostName As String) As Bitmap
        If Not File.Exists(urlIConXml) Then
            Return Nothing
        Else
            Dim uri As New Uri(hostName)
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(urlIConXml)

            For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                If newE.GetAttribute("name").Contains(uri.Host) Then
                    Return Image.FromFile(osPath(newE.GetAttribute("path")))
                End If
            Next
            Return Nothing
        End If
    End Function

    Private Sub btnDeleteSide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteSide.Click
        Try
            If Not File.Exists(tabUrlXml) Then
                Exit Sub
            Else
                Dim doc As XmlDocument
                doc = New XmlDocument
                doc.Load(tabUrlXml)

                ' The selected side index picks which Side elements leave the file.
                Dim i As Integer = frmMain.tcSide200.SelectedIndex
                For Each newE As XmlElement In doc.DocumentElement.ChildNodes
                    If CType(newE.GetAttribute("tabNumber"), Integer) = i AndAlso newE.GetAttribute("side").Equals("Side") Then
                        doc.DocumentElement.RemoveChild(newE)
                    End If
                Next
                doc.Save(tabUrlXml)
                ' Must run before closeTabSide, since it reads the side control's current
                ' selection.
                removeSideRdm()

                For Each itm As ListViewItem In lv2.SelectedItems
                    If itm.Selected Then
                        ' The case is chosen on the item's position before it leaves the list. The
                        ' only item collapses the side pane; otherwise a neighbour is selected,
                        ' and then the item is removed.
                        If itm.Index = 0 AndAlso lv2.Items.Count = 1 Then
                            sc1.Panel2Collapsed = True
                            frmMain.closeTabSide(itm.Index)
                        ElseIf itm.Index = 0 AndAlso lv2.Items.Count > 0 Then
                            frmMain.closeTabSide(itm.Index)
                            lv2.Items.Item(0).Selected = True
                        ElseIf itm.Index = lv2.Items.Count - 1 Then
                            frmMain.closeTabSide(itm.Index)
                            lv2.Items.Item(itm.Index - 1).Selected = True
                        Else
                            frmMain.closeTabSide(itm.Index)
                            lv2.Items.Item(itm.Index + 1).Selected = True
                        End If
                        lv2.Items.Remove(itm)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the Center element for the selected tab and lowers every later Center tabNumber by
    ''' one, so the numbers keep matching the tab positions after closeTab. Example: with tabs 0 to
    ''' 3, deleting 1 removes element 1, and 2 and 3 become 1 and 2. The ToList snapshot lets
    ''' elements be removed inside the loop.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Try
            If Not File.Exists(tabUrlXml) Then
                Exit Sub
            Else
                Dim doc As XmlDocument
                doc = New XmlDocument
                doc.Load(tabUrlXml)
                Dim i As Integer = frmMain.tcCenter200.SelectedIndex
                For Each newE As XmlElement In doc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                    If CType(newE.GetAttribute("tabNumber"), Integer) = i AndAlso newE.GetAttribute("side").Equals("Center") Then
                        doc.DocumentElement.RemoveChild(newE)
                    ElseIf CType(newE.GetAttribute("tabNumber"), Integer) > i AndAlso newE.GetAttribute("side").Equals("Center") Then
                        newE.SetAttribute("tabNumber", CType(newE.GetAttribute("tabNumber"), Integer) - 1)
                    End If
                Next
                doc.Save(tabUrlXml)
                ' Brings newTable in line with the renumbered file; it and closeTab both read
                ' SelectedIndex, so the table is updated first.
                removeRdm(frmMain.tcCenter200.SelectedIndex)
                For Each itm As ListViewItem In lv1.SelectedItems
                    If itm.Selected Then
                        ' The item's place is read first: once removed, its Index is -1.
                        Dim index As Integer = itm.Index
                        lv1.Items.Remove(itm)
                        frmMain.closeTab(frmMain.tcCenter200.SelectedIndex)
                        ' The count is taken after removal. Deleting index 2 of 3 leaves count 2,
                        ' so index equals count and item 1 is selected. Deleting the last
                        ' remaining item leaves count 0, which closes the form. A middle deletion
                        ' selects the item that moved into the same index.
                        If index = 0 AndAlso lv1.Items.Count > 0 Then
                            lv1.Items.Item(0).Selected = True
                        ElseIf index = lv1.Items.Count AndAlso lv1.Items.Count > 0 Then
                            lv1.Items.Item(index - 1).Selected = True
                        ElseIf index = lv1.Items.Count Then
                            Me.Close()
                        Else
                            lv1.Items.Item(index).Selected = True
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub
    Private Sub btnClose_Click_1(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty group name saves nothing. A name makes saveGroup1 store lv1 and shows the saved
    ''' label for 2.5 seconds. If newGroup is Nothing, the Equals call throws and the dialog is
    ''' closed instead.
    ''' </summary>
    Private Sub btnGroup1_Click(sender As Object, e As EventArgs) Handles btnGroup1.Click
        Dim nw As New frmRenameSite
        nw.ShowDialog()
        Try
            If Not nw.newGroup.Equals(String.Empty) Then
                saveGroup1(nw.newGroup)
                lblSaved.Visible = True
                tmShowHide.Interval = 2500
                tmShowHide.Start()
            End If
        Catch ex As Exception
            nw.Close()
        End Try
    End Sub
    Private Sub btnGroup2_Click(sender As Object, e As EventArgs) Handles btnGroup2.Click
        Dim nw As New frmRenameSite
        nw.ShowDialog()
        Try
            If Not nw.newGroup.Equals(String.Empty) Then
                saveGroup2(nw.newGroup)
                lblSaved.Visible = True
                tmShowHide.Interval = 2500
                tmShowHide.Start()
            End If
        Catch ex As Exception
            nw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For the user "sys", it appends a Groups element named groupName to GroupsXml; for any other
    ''' user, to that user's own group file. It saves, then adds one item (name from the item text,
    ''' url from the tooltip) per lv1 item to every Groups element with that name. A group name
    ''' already in use thus receives the items too.
    ''' </summary>
    Friend Sub saveGroup1(ByVal groupName As String)
        If File.Exists(GroupsXml) Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(GroupsXml)
            If My.Settings.CurrentUser = "sys" Then
                Dim NewE As XmlElement = doc.CreateElement("Groups")
                NewE.SetAttribute("groupName", groupName)
                doc.DocumentElement.AppendChild(NewE)
                doc.Save(GroupsXml)

                For Each NewEL As XmlElement In doc.DocumentElement.ChildNodes
                    If NewEL.GetAttribute("groupName").Equals(groupName) Then
                        For Each itm As ListViewItem In lv1.Items
                            Dim item1 As XmlElement = doc.CreateElement("item")
                            item1.SetAttribute("name", itm.Text)
                            item1.SetAttribute("url", itm.ToolTipText)
                            NewEL.AppendChild(item1)
                        Next
                    End If
                Next
                doc.Save(GroupsXml)
            Else
                If File.Exists(userPath + My.Settings.CurrentUser + "Groups.xml") Then
                    ' The per-user file replaces the GroupsXml content already loaded into doc, so
                    ' only the user's file is changed.
                    doc.Load(userPath + My.Settings.CurrentUser + "Groups.xml")
                    Dim NewE As XmlElement = doc.CreateElement("Groups")
                    NewE.SetAttribute("groupName", groupName)
                    doc.DocumentElement.AppendChild(NewE)
                    doc.Save(userPath + My.Settings.CurrentUser + "Groups.xml")

                    For Each NewEL As XmlElement In doc.DocumentElement.ChildNodes
                        If NewEL.GetAttribute("groupName").Equals(groupName) Then
                            For Each itm As ListViewItem In lv1.Items
                                Dim item1 As XmlElement = doc.CreateElement("item")
                                item1.SetAttribute("name", itm.Text)
                                item1.SetAttribute("url", itm.ToolTipText)
                                NewEL.AppendChild(item1)
                            Next
                        End If
                    Next
                    doc.Save(userPath + My.Settings.CurrentUser + "Groups.xml")
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same as saveGroup1, but for the side list lv2, and it saves the file after each item it
    ''' appends.
    ''' </summary>
    Friend Sub saveGroup2(ByVal groupName As String)
        If File.Exists(GroupsXml) Then
            Dim doc As XmlDocument
            doc = New XmlDocument
            doc.Load(GroupsXml)
            If My.Settings.CurrentUser = "sys" Then
                Dim NewE As XmlElement = doc.CreateElement("Groups")
                NewE.SetAttribute("groupName", groupName)
                doc.DocumentElement.AppendChild(NewE)
                doc.Save(GroupsXml)

                For Each NewEL As XmlElement In doc.DocumentElement.ChildNodes
                    If NewEL.GetAttribute("groupName").Equals(groupName) Then
                        For Each itm As ListViewItem In lv2.Items
                            Dim item1 As XmlElement = doc.CreateElement("item")
                            item1.SetAttribute("name", itm.Text)
                            item1.SetAttribute("url", itm.ToolTipText)
                            NewEL.AppendChild(item1)
                            doc.Save(GroupsXml)
                        Next
                    End If
                Next
            Else
                If File.Exists(userPath + My.Settings.CurrentUser + "Groups.xml") Then
                    doc.Load(userPath + My.Settings.CurrentUser + "Groups.xml")
                    Dim NewE As XmlElement = doc.CreateElement("Groups")
                    NewE.SetAttribute("groupName", groupName)
                    doc.DocumentElement.AppendChild(NewE)
                    doc.Save(userPath + My.Settings.CurrentUser + "Groups.xml")

                    For Each NewEL As XmlElement In doc.DocumentElement.ChildNodes
                        If NewEL.GetAttribute("groupName").Equals(groupName) Then
                            For Each itm As ListViewItem In lv2.Items
                                Dim item1 As XmlElement = doc.CreateElement("item")
                                item1.SetAttribute("name", itm.Text)
                                item1.SetAttribute("url", itm.ToolTipText)
                                NewEL.AppendChild(item1)
                                doc.Save(userPath + My.Settings.CurrentUser + "Groups.xml")
                            Next
                        End If
                    Next
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' One-shot: the timer stops itself, so the label hides once per save.
    ''' </summary>
    Private Sub tmShowHide_Tick(sender As Object, e As EventArgs) Handles tmShowHide.Tick
        tmShowHide.Stop()
        lblSaved.Visible = False
    End Sub

    ''' <summary>
    ''' Not disposed here: under Mono a form that disposes itself while its ShowDialog ends stays the
    ''' active form, and a drop-down made then (by a tab opened from this dialog that finishes
    ''' loading) throws and ends the program.
    ''' </summary>
    Private Sub frmTabManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            MyGCCollect.collectMe(Me)
        End If
    End Sub

End Class
