Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Text
Imports System.Web
Imports Google.API.Search
Imports System.Xml
Imports System.Security.Cryptography
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Text.RegularExpressions

Public Class frmOnlineSearch
    ''' <summary>
    ''' Each of these four paths points into the per-user application data folder under Data\Sys.
    ''' The XML files there are read at startup and at each search, and urlIcon.xml is also
    ''' rewritten.
    ''' </summary>
    Private settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\settings.xml"
    Private EngineXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\SearchEngine.xml"
    Private urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlIcon.xml"
    Private historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\history.xml"

    ''' <summary>
    ''' Both providers are shared by every call to Encrypt and Decrypt, so each of those methods
    ''' sets Key and Mode again before use.
    ''' </summary>
    Private DES As New TripleDESCryptoServiceProvider 'Variable para la encriptacion de cadenas.
    Private MD5 As New MD5CryptoServiceProvider  'Variable para la encriptacion de cadenas.

    ''' <summary>
    ''' The trailing toolbar button gets this text, and tsLoadhistory_ItemClicked compares item.Text
    ''' with it to tell that button from the engine buttons, so both must read the same value.
    ''' </summary>
    Private moreString As String
    Private searchWith As String

    ''' <summary>
    ''' The captions start with English defaults, and translation replaces them with looked-up
    ''' resource strings.
    ''' </summary>
    Private t1 As String
    Private t2 As String
    Private t3 As String = "Bookmarks"
    Private t4 As String = "Most visited"
    Private t5 As String = "Today"
    Private t6 As String = "Open floating gallery"
    Private t7 As String = "Searcher"
    Private t8 As String = "No matches found"
    Private t9 As String = "Search '"
    Private t10 As String = "' With"
    Private t11 As String = "Yesterday"

    'constructor que inicializa el control y carga datos
    Public Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' The order matters. ListOfEngines needs moreString from translation to label its last
        ' button, and DisplayStyle only restyles the items ListOfEngines has already added.
        translation()
        ListOfEngines()
        DisplayStyle()
    End Sub

    ''' <summary>
    ''' The MD5 digest is 16 bytes, which is the key length Encrypt and Decrypt give to TripleDES.
    ''' Characters outside ASCII are encoded as '?' before hashing.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(Encoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' The input is encoded as UTF-8, run through TripleDES in ECB mode with the default padding,
    ''' and returned as Base64. ECB uses no IV, so the same text and key always give the same
    ''' output.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' This reverses Encrypt. Input that is not valid Base64 throws FormatException, and a key that
    ''' differs from the one used to encrypt normally fails while the padding is removed.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' The UserName attributes in the Sys XML files are stored through this pair with one fixed
    ''' key. Readers decrypt the attribute and compare it with My.Settings.CurrentUser, so entries
    ''' of other users are skipped.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String 'Encriptar el nombre de usuario.
        Return Encrypt(userName, "outp9073")
    End Function

    Private Function dUserNameXml(ByVal userName As String) As String 'Desencriptar el nombre de usuario.
        Return Decrypt(userName, "outp9073")
    End Function

    ''' <summary>
    ''' Known engine names map to bundled icons, and "empty" gives the plus icon used by the More
    ''' button. Any other name with a URL fetches that site's favicon through getFavicon, which can
    ''' mean a network request; with no URL, a blank image is returned.
    ''' </summary>
    Private Function getImageEngine(ByVal name As String, ByVal url As String) As Image
        Dim image As Image = Nothing
        Select Case name
            Case "Google"
                image = My.Resources.googleIcon
            Case "Bing"
                image = My.Resources.bingIcon
            Case "Youtube"
                image = My.Resources.youtubeIcon
            Case "Wikipedia"
                image = My.Resources.wikipediaIcon
            Case "Mercado Libre"
                image = My.Resources.MercadoLibreIcon
            Case "DuckDuckGo"
                image = My.Resources.duckduckgoIcon
            Case "Yandex"
                image = My.Resources.yandexIcon
            Case "Baidu"
                image = My.Resources.baiduIcon
            Case "Ask"
                image = My.Resources.askIcon
            Case "Amazon"
                image = My.Resources.amazonIcon
            Case "Ebay"
                image = My.Resources.ebayIcon
            Case "Yahoo"
                image = My.Resources.yahooIcon
            Case "empty"
                image = My.Resources.plusIcon
            Case Else
                If url <> String.Empty Then
                    image = getFavicon(url)
                Else
                    image = My.Resources.empty
                End If
        End Select
        Return image
    End Function

    Friend Sub translation()
        ' Each GetString call uses the English caption as its key and looks it up in the current
        ' UI culture.
        Dim rm As New Resources.ResourceManager("Bellanex.LvHistory", GetType(cboLv).Assembly)
        moreString = "More..."
        searchWith = "Search with"

        t1 = "Sure to remove this bookmark?"
        t2 = "Remove bookmark"

        ' These lookups overwrite the hard-coded defaults set just above.
        moreString = rm.GetString("More...")
        searchWith = rm.GetString("Search with")

        t1 = rm.GetString("Sure to remove this bookmark?")
        t2 = rm.GetString("Remove bookmark")

        t3 = rm.GetString("Bookmarks")
        t4 = rm.GetString("Most visited")
        t5 = rm.GetString("Today")
        t6 = rm.GetString("Change view")
        t7 = rm.GetString("Searcher")
        t8 = rm.GetString("No matches found")
        t9 = rm.GetString("Search '")
        t10 = rm.GetString("' With")
        t11 = rm.GetString("Yesterday")

        OnlyTextToolStripMenuItem.Text = rm.GetString("Only Text")
        OnlyImageToolStripMenuItem.Text = rm.GetString("Only Image")
        TextAndImageToolStripMenuItem.Text = rm.GetString("Text and Image")

        OpenToolStripMenuItem.Text = rm.GetString("Open")
        OpenNewTabToolStripMenuItem.Text = rm.GetString("Open new tab")
        AddToBookmarksToolStripMenuItem.Text = rm.GetString("Add to Bookmarks")
        AddToGroupsToolStripMenuItem.Text = rm.GetString("Add to Groups")
    End Sub

    Private Shared Function IsValidUrl(ByVal url As String) As Boolean
        Return Regex.IsMatch(url, "(http|ftp|https)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
    End Function

    ''' <summary>
    ''' This rebuilds the engine toolbar from SearchEngine.xml. It adds one button for each engine
    ''' of the current user, with the engine URL kept in the tooltip for the click handler. If the
    ''' file is missing, the toolbar is left as it is and no More button is added.
    ''' </summary>
    Public Sub ListOfEngines()
        If System.IO.File.Exists(EngineXml) Then
            Dim xD As New XmlDocument
            xD.XmlResolver = Nothing
            xD.Load(EngineXml)
            tsLoadhistory.Items.Clear()
            Dim Element As XmlElement
            Element = xD.DocumentElement
            ' Each child of the root is cast to XmlElement, so the file is expected to hold only
            ' elements under its root.
            For Each xmlN As XmlElement In Element.ChildNodes
                If dUserNameXml(xmlN.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim tsItem As New ToolStripButton(xmlN.GetAttribute("name"), getImageEngine(xmlN.GetAttribute("name"), xmlN.GetAttribute("url")))
                    tsItem.ToolTipText = xmlN.GetAttribute("url")
                    tsLoadhistory.Items.Add(tsItem)
                End If
            Next

            ' Right-aligned items are laid out from the right edge in the order they are added.
            ' The More button therefore ends up rightmost, with the separator just to its left.
            tsLoadhistory.Items.Add(moreString, getImageEngine("empty", ""))
            tsLoadhistory.Items(tsLoadhistory.Items.Count - 1).Alignment = ToolStripItemAlignment.Right

            tsLoadhistory.Items.Add(New ToolStripSeparator())
            tsLoadhistory.Items(tsLoadhistory.Items.Count - 1).Alignment = ToolStripItemAlignment.Right
        End If
    End Sub

    ''' <summary>
    ''' This applies the saved style to the items currently on the toolbar. A value other than the
    ''' three known strings leaves their style unchanged.
    ''' </summary>
    Friend Sub DisplayStyle()
        If My.Settings.DisplayStyleItem = "ImageAndText" Then
            For i As Integer = 0 To tsLoadhistory.Items.Count - 1
                tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next
        ElseIf My.Settings.DisplayStyleItem = "Text" Then
            For i As Integer = 0 To tsLoadhistory.Items.Count - 1
                tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Text
            Next
        ElseIf My.Settings.DisplayStyleItem = "Image" Then
            For i As Integer = 0 To tsLoadhistory.Items.Count - 1
                tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Image
            Next
        End If
    End Sub

    ''' <summary>
    ''' The handler finds the clicked button by its Selected state. An engine button copies its URL
    ''' tooltip to the main form's search button and hides this form. More opens frmAddEngine
    ''' modally and rebuilds the toolbar only when that dialog returns OK.
    ''' </summary>
    Private Sub tsLoadhistory_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsLoadhistory.ItemClicked
        For Each item As ToolStripItem In tsLoadhistory.Items
            If item.Selected Then
                If item.Text <> moreString Then
                    frmMain.tsNavigatorSearchButton.ToolTipText = item.ToolTipText
                    Me.Hide()
                Else
                    Dim addEng As New frmAddEngine
                    Me.Hide()
                    If addEng.ShowDialog() = DialogResult.OK Then ListOfEngines()
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The provider name is the first attribute of the seventh child (index 6) of the settings
    ''' root, so settings.xml must keep at least seven children in a fixed order. Without the file,
    ''' the "Searcher" caption is used.
    ''' </summary>
    Private Function provider() As String
        If System.IO.File.Exists(settingsXml) Then
            Dim XmlPath As New XmlDocument
            XmlPath.XmlResolver = Nothing
            XmlPath.Load(settingsXml)
            Dim name_provider As String = XmlPath.DocumentElement.ChildNodes.Item(6).Attributes(0).Value
            Return name_provider
        Else
            Return t7
        End If
    End Function

    ' Mono's ListView goes on with its items after the key or mouse event: the popup is hidden
    ' first (so that the page's navigation does not close it) and closed once that has returned.
    Private Sub lv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv1.KeyDown
        ' Enter opens the URL of the selected row in the current browser of the center or side tab
        ' control, as the saved setting selects. A row whose URL fails IsValidUrl ends the handler
        ' with the form still shown.
        If e.KeyCode = Keys.Enter Then
            For Each lvItem As ListViewItem In lv1.SelectedItems
                If Not IsValidUrl(lvItem.SubItems(1).Text) Then Exit Sub
                Hide()
                If My.Settings.SelectedTabControl = "Center" Then
                    frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Navigate(lvItem.SubItems(1).Text)
                    BeginInvoke(New MethodInvoker(AddressOf Close))
                Else
                    frmBrowser.getCurrentBrowser(frmMain.tcSide200).Navigate(lvItem.SubItems(1).Text)
                    BeginInvoke(New MethodInvoker(AddressOf Close))
                End If
            Next
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub lv1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseDown
        ' A Clicks value of 2 is a double-click, which opens the row the same way Enter does.
        If e.Clicks = 2 Then
            For Each item As ListViewItem In lv1.SelectedItems
                If Not IsValidUrl(item.SubItems(1).Text) Then Exit Sub
                Hide()
                If My.Settings.SelectedTabControl = "Center" Then
                    frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Navigate(item.SubItems(1).Text)
                    BeginInvoke(New MethodInvoker(AddressOf Close))
                Else
                    frmBrowser.getCurrentBrowser(frmMain.tcSide200).Navigate(item.SubItems(1).Text)
                    BeginInvoke(New MethodInvoker(AddressOf Close))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The list is filled with two groups: web results in group 0, then history in group 1. It
    ''' returns True when any row was added. Otherwise it adds one placeholder row, "Search 'query'
    ''' With provider", and returns False.
    ''' </summary>
    Public Function searchItem(ByVal query As String) As Boolean
        lv1.Groups.Clear()
        lv1.Items.Clear()
        lv1.Groups.Add(New ListViewGroup(t7))
        lv1.Groups.Add(New ListViewGroup(t4))

        lv1.Groups.Item(0).Header = t7
        lv1.Groups.Item(1).Header = t4

        Dim result As Boolean
        Dim nameUrl As New Hashtable()
        lv1.BeginUpdate()
        ' Starting from an empty list means a failed search adds no web rows. Only WebException is
        ' caught; other errors from the client propagate to the caller.
        Dim ls As System.Collections.Generic.IList(Of IWebResult) = New List(Of IWebResult)
        ' A search service that cannot be reached leaves the web group empty: "Search ... with".
        Try : ls = New GwebSearchClient().Search(query.ToLower(), 6) : Catch ex As WebException : End Try
        For Each Item As IWebResult In ls
            lv1.Items.Add(Item.Title, 2)
            ' Each pass also appends the URL to rows added earlier. A row's first added sub-item
            ' stays at index 1, so SubItems(1) of every row is still its own URL, which is what
            ' the open and bookmark handlers read.
            For Each lvItem As ListViewItem In lv1.Items
                lvItem.SubItems.Add(Item.Url)
                lvItem.UseItemStyleForSubItems = False
                ' A sub-item's own ForeColor is shown only when UseItemStyleForSubItems is False.
                lvItem.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
            Next
        Next
        ' ls_2 records how many rows came from the web search, so the later loop puts only the
        ' history rows into group 1.
        Dim ls_2 As Integer = lv1.Items.Count
        For i As Integer = 0 To lv1.Items.Count - 1
            lv1.Items(i).Group = lv1.Groups(0)
        Next

        'History
        Dim history As New XmlDocument()
        history.XmlResolver = Nothing
        ' A missing history file is treated as an empty history root.
        If File.Exists(historyXml) Then history.Load(historyXml) Else history.LoadXml("<history/>")
        For Each xmlN As XmlElement In history.DocumentElement.ChildNodes
            If dUserNameXml(xmlN.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                Dim times As Integer
                ' A missing or non-numeric "times" parses to 0 and is skipped, so only entries
                ' with a count from 1 to 99 are kept.
                Integer.TryParse(xmlN.GetAttribute("times"), times)
                If times < 100 AndAlso times > 0 Then
                    Try
                        ' Hashtable.Add throws on a URL that is already present, and the Catch
                        ' then ends the whole history scan. The scan also stops once 50 entries
                        ' are collected.
                        nameUrl.Add(xmlN.GetAttribute("url"), xmlN.GetAttribute("friendlyName"))
                        If nameUrl.Count > 49 Then Exit For
                    Catch
                        Exit For
                    End Try
                End If
            End If
        Next

        ' Hashtable enumeration does not follow insertion order. The loop stops as soon as the
        ' list holds more than 10 rows, web rows included. With 6 web results, 5 history rows are
        ' added (the count reaches 11); with no web results, 11 are added.
        For Each de As DictionaryEntry In nameUrl
            ' showIcon_Int looks up the site icon by URL and may download it the first time a host
            ' is seen.
            lv1.Items.Add(de.Value, showIcon_Int(de.Key))
            For Each lvItem As ListViewItem In lv1.Items
                lvItem.SubItems.Add(de.Key)
                lvItem.UseItemStyleForSubItems = False
                lvItem.SubItems(1).ForeColor = Color.FromArgb(224, 224, 224)
            Next
            If lv1.Items.Count > 10 Then Exit For
        Next

        For i As Integer = ls_2 To lv1.Items.Count - 1
            lv1.Items(i).Group = lv1.Groups(1)
        Next

        lv1.EndUpdate()
        ' The placeholder has no URL sub-item and uses the same image index, 2, as the web
        ' results.
        If lv1.Items.Count = 0 Then
            Dim string1 As String = t9 + query + t10 + " " + provider()
            Dim NewLv As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem()
            NewLv.ImageIndex = 2
            NewLv.Text = string1
            lv1.Items.Add(NewLv)
            lv1.Items(0).Group = lv1.Groups(0)
            result = False
        Else
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' Only the first selected row is used. Its URL opens in the current tab of the chosen tab
    ''' control, and then the form is closed and disposed.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        For Each lvItem As ListViewItem In lv1.SelectedItems
            If Not IsValidUrl(lvItem.SubItems(1).Text) Then Exit Sub
            If My.Settings.SelectedTabControl = "Center" Then
                frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Navigate(lvItem.SubItems(1).Text)
                Me.Close()
                Me.Dispose()
            Else
                frmBrowser.getCurrentBrowser(frmMain.tcSide200).Navigate(lvItem.SubItems(1).Text)
                Me.Close()
                Me.Dispose()
            End If
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' The URL opens in a new tab of the center or side tab control, as the saved setting selects.
    ''' Only the first selected row is used.
    ''' </summary>
    Private Sub OpenNewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenNewTabToolStripMenuItem.Click
        For Each lvItem As ListViewItem In lv1.SelectedItems
            If lvItem.Selected Then
                If Not IsValidUrl(lvItem.SubItems(1).Text) Then Exit Sub
                If My.Settings.SelectedTabControl = "Center" Then
                    frmMain.addNewTabMenuCenter(lvItem.SubItems(1).Text)
                Else
                    frmMain.addNewTabMenuSide(lvItem.SubItems(1).Text)
                End If
                Me.Close()
                Me.Dispose()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The inner loop exits after its first pass, so the bookmark dialog opens once for the row. It
    ''' gets the row URL and the row title (as urlHost) and is placed at the mouse position. This
    ''' form stays hidden while the modal dialog is shown and is closed afterwards.
    ''' </summary>
    Private Sub AddToBookmarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToBookmarksToolStripMenuItem.Click
        For Each lvItem As ListViewItem In lv1.SelectedItems
            If lvItem.Selected Then
                For Each lvSub As ListViewItem.ListViewSubItem In lvItem.SubItems
                    Dim form As New frmAddFavorites
                    form.url = lvItem.SubItems(1).Text
                    form.urlHost = lvItem.SubItems(0).Text
                    form.StartPosition = FormStartPosition.Manual
                    form.Location = New Point(Control.MousePosition)
                    Me.Hide()
                    form.ShowDialog(Me)
                    Me.Close()
                    Me.Dispose()
                    Exit For
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' This works like the bookmark handler, but passes the title as nameSite to the sites-group
    ''' dialog and leaves its position as it is.
    ''' </summary>
    Private Sub AddToGroupsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToGroupsToolStripMenuItem.Click
        For Each lvItem As ListViewItem In lv1.SelectedItems
            If lvItem.Selected Then
                For Each lvSub As ListViewItem.ListViewSubItem In lvItem.SubItems
                    Dim form As New frmAddSitesGroup
                    form.url = lvItem.SubItems(1).Text
                    form.nameSite = lvItem.SubItems(0).Text
                    Me.Hide()
                    form.ShowDialog(Me)
                    Me.Close()
                    Me.Dispose()
                    Exit For
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' A right-click on the engine toolbar opens the menu that holds the three display-style
    ''' choices.
    ''' </summary>
    Private Sub tsLoadHistory_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsLoadhistory.MouseDown
        If e.Button = MouseButtons.Right Then
            cMenuTs.Show(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Per its Handles clause, this runs for the Only Text menu item. The three style handlers each
    ''' check only their own item and save the style that DisplayStyle applies when the form is next
    ''' built.
    ''' </summary>
    Private Sub TextAndImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlyTextToolStripMenuItem.Click
        For i As Integer = 0 To tsLoadhistory.Items.Count - 1
            tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Text
        Next
        Me.OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.OnlyTextToolStripMenuItem.CheckState = CheckState.Checked
        Me.TextAndImageToolStripMenuItem.CheckState = CheckState.Unchecked
        My.Settings.DisplayStyleItem = "Text"
        My.Settings.Save()
    End Sub

    Private Sub OnlyImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlyImageToolStripMenuItem.Click
        For i As Integer = 0 To tsLoadhistory.Items.Count - 1
            tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Image
        Next
        Me.OnlyImageToolStripMenuItem.CheckState = CheckState.Checked
        Me.OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.TextAndImageToolStripMenuItem.CheckState = CheckState.Unchecked
        My.Settings.DisplayStyleItem = "Image"
        My.Settings.Save()
    End Sub

    Private Sub OnlyTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAndImageToolStripMenuItem.Click
        For i As Integer = 0 To tsLoadhistory.Items.Count - 1
            tsLoadhistory.Items(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Next
        Me.OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        Me.TextAndImageToolStripMenuItem.CheckState = CheckState.Checked
        My.Settings.DisplayStyleItem = "ImageAndText"
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' This records the cached icon path for a host in urlIcon.xml. A new file gets an Icons root
    ''' with this single item. In an existing file, every item whose name contains hostName is
    ''' removed and the new item goes first, so first-match lookups find the newest path.
    ''' </summary>
    Private Sub AddUrlIcon(ByVal pathImg As String, ByVal hostName As String)
        Dim xD As New XmlDocument
        Dim icons As XmlElement = xD.CreateElement("Icons")
        Dim item As XmlElement = xD.CreateElement("item")

        If Not System.IO.File.Exists(urlIConXml) Then
            item.SetAttribute("path", pathImg)
            item.SetAttribute("name", hostName)
            item.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xD.AppendChild(icons)
            icons.AppendChild(item)
        Else
            xD.XmlResolver = Nothing
            xD.Load(urlIConXml)
            ' ToList takes a snapshot of the children, so removing nodes while looping over the
            ' live ChildNodes list does not skip any of them.
            For Each item1 As XmlElement In xD.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                If item1.GetAttribute("name").Contains(hostName) Then xD.DocumentElement.RemoveChild(item1)
            Next
            item.SetAttribute("path", pathImg)
            item.SetAttribute("name", hostName)
            item.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xD.DocumentElement.InsertBefore(item, xD.DocumentElement.FirstChild)
        End If
        xD.Save(urlIConXml)
    End Sub

    ''' <summary>
    ''' A URL that fails IsValidUrl, or any exception while reading the picture, gives the blank
    ''' resource image instead.
    ''' </summary>
    Private Function GetWebImage(ByVal ImageURL As String) As Image
        If Not IsValidUrl(ImageURL) Then
            Return My.Resources.empty
        Else
            Dim webImgUrl As String = Trim(ImageURL)
            Try
                Return readPicture(WebRequest.Create(webImgUrl))
            Catch ex As Exception
                Return My.Resources.empty
            End Try
        End If
    End Function

    ''' <summary>
    ''' sWord is used as the GetFiles search pattern in the Icons folder. A missing folder or any
    ''' other error gives False.
    ''' </summary>
    Private Function DirSearch(ByVal sWord As String) As Boolean
        Dim directoryFiles As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Icons"
        Try
            For Each sFile As String In System.IO.Directory.GetFiles(directoryFiles, sWord)
                If sFile.Contains(sWord) Then
                    Return True
                End If
            Next
        Catch err As Exception
            Return False
        End Try
        Return False
    End Function

    Private Function favicon(ByVal urlIcon As String, ByVal file As String) As Image 'Descargar imagenes de la web
        Dim uri As New Uri(urlIcon)
        Dim red As Drawing.Image = Nothing
        Dim dir As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Icons"
        Dim favic As String = "http://" + uri.Host + "/favicon.ico"
        red = GetWebImage(favic)

        Try
            If Not IO.Directory.Exists(dir) Then
                IO.Directory.CreateDirectory(dir)
            End If

            If Not DirSearch(file) Then
                If red IsNot Nothing Then red.Save(osPath(dir + "\" + file))
                AddUrlIcon(dir + "\" + file, favic)
            End If
        Catch ex As Exception
            Return My.Resources.empty
        End Try
        Return red
    End Function

    Public Function faviconIndex(ByVal url As String) As Integer
        Dim uri As New Uri(url)
        If Not imgListLv.Images.ContainsKey(uri.Host) Then
            imgListLv.Images.Add(uri.Host, favicon(url, uri.Host + ".jpg"))
        End If
        Return imgListLv.Images.IndexOfKey(uri.Host)
    End Function

    ''' <summary>
    ''' This uses the same host key and download as faviconIndex, but returns the image instead of
    ''' its index.
    ''' </summary>
    Public Function getFavicon(ByVal key As String) As Image
        Dim uri As New Uri(key)
        If Not imgListLv.Images.ContainsKey(uri.Host.ToString) Then
            imgListLv.Images.Add(uri.Host, favicon(key, uri.Host + ".jpg"))
        End If
        Return imgListLv.Images.Item(uri.Host)
    End Function

    ''' <summary>
    ''' Despite its name, hostName is a full URL, and its host is matched as a substring against the
    ''' name attribute of each urlIcon.xml item. The Finally block runs even on a successful Return,
    ''' but faviconIndex then finds the key already present and only returns an index. When the
    ''' cached file cannot be loaded, the Catch ignores the error, the Finally downloads the icon,
    ''' and the scan moves on to the next match.
    ''' </summary>
    Private Function showIcon_Int(ByVal hostName As String) As Integer
        If Not System.IO.File.Exists(urlIConXml) Then
            Return faviconIndex(hostName)
        Else
            Dim uri As New Uri(hostName)
            Dim xD As New XmlDocument
            xD.XmlResolver = Nothing
            xD.Load(urlIConXml)
            For Each item As XmlElement In xD.DocumentElement.ChildNodes
                If item.GetAttribute("name").Contains(uri.Host) Then
                    Try
                        If Not imgListLv.Images.ContainsKey(uri.Host) Then imgListLv.Images.Add(uri.Host, Image.FromFile(osPath(item.GetAttribute("path"))))
                        Return imgListLv.Images.IndexOfKey(uri.Host)
                    Catch
                        'No hacer nada
                    Finally
                        Call faviconIndex(hostName)
                    End Try
                End If
            Next
            ' If no entry matches the host, the icon is downloaded (or taken from the list)
            ' through faviconIndex.
            Return faviconIndex(hostName)
        End If
    End Function

End Class
