' Stores per-user browsing history, favorites and site icons in XML files and shows them in the
' form's tree views. Each record has a UserName attribute written through eUserNameXml; on
' reading, it is passed through dUserNameXml and compared with My.Settings.CurrentUser, so several
' users can share one file. showHistory and showFavorites rebuild their trees from those files,
' and every node gets an image index from showIcon_Int. Icons come from the icon XML when a
' matching entry exists; otherwise faviconIndex or getFavicon fetch one through favicon,
' getFaviconFromGoogle and getImageGoogle, save it under the user's application data Icons folder
' and record it with AddUrlIcon. Clicking a tree node or menu item sends its url to the centre or
' side browser.
Imports System.Xml
Imports System.IO
Imports System.Net
Imports SMWF = System.Windows.Forms

Partial Public Class frmMain
    Inherits Form


    '    <summary>
    'Creaza istoria la url-uri
    '    </summary>
    Private Sub addHistorySide(name As String, url As String, data As String)
        ' Records a visit in UrlSideXml and places the entry for this visit first. A repeat visit
        ' to the same url by the same user removes that user's old entry and writes one whose
        ' times value is one higher. For example, an old entry with times="3" is replaced by a new
        ' first entry with times="4" and the new lastVisited.
        Dim xdoc As XmlDocument = New XmlDocument()
        Dim root As XmlElement = xdoc.CreateElement("history")
        ' cou stays 1 unless a matching entry is found, so a first visit is stored with times="1".
        Dim cou As Integer = 1
        Dim item As XmlElement = xdoc.CreateElement("item")
        item.SetAttribute("url", url)
        item.SetAttribute("lastVisited", data)
        item.SetAttribute("friendlyName", name)
        item.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))

        ' With no file yet, the document is just a new history root holding this one item.
        If System.IO.File.Exists(UrlSideXml) = False Then
            xdoc.AppendChild(root)
            item.SetAttribute("times", "1")
            root.AppendChild(item)
            xdoc.Save(UrlSideXml)
            Return
        Else
            xdoc.Load(UrlSideXml)
            ' A match needs the same url and a UserName that dUserNameXml turns back into the
            ' current user, so another user's entry for the same url is kept. Exit For right after
            ' RemoveChild stops the loop before it walks the changed child list.
            For Each el As XmlElement In xdoc.DocumentElement.ChildNodes
                If el.GetAttribute("url").Equals(url.ToString()) _
                    AndAlso dUserNameXml(el.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    cou = Integer.Parse(el.GetAttribute("times")) + 1
                    xdoc.DocumentElement.RemoveChild(el)
                    Exit For
                Else
                    item.SetAttribute("url", url.ToString())
                    item.SetAttribute("times", "1")
                    root.AppendChild(item)
                End If
            Next
            ' times is set after the loop so the saved value is cou, replacing any "1" written
            ' inside the loop.
            item.SetAttribute("times", cou.ToString())
            ' Inserting before FirstChild keeps the file in newest-first order.
            xdoc.DocumentElement.InsertBefore(item, xdoc.DocumentElement.FirstChild)
            xdoc.Save(UrlSideXml)
        End If

    End Sub
    ''' <summary>
    ''' Deletes from historyXml the first entry owned by the current user whose url equals the
    ''' selected history node's text, and removes that node from the tree. Group nodes show a host
    ''' or a bucket label, so selecting one matches no entry. The file is saved even when nothing
    ''' was removed.
    ''' </summary>
    Private Sub deleteHistory()
        Dim xdoc As New XmlDocument
        If System.IO.File.Exists(historyXml) Then
            xdoc.Load(historyXml)
            Dim root As XmlElement = xdoc.DocumentElement
            For Each item As XmlElement In root.ChildNodes
                If dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso item.GetAttribute("url").Equals(historyTreeView.SelectedNode.Text) Then
                    root.RemoveChild(item)
                    historyTreeView.SelectedNode.Remove()
                    Exit For
                End If
            Next
            xdoc.Save(historyXml)
        End If
    End Sub


    ''' <summary>
    ''' Records that the icon for hostName is stored at pathImg and puts the new item first. The
    ''' callers pass the favicon request url as hostName, and showIcon_Int later finds the entry by
    ''' looking for a host inside that name.
    ''' </summary>
    Private Sub AddUrlIcon(pathImg As String, hostName As String)
        Dim xdoc As XmlDocument = New XmlDocument()
        Dim root As XmlElement = xdoc.CreateElement("Icons")
        Dim item As XmlElement = xdoc.CreateElement("item")
        If System.IO.File.Exists(urlIConXml) = False Then
            item.SetAttribute("path", pathImg)
            item.SetAttribute("name", hostName)
            item.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xdoc.AppendChild(root)
            root.AppendChild(item)
        Else
            xdoc.Load(urlIConXml)
            ' ToList copies the children first, so elements can be removed inside the loop without
            ' disturbing the enumeration.
            For Each el As XmlElement In xdoc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                ' Contains is a substring test and ignores UserName, so it removes every older
                ' entry whose name includes this one, for any user.
                If el.GetAttribute("name").Contains(hostName) Then
                    xdoc.DocumentElement.RemoveChild(el)
                End If
            Next
            item.SetAttribute("path", pathImg)
            item.SetAttribute("name", hostName)
            item.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xdoc.DocumentElement.InsertBefore(item, xdoc.DocumentElement.FirstChild)
        End If
        xdoc.Save(urlIConXml)
    End Sub

    ''' <summary>
    ''' Rebuilds favTreeView from favXml. A top-level element with a folderName becomes a folder
    ''' node (image 1) holding its bookmarks. A top-level element with an empty folderName has its
    ''' bookmarks placed at the root. Ownership is checked at both levels.
    ''' </summary>
    Public Sub showFavorites()
        favTreeView.Nodes.Clear()
        Dim xdoc As New XmlDocument
        If System.IO.File.Exists(favXml) Then
            xdoc.Load(favXml)
            For Each el As XmlElement In xdoc.DocumentElement.ChildNodes
                ' GetAttribute returns an empty string when the attribute is missing, so elements
                ' without folderName take the ElseIf branch.
                If Not el.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(el.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim parent As New TreeNode(el.GetAttribute("folderName"), 1, 1)
                    favTreeView.Nodes.Add(parent)
                    For Each elementFolder As XmlElement In el.ChildNodes
                        If dUserNameXml(elementFolder.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            ' The url is passed to showIcon_Int twice, once for the normal image
                            ' and once for the selected image. The first call may load or download
                            ' the icon; the second then finds it in imgList. The url goes in
                            ' ToolTipText because the click handler navigates to that value.
                            Dim child As New TreeNode(elementFolder.GetAttribute("name"), showIcon_Int(elementFolder.GetAttribute("url")), showIcon_Int(elementFolder.GetAttribute("url")))
                            child.ToolTipText = elementFolder.GetAttribute("url")
                            parent.Nodes.Add(child)
                        End If
                    Next
                ElseIf el.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(el.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    For Each elementFolder As XmlElement In el.ChildNodes
                        If dUserNameXml(elementFolder.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            Dim child As New TreeNode(elementFolder.GetAttribute("name"), showIcon_Int(elementFolder.GetAttribute("url")), showIcon_Int(elementFolder.GetAttribute("url")))
                            child.ToolTipText = elementFolder.GetAttribute("url")
                            favTreeView.Nodes.Add(child)
                        End If
                    Next
                End If
            Next
            ' Only reached when the file exists; otherwise the tree is left empty after the Clear
            ' above.
            favTreeView.ExpandAll()
            If favTreeView.Nodes.Count > 0 Then
                favTreeView.SelectedNode = favTreeView.Nodes(0)
            End If
        End If
    End Sub


    ''' <summary>
    ''' A right-click selects the node and keeps its ToolTipText in adress for the context menu. A
    ''' double-click navigates to the node's ToolTipText, the bookmark's url, in the browser chosen by
    ''' getSelectedBrowser.
    ''' </summary>
    Private Sub favTreeView_NodeMouseClick(sender As Object, e As SMWF.TreeNodeMouseClickEventArgs) Handles favTreeView.NodeMouseClick
        If e.Button = SMWF.MouseButtons.Right Then
            favTreeView.SelectedNode = e.Node
            adress = e.Node.ToolTipText
            ' Returning here stops a right-click from also counting as a double-click.
            Return
        End If
        If e.Clicks = 2 Then
            If getSelectedBrowser() Then
                getCurrentBrowser.Navigate(e.Node.ToolTipText)
            Else
                getCurrentBrowserSide.Navigate(e.Node.ToolTipText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds historyTreeView from historyXml in one of four layouts, chosen by comparing
    ''' cboHistory.SelectedItem with cboString(0) to cboString(3). Each entry node has the url as
    ''' its Text and Name, a tooltip with the url, lastVisited and times (labelled by filerString(0)
    ''' and filerString(1)), and histContextMenu. Any exception ends the rebuild silently, keeping
    ''' the nodes built so far.
    ''' </summary>
    Private Sub showHistory()
        Try
            historyTreeView.Nodes.Clear()
            Dim xdoc As New XmlDocument

            If System.IO.File.Exists(historyXml) Then
                xdoc.Load(historyXml)
                ' Flat list of the current user's entries visited today, in document order.
                If cboHistory.SelectedItem.Equals(cboString(1)) Then 'Sortat timp descrescator
                    Me.Cursor = Cursors.WaitCursor
                    For Each item As XmlElement In xdoc.DocumentElement.ChildNodes
                        Dim parsedDate As DateTime
                        ' If TryParse fails, parsedDate stays DateTime.MinValue, which never
                        ' equals today, so the entry is skipped.
                        DateTime.TryParse(item.GetAttribute("lastVisited"), parsedDate)
                        If DateTime.Compare(parsedDate.Date, Now.Date) = 0 AndAlso dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            Dim child As New TreeNode(item.GetAttribute("url"), showIcon_Int(item.GetAttribute("url")), showIcon_Int(item.GetAttribute("url")))
                            child.ToolTipText = item.GetAttribute("url") & vbLf & filerString(0) & item.GetAttribute("lastVisited") & vbLf & filerString(1) & item.GetAttribute("times")
                            child.Name = item.GetAttribute("url")
                            child.ContextMenuStrip = histContextMenu
                            Me.historyTreeView.Nodes.Add(child)
                            ' The check comes after the Add, so the list holds at most 20 nodes.
                            If historyTreeView.Nodes.Count > 19 Then Exit For
                        End If
                    Next
                    Me.Cursor = Cursors.Default
                ElseIf cboHistory.SelectedItem.Equals(cboString(2)) Then
                    Me.Cursor = Cursors.WaitCursor
                    For Each item As XmlElement In xdoc.DocumentElement.ChildNodes
                        If Not dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then Continue For
                        ' New Uri throws on a relative or malformed url, and the outer Catch then
                        ' ends the whole listing.
                        Dim urlNode As Uri = New Uri(item.GetAttribute("url"))
                        If Not historyTreeView.Nodes.ContainsKey(urlNode.Host) Then
                            historyTreeView.Nodes.Add(urlNode.Host, urlNode.Host, 4, 4)
                            For Each child As TreeNode In historyTreeView.Nodes
                                If urlNode.Host.Equals(child.Name) Then
                                    Dim node As New TreeNode(item.GetAttribute("url"), showIcon_Int(item.GetAttribute("url")), showIcon_Int(item.GetAttribute("url")))
                                    node.ToolTipText = item.GetAttribute("url") & vbLf & filerString(0) & item.GetAttribute("lastVisited") & vbLf & filerString(1) & item.GetAttribute("times")
                                    node.Name = item.GetAttribute("url")
                                    node.ContextMenuStrip = histContextMenu
                                    child.Nodes.Add(node)
                                End If
                            Next
                        Else
                            For Each child As TreeNode In historyTreeView.Nodes
                                If urlNode.Host.Equals(child.Name) Then
                                    Dim node As New TreeNode(item.GetAttribute("url"), showIcon_Int(item.GetAttribute("url")), showIcon_Int(item.GetAttribute("url")))
                                    node.ToolTipText = item.GetAttribute("url") & vbLf & filerString(0) & item.GetAttribute("lastVisited") & vbLf & filerString(1) & item.GetAttribute("times")
                                    node.Name = item.GetAttribute("url")
                                    node.ContextMenuStrip = histContextMenu
                                    child.Nodes.Add(node)
                                End If
                            Next
                        End If
                        ' Stops after the entry that brings the host count above 14, so at most 15
                        ' hosts are shown. A host shown earlier may be missing later entries.
                        If historyTreeView.Nodes.Count > 14 Then Exit For

                    Next
                    Me.Cursor = Cursors.Default
                ElseIf cboHistory.SelectedItem.Equals(cboString(0)) Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.historyTreeView.Nodes.Add("2 Weeks Ago", filerString(2), 2, 2)
                    Me.historyTreeView.Nodes.Add("Last Week", filerString(3), 2, 2)
                    Me.historyTreeView.Nodes.Add("This Week", filerString(4), 2, 2)
                    Me.historyTreeView.Nodes.Add("Yesterday", filerString(5), 2, 2)
                    Me.historyTreeView.Nodes.Add("Today", filerString(6), 2, 2)

                    ' The children are copied to a list because an entry can be removed from the
                    ' document inside this loop.
                    For Each item As XmlElement In xdoc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                        If dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            Dim parsedDate As DateTime
                            DateTime.TryParse(item.GetAttribute("lastVisited"), parsedDate)
                            Dim child As New TreeNode(item.GetAttribute("url"), showIcon_Int(item.GetAttribute("url")), showIcon_Int(item.GetAttribute("url")))
                            child.ToolTipText = item.GetAttribute("url") & vbLf & filerString(0) & item.GetAttribute("lastVisited") & vbLf & filerString(1) & item.GetAttribute("times")
                            child.Name = item.GetAttribute("url")
                            child.ContextMenuStrip = histContextMenu

                            ' Checks are ordered from newest to oldest. A visit 3 days ago is not
                            ' today, and adding one day does not give today's short date; adding 7
                            ' days lands 4 days ahead of Now, so it goes to This Week. A visit 10
                            ' days ago fails the 7-day test but passes the 14-day test, so it goes
                            ' to Last Week. A visit 18 days ago goes to 2 Weeks Ago.
                            If DateTime.Compare(parsedDate.Date, Now.Date) = 0 Then
                                historyTreeView.Nodes(4).Nodes.Add(child)
                            ElseIf parsedDate.AddDays(1).ToShortDateString().Equals(Now.ToShortDateString()) Then
                                historyTreeView.Nodes(3).Nodes.Add(child)
                            ElseIf DateTime.Compare(parsedDate.AddDays(7), Now) > 0 Then
                                historyTreeView.Nodes(2).Nodes.Add(child)
                            ElseIf DateTime.Compare(parsedDate.AddDays(14), Now) > 0 Then
                                historyTreeView.Nodes(1).Nodes.Add(child)
                            ElseIf DateTime.Compare(parsedDate.AddDays(21), Now) > 0 Then
                                historyTreeView.Nodes(0).Nodes.Add(child)
                            ElseIf DateTime.Compare(parsedDate.AddDays(22), Now) > 0 Then
                                xdoc.DocumentElement.RemoveChild(item)
                            End If
                        End If
                    Next
                    Me.Cursor = Cursors.Default
                ElseIf cboHistory.SelectedItem.Equals(cboString(3)) Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.historyTreeView.Nodes.Add("100", filerString(7) & " 100 " & filerString(8), 1, 1)
                    Me.historyTreeView.Nodes.Add("50", filerString(7) & " 50 " & filerString(8), 1, 1)
                    Me.historyTreeView.Nodes.Add("20", filerString(7) & " 20 " & filerString(8), 1, 1)
                    Me.historyTreeView.Nodes.Add("10", filerString(7) & " 10 " & filerString(8), 1, 1)
                    Me.historyTreeView.Nodes.Add("5", filerString(7) & " 5 " & filerString(8), 1, 1)
                    For Each item As XmlElement In xdoc.DocumentElement.ChildNodes
                        If dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            Dim parsedInt As Integer
                            Integer.TryParse(item.GetAttribute("times"), parsedInt)
                            Dim child As New TreeNode(item.GetAttribute("url"), showIcon_Int(item.GetAttribute("url")), showIcon_Int(item.GetAttribute("url")))
                            child.ToolTipText = item.GetAttribute("url") & vbLf & filerString(0) & item.GetAttribute("lastVisited") & vbLf & filerString(1) & item.GetAttribute("times")
                            child.Name = item.GetAttribute("url")
                            child.ContextMenuStrip = histContextMenu
                            If parsedInt < 6 Then
                                historyTreeView.Nodes(4).Nodes.Add(child)
                            ElseIf parsedInt < 11 Then
                                historyTreeView.Nodes(3).Nodes.Add(child)
                            ElseIf parsedInt < 21 Then
                                historyTreeView.Nodes(2).Nodes.Add(child)
                            ElseIf parsedInt < 51 Then
                                historyTreeView.Nodes(1).Nodes.Add(child)
                            ElseIf parsedInt < 101 Then
                                historyTreeView.Nodes(0).Nodes.Add(child)
                            End If
                        End If
                    Next
                    Me.Cursor = Cursors.Default
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Counts every node in the collection and in all its descendants: each node adds 1 plus the
    ''' count of its own subtree. For example, two roots, one of them with three children, give 5.
    ''' An empty collection gives 0.
    ''' </summary>
    Private Function countTree(ByVal root As TreeNodeCollection) As Integer
        Dim indexCount As Integer = 0
        For Each node As TreeNode In root
            indexCount += 1 + countTree(node.Nodes)
        Next
        Return indexCount
    End Function

    ''' <summary>
    ''' Right-click selects the node, which is what deleteHistory later reads, and stores its Text
    ''' in adress. A double-click navigates to the Text: the url for entry nodes, but a host or
    ''' bucket label for group nodes.
    ''' </summary>
    Private Sub historyTreeView_NodeMouseClick(sender As Object, e As SMWF.TreeNodeMouseClickEventArgs) Handles historyTreeView.NodeMouseClick
        If e.Button = SMWF.MouseButtons.Right Then
            historyTreeView.SelectedNode = e.Node
            adress = e.Node.Text
            Return
        End If
        If e.Clicks = 2 Then
            If getSelectedBrowser() Then
                getCurrentBrowser.Navigate(e.Node.Text)
            Else
                getCurrentBrowserSide.Navigate(e.Node.Text)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Any change of the history view choice rebuilds the whole tree.
    ''' </summary>
    Private Sub cbo1_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboHistory.SelectedValueChanged
        showHistory()

    End Sub

    ''' <summary>
    ''' Returns the icon image for a full url, even though the parameter is called hostName. The
    ''' first icon XML entry whose name contains the url's host gives the file path. That image is
    ''' loaded into imgList once under the host key and reused afterwards. With no icon XML, or no
    ''' matching entry, getFavicon fetches the icon.
    ''' </summary>
    Private Function showIcon_Img(hostName As String) As Image
        Dim useUrl As Uri
        If System.IO.File.Exists(urlIConXml) = False Then
            showIcon_Img = getFavicon(hostName)
            Return showIcon_Img
        Else
            useUrl = New Uri(hostName)
            Dim xdoc As New XmlDocument
            xdoc.Load(urlIConXml)
            For Each item As XmlElement In xdoc.DocumentElement.ChildNodes
                ' The name stored by AddUrlIcon is a favicon request url that includes the host,
                ' which is why a substring test is used here.
                If item.GetAttribute("name").Contains(useUrl.Host) Then
                    If Not imgList.Images.ContainsKey(useUrl.Host) Then imgList.Images.Add(useUrl.Host, Image.FromFile(osPath(item.GetAttribute("path"))))
                    showIcon_Img = imgList.Images.Item(useUrl.Host)
                    Return showIcon_Img
                End If
            Next
            showIcon_Img = getFavicon(hostName)
            Return showIcon_Img
        End If
    End Function
    ''' <summary>
    ''' Same lookup as showIcon_Img, but it returns the imgList index for the host, which is what
    ''' TreeNode image indexes need. The fallback is faviconIndex. The icon XML is reloaded from
    ''' disk on each call.
    ''' </summary>
    Private Function showIcon_Int(hostName As String) As Integer
        Dim useUrl As Uri
        If System.IO.File.Exists(urlIConXml) = False Then
            showIcon_Int = faviconIndex(hostName)
            Return showIcon_Int
        Else
            useUrl = New Uri(hostName)
            Dim xdoc As New XmlDocument
            xdoc.Load(urlIConXml)
            For Each item As XmlElement In xdoc.DocumentElement.ChildNodes
                If item.GetAttribute("name").Contains(useUrl.Host) Then
                    If Not imgList.Images.ContainsKey(useUrl.Host) Then imgList.Images.Add(useUrl.Host, Image.FromFile(osPath(item.GetAttribute("path"))))
                    showIcon_Int = imgList.Images.IndexOfKey(useUrl.Host)
                    Return showIcon_Int
                End If
            Next
            showIcon_Int = faviconIndex(hostName)
            Return showIcon_Int
        End If
    End Function
    ''' <summary>
    ''' Downloads an image through the default proxy, using the default credentials, and decodes it
    ''' with readPicture. An invalid url returns My.Resources.empty. Any exception falls back to
    ''' getFaviconFromGoogle with the same url and file name.
    ''' </summary>
    Private Function GetWebImage(ImageURL As String, file As String) As Image
        If Not IsValidUrl(ImageURL) Then
            Return My.Resources.empty
        End If
        Dim strNewURI As String = Trim(ImageURL)
        Dim wr As System.Net.WebRequest
        Try
            wr = System.Net.WebRequest.Create(strNewURI)
            Dim objWebProxy As IWebProxy = System.Net.WebRequest.DefaultWebProxy
            objWebProxy.Credentials = CredentialCache.DefaultCredentials
            wr.Proxy = objWebProxy
            Return readPicture(wr)
        Catch ex As Exception
            Return getFaviconFromGoogle(ImageURL, file)
        End Try

    End Function
    ''' <summary>
    ''' Same download as GetWebImage, but any failure returns My.Resources.empty instead of trying
    ''' another source. This makes it the last step of the favicon chain.
    ''' </summary>
    Private Function getImageGoogle(ImageURL As String) As Image
        If Not IsValidUrl(ImageURL) Then
            Return My.Resources.empty
        End If
        Dim strNewURI As String = Trim(ImageURL)
        Dim wr As System.Net.WebRequest
        Try
            wr = System.Net.WebRequest.Create(strNewURI)
            Dim objWebProxy As IWebProxy = System.Net.WebRequest.DefaultWebProxy
            objWebProxy.Credentials = CredentialCache.DefaultCredentials
            wr.Proxy = objWebProxy
            Return readPicture(wr)
        Catch ex As Exception
            Return My.Resources.empty
        End Try

    End Function

    ''' <summary>
    ''' Asks the public Google favicon service for the icon of uri's host. It makes sure the Icons
    ''' folder exists and, if DirSearch finds no file named file there, saves the image under that
    ''' name and records it with AddUrlIcon. The request url is stored as the entry's name. The
    ''' image is returned on every path, even when saving fails.
    ''' </summary>
    Private Function getFaviconFromGoogle(uri As String, file As String) As Image
        ' New Uri runs before the Try, so an invalid uri throws to the caller.
        Dim uri2 As Uri = New Uri(uri)
        Dim img2 As Image = Nothing

        Dim favDir As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Dim ImgURI2 As String = "http://www.google.com/s2/favicons?domain_url=" + uri2.Host
        img2 = getImageGoogle(ImgURI2)
        Try
            If Not Directory.Exists(favDir) Then
                Directory.CreateDirectory(favDir)
            End If

            If Not DirSearch(file) Then
                If img2 IsNot Nothing Then img2.Save(osPath(favDir & "\" & file))
                AddUrlIcon(favDir & "\" & file, ImgURI2)
                Return img2
            End If
        Catch
            Return img2
        End Try
        Return img2
    End Function
    ''' <summary>
    ''' Returns True if the Icons folder holds a file whose path contains the lowercased sWord.
    ''' sWord is also used as the GetFiles search pattern, so wildcard characters in it act as a
    ''' pattern. A missing folder or an invalid pattern makes GetFiles throw, and the result is
    ''' False.
    ''' </summary>
    Private Function DirSearch(ByVal sWord As String) As Boolean
        Dim folderToSearch As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Try
            Dim Dir_info() As String = IO.Directory.GetFiles(folderToSearch, sWord.ToLower)
            For Each subdir As String In Dir_info
                If subdir.Contains(sWord.ToLower) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Builds the host's favicon.ico url, but the image comes from getFaviconFromGoogle, which uses
    ''' only that url's host. If that call has already saved file, DirSearch finds it and the
    ''' save-and-record block below is skipped.
    ''' </summary>
    Private Function favicon(uri As String, file As String) As Image
        Dim uri2 As Uri = New Uri(uri)
        Dim img2 As Image = Nothing

        Dim favDir As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Dim ImgURI2 As String = "http://" + uri2.Host + "/favicon.ico"
        img2 = getFaviconFromGoogle(ImgURI2, file)
        Try
            If Not Directory.Exists(favDir) Then
                Directory.CreateDirectory(favDir)
            End If

            If Not DirSearch(file) Then
                If img2 IsNot Nothing Then img2.Save(osPath(favDir & "\" & file))
                AddUrlIcon(favDir & "\" & file, ImgURI2)
                Return img2
            End If
        Catch
            Return img2
        End Try
        Return img2
    End Function

    ''' <summary>
    ''' Returns the imgList index for the url's host, fetching the icon through favicon only the
    ''' first time that host is seen. For example, a url with host h is cached under key h, and its
    ''' icon is saved as "h.jpg".
    ''' </summary>
    Public Function faviconIndex(url As String) As Integer
        Dim uri As New Uri(url)
        If Not imgList.Images.ContainsKey(uri.Host) Then
            imgList.Images.Add(uri.Host, favicon(url, uri.Host + ".jpg"))
        End If
        Return imgList.Images.IndexOfKey(uri.Host)
    End Function

    ''' <summary>
    ''' Same cache as faviconIndex, but it returns the Image itself, looked up by the host key.
    ''' </summary>
    Public Function getFavicon(key As String) As Image
        Dim imgUri As New Uri(key)
        If Not imgList.Images.ContainsKey(imgUri.Host.ToString()) Then
            imgList.Images.Add(imgUri.Host, favicon(key, imgUri.Host + ".jpg"))
        End If
        Return imgList.Images(imgUri.Host)
    End Function

    ''' <summary>
    ''' Toggles the second panel of scMainBrowser. When opening it, tmOpenFav is started with a 300
    ''' ms interval.
    ''' </summary>
    Private Sub brnFavorites_Click(sender As Object, e As EventArgs) Handles tsBarFavorites.Click
        If scMainBrowser.Panel2Collapsed Then
            scMainBrowser.Panel2Collapsed = False
            tmOpenFav.Interval = 300
            tmOpenFav.Start()
        Else
            scMainBrowser.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Bookmarks the active browser's url and document title, passing an empty third argument, and
    ''' skips this when the url string is empty. The link bar is always refreshed; the favorites
    ''' tree only when it is visible.
    ''' </summary>
    Private Sub tsbtnAddFavorite_Click(sender As Object, e As EventArgs) Handles tsBarAddFav.Click
        If getSelectedBrowser() Then
            If Not getCurrentBrowser.Url.ToString = String.Empty Then
                addFavorit(getCurrentBrowser.Url.ToString, getCurrentBrowser.DocumentTitle, "")
            End If
        Else
            If Not getCurrentBrowserSide.Url.ToString = String.Empty Then
                addFavorit(getCurrentBrowserSide.Url.ToString, getCurrentBrowserSide.DocumentTitle, "")
            End If
        End If
        showFavOnLinkBar()
        If favTreeView.Visible Then
            showFavorites()
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for menu items it is attached to at run time. Unlike
    ''' the tree handlers, it picks the browser by checking whether My.Settings.SelectedTabControl
    ''' equals "Center", not through getSelectedBrowser.
    ''' </summary>
    Private Sub items_Click(sender As Object, e As EventArgs)
        Dim t As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        If My.Settings.SelectedTabControl = "Center" Then
            getCurrentBrowser.Navigate(t.ToolTipText)
        Else
            getCurrentBrowserSide.Navigate(t.ToolTipText)
        End If

    End Sub


End Class
