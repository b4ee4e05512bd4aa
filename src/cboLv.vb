Imports Google.API
Imports Google.API.Search
Imports System.IO, System.Net, System.Text.RegularExpressions
Imports System.Drawing, System.Drawing.Imaging, System.Drawing.Drawing2D
Imports System.Xml
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Lists the current user's bookmarks and browsing history in the list view lv1 with site icons. It
''' also hosts a toolbar of search engines and offers open, bookmark and group actions for the
''' selected entry. The XML files it reads store each entry's owner in an encrypted UserName
''' attribute. Entries from those files are shown only when that attribute decrypts to
''' My.Settings.CurrentUser.
''' </summary>
Public Class cboLv

#Region "Fields'"
    ''' <summary>
    ''' All five XML stores live under Data\Sys in the per-user application data folder. The engine,
    ''' bookmark, history and icon files are read only after a File.Exists check, while concatAfter
    ''' loads the settings file without one.
    ''' </summary>
    Public EngineXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & _
                  "\Data\Sys\SearchEngine.xml"
    Public favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\favorits.xml"
    Public historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & _
                  "\Data\Sys\history.xml"
    Public settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & _
                  "\Data\Sys\settings.xml"
    Public urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & _
                  "\Data\Sys\urlIcon.xml"
    ''' <summary>
    ''' One TripleDES instance serves both Encrypt and Decrypt. Each call overwrites its Key and
    ''' Mode before creating a transform, so no key carries over from the previous call.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider

    Dim MD5 As New MD5CryptoServiceProvider
    Dim ListHistory As New List(Of String)
    Dim sT3 As String = String.Empty
    Dim urlList As List(Of String)
    Dim hostList As List(Of String)

    ''' <summary>
    ''' These captions stay Nothing until translation runs.
    ''' </summary>
    Dim moreString As String
    Dim searchWith As String
    Dim t1 As String
    Dim t2 As String
    ''' <summary>
    ''' t3 to t11 start with English text that translation replaces. t3 is also the header
    ''' getGroupName compares against, t7 doubles as the fallback engine name in provider, and t9
    ''' and t10 wrap the query in the placeholder built by searchItem.
    ''' </summary>
    Dim t3 As String = "Bookmarks"
    Dim t4 As String = "Most visited"
    Dim t5 As String = "Today"
    Dim t6 As String = "Open floating gallery"
    Dim t7 As String = "Searcher"
    Dim t8 As String = "No matches found"
    Dim t9 As String = "Search '"
    Dim t10 As String = "' With"
    Dim t11 As String = "Yesterday"
    Dim sItem As String
    Dim t As String
#End Region
#Region "Encryption Functions"
    ''' <summary>
    ''' Hashes the ASCII bytes of the text with MD5, giving the 16 bytes that Encrypt and Decrypt
    ''' use as the TripleDES key. Characters outside ASCII are encoded as '?', so two keys that
    ''' differ only in such characters hash alike.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' Encrypts the UTF-8 bytes of the input under the MD5 hash of Keys and returns Base64. ECB
    ''' mode uses no IV, so Decrypt needs only the text and the key, and equal inputs encrypted with
    ''' the same key give equal strings.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String

        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length()))

    End Function

    ''' <summary>
    ''' Reverses Encrypt: it Base64-decodes the text, decrypts it with the same MD5-derived key in
    ''' ECB mode and reads the result as UTF-8. Text that is not valid Base64 raises a
    ''' FormatException, and a wrong key or damaged data can raise a CryptographicException; neither
    ''' is caught here.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length()))

    End Function
#End Region

    ''' <summary>
    ''' Both helpers use one fixed key, so every UserName attribute written by eUserNameXml can be
    ''' read back by dUserNameXml. The filters in ListOfEngines, concatAfter and fillHashTable
    ''' compare the decrypted value with My.Settings.CurrentUser.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function
    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function

    ''' <summary>
    ''' Loads the UI captions from the Bellanex.LvHistory resources for the current UI culture, then
    ''' configures the tooltip. ToolTips sets OwnerDraw, so the custom Draw handler takes effect
    ''' only after this method has run.
    ''' </summary>
    Friend Sub translation()
        Dim resource As New System.Resources.ResourceManager("Bellanex.LvHistory", GetType(cboLv).Assembly)
        moreString = "More..."
        searchWith = "Search with"
        t1 = "Sure to remove this bookmark?"
        t2 = "Remove bookmark"
        ' These lookups replace the English assignments above; ResourceManager.GetString returns
        ' Nothing for a key the resources lack.
        moreString = resource.GetString("More...")
        searchWith = resource.GetString("Search with")
        t1 = resource.GetString("Sure to remove this bookmark?")
        t2 = resource.GetString("Remove bookmark")
        t3 = resource.GetString("Bookmarks")
        t4 = resource.GetString("Most visited")
        t5 = resource.GetString("Today")
        t6 = resource.GetString("Change view")
        t7 = resource.GetString("Searcher")
        t8 = resource.GetString("No matches found")
        t9 = resource.GetString("Search '")
        t10 = resource.GetString("' With")
        t11 = resource.GetString("Yesterday")
        OnlyTextToolStripMenuItem.Text = resource.GetString("Only Text")
        OnlyImageToolStripMenuItem.Text = resource.GetString("Only Image")
        TextAndImageToolStripMenuItem.Text = resource.GetString("Text and Image")
        OpenToolStripMenuItem.Text = resource.GetString("Open")
        OpenNewTabToolStripMenuItem.Text = resource.GetString("Open new tab")
        AddToBookmarksToolStripMenuItem.Text = resource.GetString("Add to Bookmarks")
        AddToGroupsToolStripMenuItem.Text = resource.GetString("Add to Groups")

        ToolTips()
    End Sub

    Public Shared Function IsValidUrl(ByVal url As String) As Boolean
        Return Regex.IsMatch(url, "(http|ftp|https)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
    End Function

    ''' <summary>
    ''' Rebuilds the engine toolbar from SearchEngine.xml. It adds one button per engine owned by
    ''' the current user, captioned with the engine's name, showing its icon and carrying its search
    ''' URL as tooltip. A right-aligned "More..." button and a separator follow. If the file is
    ''' missing, the toolbar is left untouched.
    ''' </summary>
    Public Sub ListOfEngines()
        If IO.File.Exists(EngineXml) Then

            Dim xDoc As New XmlDocument
            xDoc.XmlResolver = Nothing
            xDoc.Load(EngineXml)
            Dim xmElmSettings As XmlElement
            tsLoadhistory.Items.Clear()
            xmElmSettings = xDoc.DocumentElement
            For Each xChild As XmlElement In xmElmSettings.ChildNodes
                If dUserNameXml(xChild.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim tbS As New ToolStripButton(xChild.GetAttribute("name"), getImageEngine(xChild.GetAttribute("name"), xChild.GetAttribute("url")))
                    tbS.ToolTipText = xChild.GetAttribute("url")
                    tsLoadhistory.Items.Add(tbS)
                End If
            Next
            ' The "empty" name makes getImageEngine return the plus icon. The item keeps
            ' moreString as its text, which the click handler compares against.
            tsLoadhistory.Items.Add(moreString, getImageEngine("empty", ""))
            tsLoadhistory.Items(tsLoadhistory.Items.Count - 1).Alignment = ToolStripItemAlignment.Right
            tsLoadhistory.Items.Add(New ToolStripSeparator)
            tsLoadhistory.Items(tsLoadhistory.Items.Count - 1).Alignment = ToolStripItemAlignment.Right
        End If
    End Sub

    ''' <summary>
    ''' Acts on the selected toolbar item. An engine button copies its tooltip, the engine's search
    ''' URL, to the main search button, where the Enter and double-click handlers use it as the
    ''' prefix of a query. "More..." opens frmAddEngine and rebuilds the toolbar only if the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub tsLoadhistory_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsLoadhistory.ItemClicked

        For Each b As ToolStripItem In tsLoadhistory.Items
            If b.Selected Then
                If Not b.Text = moreString Then

                    frmMain.tsNavigatorSearchButton.ToolTipText = b.ToolTipText
                    Hide()
                    Exit For
                Else
                    Dim fs As New frmAddEngine
                    Hide()
                    If fs.ShowDialog() = DialogResult.OK Then ListOfEngines()
                    Exit For
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Records the icon file for a host in urlIcon.xml. A new file gets an Icons root holding just
    ''' this entry. Otherwise every entry whose name contains hostName as a substring is removed,
    ''' and the new entry is put first.
    ''' </summary>
    Private Sub AddUrlIcon(ByVal pathImg As String, ByVal hostName As String)


        Dim xDoc As New XmlDocument
        xDoc.XmlResolver = Nothing
        Dim ySeting As XmlElement = xDoc.CreateElement("Icons")
        Dim wSetting As XmlElement = xDoc.CreateElement("item")
        If Not IO.File.Exists(urlIConXml) Then
            wSetting.SetAttribute("path", pathImg)
            wSetting.SetAttribute("name", hostName)
            wSetting.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xDoc.AppendChild(ySeting)
            ySeting.AppendChild(wSetting)
        Else
            xDoc.Load(urlIConXml)
            ' The children are copied to a list first, so removing them does not disturb the
            ' enumeration.
            For Each xD As XmlElement In xDoc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                If xD.GetAttribute("name").Contains(hostName) Then
                    xDoc.DocumentElement.RemoveChild(xD)
                End If
            Next
            wSetting.SetAttribute("path", pathImg)
            wSetting.SetAttribute("name", hostName)
            wSetting.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xDoc.DocumentElement.InsertBefore(wSetting, xDoc.DocumentElement.FirstChild)
        End If
        xDoc.Save(urlIConXml)

    End Sub
    ''' <summary>
    ''' Downloads an image from the address through readPicture. An address that fails IsValidUrl,
    ''' or any exception while requesting or reading, yields the built-in empty image instead of an
    ''' error.
    ''' </summary>
    Private Function GetWebImage(ByVal ImageURL As String) As Image

        If Not IsValidUrl(ImageURL) Then
            Return Global.Bellanex.My.Resources.Resources.empty
        Else
            Try
                Dim nWebRequest As System.Net.WebRequest = System.Net.WebRequest.Create(Trim(ImageURL))
                Return readPicture(nWebRequest)
            Catch ex As Exception
                Return Global.Bellanex.My.Resources.Resources.empty
            End Try

        End If
    End Function

    ''' <summary>
    ''' Reports whether the icon cache folder Data\Icons holds a file matching sWord, which is used
    ''' as a search pattern. A missing folder or an invalid pattern throws inside the Try and gives
    ''' False, as does no match.
    ''' </summary>
    Private Function DirSearch(ByVal sWord As String) As Boolean
        Dim filePath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Try
            Dim Files As String() = System.IO.Directory.GetFiles(filePath, sWord)
            For Each foundFile As String In Files
                If foundFile.Contains(sWord) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Private Function favicon(ByVal urlIcon As String, ByVal [file] As String) As Image

        Dim uri As Uri
        ' New Uri throws UriFormatException for a relative or malformed address; this line is
        ' outside the Try, so the exception reaches the caller.
        uri = New Uri(urlIcon)
        Dim bm As Image = Nothing
        Dim Path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Dim sIcon As String = "http://" & uri.Host & "/favicon.ico"
        bm = GetWebImage(sIcon)
        Try

            If Not Directory.Exists(Path) Then
                Directory.CreateDirectory(Path)
            End If
            If Not DirSearch([file]) Then
                If Not bm Is Nothing Then
                    bm.Save(osPath(Path & "\" & [file]))
                End If
                ' The record is written even when bm is Nothing, with the icon address as its
                ' name.
                Call AddUrlIcon(Path & "\" & [file], sIcon)
            End If

        Catch ex As Exception
            ' A failure creating the folder, saving the file or writing the record returns the
            ' empty image, even if the download succeeded.
            Return Global.Bellanex.My.Resources.Resources.empty
        End Try
        Return bm
    End Function

    Public Function faviconIndex(ByVal url As String) As Integer
        Dim uri As Uri = New Uri(url)
        If imgListLv.Images.ContainsKey(uri.Host) = False Then
            imgListLv.Images.Add(uri.Host, favicon(url, uri.Host & ".jpg"))
        End If
        Return imgListLv.Images.IndexOfKey(uri.Host)
    End Function

    ''' <summary>
    ''' Uses the same cache as faviconIndex but returns the image itself rather than its index, for
    ''' use as a toolbar button picture.
    ''' </summary>
    Public Function getFavicon(ByVal key As String) As Image
        Dim uri As Uri
        uri = New Uri(key)
        If imgListLv.Images.ContainsKey(uri.Host.ToString) = False Then
            imgListLv.Images.Add(uri.Host, favicon(key, uri.Host & ".jpg"))
        End If
        Return imgListLv.Images.Item(uri.Host)
    End Function

    ''' <summary>
    ''' Chooses a list-view icon index for a full URL, which it parses with Uri. Without urlIcon.xml
    ''' it goes straight to faviconIndex. Otherwise it tries each icon entry whose name contains the
    ''' host, loading the saved file into imgListLv so no download is needed.
    ''' </summary>
    Private Function showIcon_Int(ByVal hostName As String) As Integer

        If Not IO.File.Exists(urlIConXml) Then
            Return faviconIndex(hostName)
        Else
            Dim uri As Uri
            uri = New Uri(hostName)
            Dim xDoc As New XmlDocument
            xDoc.XmlResolver = Nothing
            xDoc.Load(urlIConXml)
            For Each x As XmlElement In xDoc.DocumentElement.ChildNodes
                If x.GetAttribute("name").Contains(uri.Host) Then
                    Try
                        If Not imgListLv.Images.ContainsKey(uri.Host) Then imgListLv.Images.Add(uri.Host, Image.FromFile(osPath((x.GetAttribute("path")))))
                        Return imgListLv.Images.IndexOfKey(uri.Host)
                    Catch
                    Finally
                        ' Finally also runs after the Return above. By then the host key is
                        ' present, so faviconIndex only looks it up. If loading the file throws,
                        ' the empty Catch swallows it, faviconIndex downloads the icon, and the
                        ' loop goes on to later entries.
                        faviconIndex(hostName)
                    End Try
                End If
            Next
            ' Reached when no entry names the host, or when every matching entry failed to load.
            Return faviconIndex(hostName)
        End If
    End Function

    ''' <summary>
    ''' Picks the toolbar picture for an engine. The listed engine names get embedded icons, and
    ''' "empty" gets the plus icon used by "More...". Any other name gets the favicon of its URL, or
    ''' the empty image when no URL is given.
    ''' </summary>
    Private Function getImageEngine(ByVal name As String, ByVal url As String) As Image

        Dim Image As Image = Nothing
        Select Case name
            Case "Google"
                Image = Global.Bellanex.My.Resources.Resources.googleIcon
            Case "Bing"
                Image = Global.Bellanex.My.Resources.Resources.bingIcon
            Case "Youtube"
                Image = Global.Bellanex.My.Resources.Resources.youtubeIcon
            Case "Wikipedia"
                Image = Global.Bellanex.My.Resources.Resources.wikipediaIcon
            Case "Mercado Libre"
                Image = Global.Bellanex.My.Resources.Resources.MercadoLibreIcon
            Case "DuckDuckGo"
                Image = Global.Bellanex.My.Resources.Resources.duckduckgoIcon
            Case "Yandex"
                Image = Global.Bellanex.My.Resources.Resources.yandexIcon
            Case "Baidu"
                Image = Global.Bellanex.My.Resources.Resources.baiduIcon
            Case "Ask"
                Image = Global.Bellanex.My.Resources.Resources.askIcon
            Case "Amazon"
                Image = Global.Bellanex.My.Resources.Resources.amazonIcon
            Case "Ebay"
                Image = Global.Bellanex.My.Resources.Resources.ebayIcon
            Case "Yahoo"
                Image = Global.Bellanex.My.Resources.Resources.yahooIcon
            Case "empty"
                Image = Global.Bellanex.My.Resources.Resources.plusIcon
            Case Else
                If url <> String.Empty Then
                    Image = getFavicon(url)
                Else
                    Image = Global.Bellanex.My.Resources.Resources.empty
                End If
        End Select
        Return Image
    End Function

    ''' <summary>
    ''' Navigates the active browser to the URL in the second column of the first selected item. It
    ''' picks the browser of the center or side tab control according to
    ''' My.Settings.SelectedTabControl. An entry whose column fails IsValidUrl, such as the search
    ''' placeholder, does nothing.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        For Each lvItem As ListViewItem In lv1.SelectedItems
            If Not (IsValidUrl(lvItem.SubItems.Item(1).Text)) Then
                Exit Sub
            End If
            If (My.Settings.SelectedTabControl = "Center") Then
                frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Navigate(lvItem.SubItems.Item(1).Text)

            Else
                frmBrowser.getCurrentBrowser(frmMain.tcSide200).Navigate(lvItem.SubItems.Item(1).Text)
            End If
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Opens the first selected entry's URL in a new tab through frmMain.addNewTabUrl, with the
    ''' same IsValidUrl check as the Open command.
    ''' </summary>
    Private Sub OpenNewTabToolStripMenuItem_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles OpenNewTabToolStripMenuItem.Click

        For Each lvItem As ListViewItem In lv1.SelectedItems
            If lvItem.Selected Then
                If Not (IsValidUrl(lvItem.SubItems.Item(1).Text)) Then
                    Exit Sub
                End If
                frmMain.addNewTabUrl(lvItem.SubItems.Item(1).Text)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens frmAddFavorites modally for each selected entry, passing its URL column and its
    ''' caption. The inner loop exits after its first pass, so each entry gets exactly one dialog.
    ''' </summary>
    Private Sub AddToBookmarksToolStripMenuItem_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles AddToBookmarksToolStripMenuItem.Click

        For Each lvItem As ListViewItem In lv1.SelectedItems
            If lvItem.Selected Then
                For Each Site As ListViewItem.ListViewSubItem In lvItem.SubItems
                    With New frmAddFavorites()
                        .url = lvItem.SubItems(1).Text
                        .urlHost = lvItem.Text
                        .ShowDialog(Me)
                    End With
                    Exit For
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the bookmark command but hands the URL and caption to
    ''' frmAddSitesGroup.
    ''' </summary>
    Private Sub AddToGroupsToolStripMenuItem_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles AddToGroupsToolStripMenuItem.Click

        For Each lvItem As ListViewItem In lv1.SelectedItems
            If lvItem.Selected Then
                For Each Site As ListViewItem.ListViewSubItem In lvItem.SubItems
                    With New frmAddSitesGroup()
                        .url = lvItem.SubItems(1).Text
                        .nameSite = lvItem.Text
                        .ShowDialog(Me)
                    End With
                    Exit For
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' A right click on the engine toolbar opens the cMenuTs context menu at the mouse coordinates.
    ''' </summary>
    Private Sub tsLoadHistory_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsLoadhistory.MouseDown
        If e.Button = MouseButtons.Right Then
            Me.cMenuTs.Show(CInt(e.X), CInt(e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Runs for the Only Text menu item, as its Handles clause shows, and shows every toolbar item
    ''' as text only. Each of the three display-style handlers checks one item and unchecks the
    ''' other two. Each saves its choice to My.Settings.DisplayStyleItem, so the choice persists
    ''' across sessions.
    ''' </summary>
    Private Sub TextAndImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlyTextToolStripMenuItem.Click
        For i = 0 To (Me.tsLoadhistory.Items.Count - 1)
            Me.tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Text
        Next
        Me.OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.OnlyTextToolStripMenuItem.CheckState = CheckState.Checked
        Me.TextAndImageToolStripMenuItem.CheckState = CheckState.Unchecked
        My.Settings.DisplayStyleItem = "Text"
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Shows every toolbar item as an image only and records "Image".
    ''' </summary>
    Private Sub OnlyImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlyImageToolStripMenuItem.Click
        For i = 0 To (Me.tsLoadhistory.Items.Count - 1)
            Me.tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Image
        Next
        Me.OnlyImageToolStripMenuItem.CheckState = CheckState.Checked
        Me.OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.TextAndImageToolStripMenuItem.CheckState = CheckState.Unchecked
        My.Settings.DisplayStyleItem = "Image"
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Runs for the Text and Image menu item, shows both picture and caption on every toolbar item
    ''' and records "ImageAndText".
    ''' </summary>
    Private Sub OnlyTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAndImageToolStripMenuItem.Click
        For i = 0 To (Me.tsLoadhistory.Items.Count - 1)
            Me.tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Next
        Me.OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.TextAndImageToolStripMenuItem.CheckState = CheckState.Checked
        My.Settings.DisplayStyleItem = "ImageAndText"
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Paints each tooltip itself: the system Info background, the standard border, then the text
    ''' centred horizontally and vertically. This event is raised only because ToolTips sets
    ''' OwnerDraw.
    ''' </summary>
    Private Sub toolTip1_Draw(sender As Object, e As System.Windows.Forms.DrawToolTipEventArgs) Handles tt1.Draw
        e.Graphics.FillRectangle(SystemBrushes.Info, e.Bounds)
        e.DrawBorder()

        Dim sf As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoFullWidthCharacterBreak Or TextFormatFlags.VerticalCenter

        e.DrawText(sf)
    End Sub

    ''' <summary>
    ''' Delays are in milliseconds. A tip appears half a second after the pointer rests and stays 8
    ''' seconds, and a neighbouring tip appears 0.8 seconds after the pointer moves to it.
    ''' ShowAlways lets tips show while the form is inactive.
    ''' </summary>
    Private Sub ToolTips()
        tt1.AutoPopDelay = 8000
        tt1.InitialDelay = 500
        tt1.ReshowDelay = 800
        tt1.ForeColor = Color.DarkBlue
        tt1.OwnerDraw = True
        tt1.ShowAlways = True
    End Sub

    ''' <summary>
    ''' Builds the grouped start view in four groups created in a fixed order: bookmarks (0), most
    ''' visited (1), today (2) and yesterday (3). Items are appended group by group. The running
    ''' counts n, n1 and n2 mark where each group's items begin, so the blocks must run in this
    ''' order.
    ''' </summary>
    Public Sub concatAfter()
        Dim n As Integer
        Dim n1 As Integer
        ' Rebuilds the engine toolbar first.
        ListOfEngines()
        Dim xdoc As New XmlDocument
        xdoc.XmlResolver = Nothing
        lv1.View = View.Details
        lv1.Groups.Clear()
        lv1.Items.Clear()

        lv1.Groups.Add(New ListViewGroup(t3))
        lv1.Groups.Add(New ListViewGroup(t4))
        lv1.Groups.Add(New ListViewGroup(t5))
        lv1.Groups.Add(New ListViewGroup(t11))

        If IO.File.Exists(favXml) Then
            xdoc.Load(favXml)
            lv1.Groups(0).Header = t3
            ' Each child of the root is treated as a folder whose children are bookmarks, whether
            ' or not it has a folderName.
            For Each groups As XmlElement In xdoc.DocumentElement.ChildNodes
                If Not groups.GetAttribute("folderName").Equals(String.Empty) Then
                    For Each item As XmlElement In groups.ChildNodes
                        If dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            lv1.Items.Add(item.GetAttribute("name"), showIcon_Int(item.GetAttribute("url")))
                            ' The new item is the last one when this pass reaches it, so its
                            ' second column receives its own URL. The open, search and navigation
                            ' handlers read that column.
                            For Each x As ListViewItem In lv1.Items
                                x.SubItems.Add(item.GetAttribute("url"))
                                x.UseItemStyleForSubItems = False
                                x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                        End If
                    Next
                ElseIf groups.GetAttribute("folderName").Equals(String.Empty) Then
                    For Each item As XmlElement In groups.ChildNodes
                        If dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            lv1.Items.Add(item.GetAttribute("name"), showIcon_Int(item.GetAttribute("url")))
                            For Each x As ListViewItem In lv1.Items
                                x.SubItems.Add(item.GetAttribute("url"))
                                x.UseItemStyleForSubItems = False
                                x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                        End If
                    Next
                End If
            Next

            ' n counts the bookmarks, which are the first n items; if the bookmark file is
            ' missing, n stays 0.
            n = lv1.Items.Count
            For i As Integer = 0 To lv1.Items.Count - 1
                lv1.Items(i).Group = lv1.Groups(0)
            Next
        End If

        If IO.File.Exists(historyXml) Then
            xdoc.Load(historyXml)
            lv1.Groups(1).Header = t4
            ' Takes the current user's history entries visited 2 to 99 times, in file order, with
            ' no sorting by count.
            For Each x1 As XmlElement In xdoc.DocumentElement.ChildNodes
                If dUserNameXml(x1.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim times As Integer : Integer.TryParse(x1.GetAttribute("times"), times)
                    If times < 100 And times > 1 Then
                        lv1.Items.Add(x1.GetAttribute("friendlyName"), showIcon_Int(x1.GetAttribute("url")))
                        For Each x As ListViewItem In lv1.Items
                            x.SubItems.Add(x1.GetAttribute("url"))
                            x.UseItemStyleForSubItems = False
                            x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                        Next
                    End If
                    ' The cap counts all items, bookmarks included, and is checked only after an
                    ' entry of the current user. With 10 bookmarks, loading stops once the list
                    ' reaches 16 items, so at most 6 most-visited entries appear.
                    If lv1.Items.Count > 15 Then
                        Exit For
                    End If
                End If
            Next
            ' n1 marks where the today group starts.
            n1 = lv1.Items.Count
            For i As Integer = n To lv1.Items.Count - 1
                lv1.Items(i).Group = lv1.Groups(1)
            Next
        End If

        ' settings.xml is loaded without an existence check, so it must be present when this runs.
        ' The first attribute of its ninth child gives the size limit for the today and yesterday
        ' groups.
        Dim xty As New XmlDocument
        xty.XmlResolver = Nothing
        xty.Load(settingsXml)
        Dim xmElmSettings As XmlElement
        xmElmSettings = xty.DocumentElement

        If IO.File.Exists(historyXml) Then
            xdoc.Load(historyXml)
            lv1.Groups(2).Header = t5
            For Each x2 As XmlElement In xdoc.DocumentElement.ChildNodes
                Dim visitDate As Date
                ' An unparseable lastVisited leaves visitDate at Date.MinValue, which never
                ' matches today or yesterday.
                Date.TryParse(x2.GetAttribute("lastVisited"), visitDate)
                If visitDate.Date = Now.Date Then
                    If dUserNameXml(x2.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        lv1.Items.Add(x2.GetAttribute("friendlyName"), showIcon_Int(x2.GetAttribute("url")))
                        For Each x As ListViewItem In lv1.Items
                            x.SubItems.Add(x2.GetAttribute("url"))
                            x.UseItemStyleForSubItems = False
                            x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                        Next
                        ' Stops after the limit of today entries: with a limit of 5 and n1 of 8,
                        ' the loop ends when the list holds 13 items.
                        If lv1.Items.Count >= CInt(xmElmSettings.ChildNodes(8).Attributes(0).Value) + n1 Then
                            Exit For
                        End If
                    End If
                End If
            Next

            For i = n1 To lv1.Items.Count - 1
                lv1.Items(i).Group = lv1.Groups(2)
            Next
            ' n2 marks where the yesterday group starts.
            Dim n2 As Integer = lv1.Items.Count


            lv1.Groups(3).Header = t11
            For Each x3 As XmlElement In xdoc.DocumentElement.ChildNodes
                Dim visitDate As Date
                Date.TryParse(x3.GetAttribute("lastVisited"), visitDate)
                ' Adds one day to the visit date and compares short date strings. An entry
                ' qualifies when its visit fell on the calendar day before today, at any time of
                ' day.
                If visitDate.AddDays(1).ToShortDateString = Now.ToShortDateString Then
                    If dUserNameXml(x3.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        lv1.Items.Add(x3.GetAttribute("friendlyName"), showIcon_Int(x3.GetAttribute("url")))
                        For Each x As ListViewItem In lv1.Items
                            x.SubItems.Add(x3.GetAttribute("url"))
                            x.UseItemStyleForSubItems = False
                            x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                        Next
                        ' Applies the same limit as the today group, counted from n2.
                        If lv1.Items.Count >= CInt(xmElmSettings.ChildNodes(8).Attributes(0).Value) + n2 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Any exception while assigning the yesterday group is ignored, leaving the rest of
            ' the view as built.
            Try
                For i = n2 To lv1.Items.Count - 1
                    lv1.Items(i).Group = lv1.Groups(3)
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills lv1 with the candidates for the address-bar search view: the current user's bookmarks
    ''' and history entries visited 2 to 199 times. It sets imgListLv as both image lists, so the
    ''' indexes from showIcon_Int refer to it. Every item goes to the first group in the collection.
    ''' </summary>
    Public Sub fillHashTable()

        Dim xdoc As New XmlDocument
        xdoc.XmlResolver = Nothing
        lv1.SmallImageList = imgListLv
        lv1.LargeImageList = imgListLv
        lv1.Groups.Add(New ListViewGroup(t7))

        lv1.Groups(0).Header = t7

        If IO.File.Exists(favXml) Then
            xdoc.Load(favXml)
            For Each groups As XmlElement In xdoc.DocumentElement.ChildNodes
                If Not groups.GetAttribute("folderName").Equals(String.Empty) Then
                    For Each item As XmlElement In groups.ChildNodes
                        If dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            lv1.Items.Add(item.GetAttribute("name"), showIcon_Int(item.GetAttribute("url")))
                            For Each x As ListViewItem In lv1.Items
                                ' Here bookmarks put their name in the second column, while
                                ' history entries put their URL there. A Search on that column
                                ' therefore matches bookmark names and history URLs.
                                x.SubItems.Add(item.GetAttribute("name"))
                                x.UseItemStyleForSubItems = False
                                x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                        End If
                    Next
                ElseIf groups.GetAttribute("folderName").Equals(String.Empty) Then
                    For Each item As XmlElement In groups.ChildNodes
                        If dUserNameXml(item.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            lv1.Items.Add(item.GetAttribute("name"), showIcon_Int(item.GetAttribute("url")))
                            For Each x As ListViewItem In lv1.Items
                                x.SubItems.Add(item.GetAttribute("name"))
                                x.UseItemStyleForSubItems = False
                                x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                        End If
                    Next
                End If
            Next
        End If

        If IO.File.Exists(historyXml) Then
            xdoc.Load(historyXml)
            For Each x1 As XmlElement In xdoc.DocumentElement.ChildNodes
                If dUserNameXml(x1.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim times As Integer : Integer.TryParse(x1.GetAttribute("times"), times)
                    If times < 200 And times > 1 Then
                        ' History entries are captioned from their name attribute here, not from
                        ' friendlyName as in concatAfter.
                        lv1.Items.Add(x1.GetAttribute("name"), showIcon_Int(x1.GetAttribute("url")))
                        For Each x As ListViewItem In lv1.Items
                            x.SubItems.Add(x1.GetAttribute("url"))
                            x.UseItemStyleForSubItems = False
                            x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
                        Next
                    End If
                End If
            Next
        End If

        For i As Integer = 0 To lv1.Items.Count - 1
            lv1.Items(i).Group = lv1.Groups(0)
        Next

    End Sub

    ''' <summary>
    ''' Enter opens each selected entry in the active browser of the center or side tab control. An
    ''' entry without a valid URL is treated as the search placeholder. If its caption ends with the
    ''' engine name from provider, the combo bar's text is escaped and appended to the search
    ''' button's tooltip URL, so "a b" after a prefix ending in "q=" gives "q=a%20b". Escape hides
    ''' the view.
    ''' </summary>
    Private Sub lv1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv1.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            For Each lvItem As ListViewItem In lv1.SelectedItems
                If Not (IsValidUrl(lvItem.SubItems(1).Text)) Then
                    ' provider reads settings.xml on each evaluation.
                    If lvItem.Text.EndsWith(provider) Then
                        Dim u As String = frmMain.tsNavigatorSearchButton.ToolTipText & Uri.EscapeDataString(frmMain.tsNavigatorCboBar.Text)
                        frmMain.getCurrentBrowser().Navigate(u)
                    End If
                    Exit Sub
                End If

                If (My.Settings.SelectedTabControl = "Center") Then
                    frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Navigate(lvItem.SubItems.Item(1).Text)

                Else
                    frmBrowser.getCurrentBrowser(frmMain.tcSide200).Navigate(lvItem.SubItems.Item(1).Text)

                End If

            Next
        ElseIf e.KeyCode = Keys.Escape Then
            Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A double click acts like Enter, except that the placeholder's query comes from the current
    ''' text box of the center tab control rather than the combo bar.
    ''' </summary>
    Private Sub lv1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseDown

        If (e.Clicks = 2) Then
            For Each lvItem As ListViewItem In lv1.SelectedItems
                If Not (IsValidUrl(lvItem.SubItems.Item(1).Text)) Then
                    If lvItem.Text.EndsWith(provider) Then
                        Dim u As String = frmMain.tsNavigatorSearchButton.ToolTipText & Uri.EscapeDataString(frmBrowser.getCurrentTextBox(frmMain.tcCenter200).Text)
                        frmMain.getCurrentBrowser().Navigate(u)
                    End If
                    Exit Sub
                End If
                If (My.Settings.SelectedTabControl = "Center") Then
                    frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Navigate(lvItem.SubItems.Item(1).Text)

                Else
                    frmBrowser.getCurrentBrowser(frmMain.tcSide200).Navigate(lvItem.SubItems.Item(1).Text)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the engine name shown in the placeholder: the first attribute of the seventh child
    ''' of the settings root, or t7 when settings.xml does not exist.
    ''' </summary>
    Private Function provider() As String
        If IO.File.Exists(settingsXml) Then
            Dim sXmlDoc As New XmlDocument
            sXmlDoc.XmlResolver = Nothing
            sXmlDoc.Load(settingsXml)
            Return sXmlDoc.DocumentElement.ChildNodes(6).Attributes(0).Value
        Else
            Return t7
        End If
    End Function

    Public Function Search(ByVal lv As ListView, _
     ByVal SearchString As String, _
     ByVal Colmn As Integer) _
   As List(Of ListViewItem)

        Dim result As List(Of ListViewItem) = (From item As ListViewItem In lv.Items.OfType(Of ListViewItem)() _
           Where item.SubItems(Colmn).Text.Contains(SearchString) _
           Select item).ToList()
        If result.Count = 0 Then
            result.Add(New ListViewItem("Your search returned no results"))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Fills lv1 with up to 15 web results for the lowercased query from the Google search client.
    ''' Each result is captioned with its title and carries its URL in the second column, and all go
    ''' in the first group, headed t7. Returns True when results were added; otherwise it adds the
    ''' placeholder entry and returns False.
    ''' </summary>
    Public Function searchItem(ByVal query As String) As Boolean
        lv1.Groups.Add(New ListViewGroup(t7))
        lv1.Groups(0).Header = t7
        lv1.Items.Clear()
        Dim xdoc As New Google.API.Search.GwebSearchClient
        Dim limit As Integer = 15
        Dim webSites As IList(Of Google.API.Search.IWebResult) = New List(Of Google.API.Search.IWebResult)
        ' A search service that cannot be reached leaves the list empty: "Search ... with".
        Try : webSites = xdoc.Search(query.ToLower, limit) : Catch ex As WebException : End Try
        For Each web As Google.API.Search.IWebResult In webSites
            lv1.Items.Add(web.Title, 2)
            For Each x As ListViewItem In lv1.Items
                x.SubItems.Add(web.Url)
                x.UseItemStyleForSubItems = False
                x.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
            Next
        Next
        For i As Integer = 0 To lv1.Items.Count - 1
            lv1.Items(i).Group = lv1.Groups(0)
        Next
        If lv1.Items.Count = 0 Then
            ' With the default captions, a query of "cats" and a provider of "Google" give "Search
            ' 'cats' With Google". Ending in the provider name is what lets the Enter and
            ' double-click handlers recognise the placeholder.
            Dim S As String = t9 & query & t10 & " " & provider()
            Dim lvitem As New ListViewItem
            lvitem.ImageIndex = 2
            lvitem.Text = S
            ' The Enter and double-click handlers read the address from the first subitem.
            lvitem.SubItems.Add(String.Empty)
            lv1.Items.Add(lvitem)
            lv1.Items(0).Group = lv1.Groups(0)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Tests whether the selection belongs to the bookmarks group. It finds the first selected item
    ''' while looking at the first group and returns whether that group's header equals t3. With no
    ''' selection or no groups, it returns True.
    ''' </summary>
    Private Function getGroupName() As Boolean
        For Each Group As ListViewGroup In lv1.Groups
            For Each lvitem As ListViewItem In lv1.Items
                If lvitem.Selected Then
                    If Group.Header = t3 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Next
        Next
        Return True
    End Function


    ''' <summary>
    ''' Paints the engine toolbar with a top-to-bottom gradient: white over the top 80 percent,
    ''' blending to the colour chosen by My.Settings.numberColor at the bottom edge.
    ''' InterpolationColors overrides the two Gainsboro colours given to the brush, and the brush is
    ''' disposed after the fill.
    ''' </summary>
    Private Sub tsLoadhistory_Paint(sender As Object, e As PaintEventArgs) Handles tsLoadhistory.Paint
        Dim r As Rectangle = tsLoadhistory.ClientRectangle
        Dim gB As New ColorBlend()
        Dim myPath As New GraphicsPath()
        gB.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        gB.Positions = New Single() {0.0F, 0.8F, 1.0F}
        Dim bV As New LinearGradientBrush(r, Color.Gainsboro, Color.Gainsboro, 90.0F)
        bV.InterpolationColors = gB
        e.Graphics.FillRectangle(bV, r)
        bV.Dispose()
        myPath.Dispose()
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Maps the colour setting 0 to 3 onto light grey, light orange, light green and light blue.
    ''' Any other value leaves the Select and returns the default Color, which is Color.Empty.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Select Case i
            Case 0 : Return Color.FromArgb(224, 224, 224)
            Case 1 : Return Color.FromArgb(255, 224, 192)
            Case 2 : Return Color.FromArgb(192, 255, 192)
            Case 3 : Return Color.FromArgb(192, 224, 255)
        End Select
    End Function

End Class
