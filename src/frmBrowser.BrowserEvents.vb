Imports Gecko
Imports FastColoredTextBoxNS
Imports Bellanex.FavoriteSiteClass
Imports System.Linq
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading.Tasks
Imports System.Net
Imports System.Xml

Partial Public Class frmBrowser
    Inherits Form

    ' get favicon and add it to the Imgagelist
    Public Function faviconIndex(ByVal url As String) As Integer
        Dim host = New Uri(url)
        ' Only the first request for a host adds an image to imgList16. favicon receives the full
        ' URL and the host plus ".jpg" as its second argument. Later calls for the same host reuse
        ' the stored image.
        If imgList16.Images.ContainsKey(host.Host) = False Then
            imgList16.Images.Add(host.Host, favicon(url, host.Host + ".jpg"))
        End If
        ' IndexOfKey gives the position of the image that was just added or was already there,
        ' which tab pages then use as their ImageIndex.
        Return imgList16.Images.IndexOfKey(host.Host)
    End Function

    ' get favicon icons 
    Public Function getFavicon(ByVal key As String) As System.Drawing.Image
        ' This runs the same lookup as faviconIndex and fills the same imgList16 entry, but it
        ' returns the Image itself instead of its index.
        Dim host = New Uri(key)

        If imgList16.Images.ContainsKey(host.Host.ToString) = False Then
            imgList16.Images.Add(host.Host, favicon(key, host.Host + ".jpg"))
        End If
        Return imgList16.Images.Item(host.Host)
    End Function

    'Add Url and Icons
    Private Sub AddUrlIcon(ByVal pathImg As String, ByVal hostName As String)
        ' A fresh document and an Icons root are built up front, but they are only used when the
        ' icon file does not exist yet.
        Dim xmlDoc As New XmlDocument
        Dim rootNode As XmlElement = xmlDoc.CreateElement("Icons")
        Dim nodeItem As XmlElement = xmlDoc.CreateElement("item")

        ' The first save creates the file, with this item as the root's only child.
        If IO.File.Exists(urlIConXml) = False Then
            nodeItem.SetAttribute("path", pathImg)
            nodeItem.SetAttribute("name", hostName)
            ' The current user is stored through eUserNameXml, so each entry records which user
            ' added it.
            nodeItem.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xmlDoc.AppendChild(rootNode)
            rootNode.AppendChild(nodeItem)

        Else
            ' When the file exists, it is loaded and its own root is used, so rootNode is left out
            ' of the saved file.
            xmlDoc.Load(urlIConXml)

            For Each el As XmlElement In xmlDoc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                If el.GetAttribute("name").Contains(hostName) Then
                    xmlDoc.DocumentElement.RemoveChild(el)
                End If
            Next
            nodeItem.SetAttribute("path", pathImg)
            nodeItem.SetAttribute("name", hostName)
            nodeItem.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            ' The new item goes in front of the others, so the file lists hosts newest first.
            xmlDoc.DocumentElement.InsertBefore(nodeItem, xmlDoc.DocumentElement.FirstChild)
        End If
        ' Each call rewrites the whole file.
        xmlDoc.Save(urlIConXml)
    End Sub
    Private Sub stWatch()
        ' The stopwatch is reset before it starts, so each navigation is timed from zero.
        ' GeckoWb_Navigating starts it, and spWatch reads it in GeckoWb_DocumentCompleted.
        nWatch.Reset()
        nWatch.Start()
    End Sub

    Private Sub spWatch()
        nWatch.Stop()
        Dim ts As TimeSpan = nWatch.Elapsed
        ' As an example, 3.456 s elapsed gives Floor(TotalSeconds) = 3 and Milliseconds / 10 =
        ' 45.6. The "00" format rounds that to "46", so the text is "<tm1>: 3.46s".
        Dim elapsedTime As String = [String].Format("{0}: {1:00}.{2:00}s", tm1, Math.Floor(ts.TotalSeconds), ts.Milliseconds / 10)
        ' Only the latest load time is kept; the next completed load overwrites it.
        timeload = elapsedTime
    End Sub
    Friend Function getSize(ByVal Url As String) As String
        Try
            Dim request As Net.HttpWebRequest = WebRequest.Create(Url)
            ' This issues a separate request for the URL and reads only its ContentLength. For
            ' example, 20480 bytes gives 20 and "20", while 1536 bytes gives 1.5 and "1.5".
            Dim siz = (DirectCast(request.GetResponse(), HttpWebResponse).ContentLength / 1024).ToString("###.##")
            request.Abort()
            getSize = tm2 & ": " & siz & " KB"
        Catch ex As Exception
            ' Any failure, whether from the network, a non-HTTP scheme or a cast, reports "0 KB"
            ' instead of throwing into DocumentCompleted.
            getSize = tm2 & ": " & "0 KB"
        End Try
    End Function
    Private Sub tmLoading_Tick(sender As Object, e As EventArgs) Handles tmLoading.Tick
        Try
            ' The Static counter keeps its value between ticks. It cycles image indices 10, 11,
            ' 12, 13 and then back to 10 to animate the tab icon while a page loads. Navigating
            ' starts the timer and Navigated stops it.
            Static ltick As Integer = 10
            ' The tab control's ImageList is set to frmMain.imgList on each tick, so indices 10 to
            ' 13 refer to that list.
            frmMain.tcCenter200.ImageList = frmMain.imgList
            NewTab.ImageIndex = ltick
            ltick += 1
            If ltick >= 14 Then ltick = 10
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This wires one browser's events to this form and should run once per GeckoWebBrowser,
    ''' because calling it again would run every handler twice.
    ''' </summary>
    Friend Sub all_handler(ByVal _nWb As GeckoWebBrowser)
        AddHandler _nWb.DocumentCompleted, AddressOf GeckoWb_DocumentCompleted
        AddHandler _nWb.CanGoForwardChanged, AddressOf GeckoWb_CanGoFwd
        AddHandler _nWb.CanGoBackChanged, AddressOf GeckoWb_CanGoBack
        AddHandler _nWb.DocumentTitleChanged, AddressOf GeckoWb_DocumentTitleChanged
        AddHandler _nWb.StatusTextChanged, AddressOf GeckoWb_StatusTextChanged
        AddHandler _nWb.CreateWindow, AddressOf GeckoWb_NewWindow
        AddHandler _nWb.CreateWindow2, AddressOf GeckoWb_NewWindow2
        AddHandler _nWb.Navigating, AddressOf GeckoWb_Navigating
        AddHandler _nWb.SecurityStateChanged, AddressOf GeckoWb_EncryptionLevelChanged
        AddHandler _nWb.Navigated, AddressOf GeckoWb_Navigated
        AddHandler _nWb.DomContextMenu, AddressOf GeckoWb_ContextMenu
        AddHandler _nWb.NSSError, AddressOf gwBrowser_NSSError
        ' LauncherDialog.Download is a shared event, so every form that calls this subscribes to
        ' it. geckoDetect_download filters by sender to handle only this form's browser.
        AddHandler LauncherDialog.Download, AddressOf geckoDetect_download
        ' The shared event lets the tab go when its browser is disposed (the tab is closed).
        AddHandler _nWb.Disposed, Sub() RemoveHandler LauncherDialog.Download, AddressOf geckoDetect_download
        ' The scroll and key handlers below drive showScroll and hideScroll.
        AddHandler _nWb.DomClick, AddressOf GeckoWb_MouseDown
        AddHandler _nWb.DomMouseOver, AddressOf GekoWB_MouseOver
        AddHandler _nWb.DomMouseScroll, AddressOf gwBrowser_MouseScroll
        AddHandler _nWb.DomKeyDown, AddressOf gwBrowser_KeyDown
    End Sub

    Private Sub hideControl()
        ' The favourites bar and top panel are hidden only while the browser is not busy, so they
        ' stay visible during a load.
        If g1.IsBusy = False Then
            msBarFav.Visible = False
            pnTop.Visible = False
        End If
    End Sub

    Private Sub hideScroll()

        ' The settings file is reloaded from disk on every scroll or key event. Child 13's first
        ' attribute is the flag for auto-hiding the bars. If the root has fewer than 14 children,
        ' ChildNodes(13) is Nothing and the access throws, because there is no Catch here.
        If IO.File.Exists(settingsXml) Then
            settings.Load(settingsXml)
            If CBool(settings.DocumentElement.ChildNodes(13).Attributes(0).Value) Then
                ' The bars hide only after showControl has set scrollOnce to True.
                If My.Settings.scrollOnce Then
                    ' RunSynchronously runs hideControl inline on the calling UI thread, which
                    ' owns the controls. The task has therefore finished by the time Wait(100) is
                    ' reached.
                    Dim withSyncAction As New Task(AddressOf hideControl)
                    With withSyncAction
                        .RunSynchronously()
                        .Wait(100)
                        If .IsCompleted Or .IsCanceled Then
                            .Dispose()
                            MyGCCollect.collectMe(withSyncAction)
                        End If
                    End With
                End If
            End If
        End If

    End Sub

    Private Sub showControl()
        If g1.IsBusy = False Then
            ' The favourites bar gets back its saved visibility from child 2's first attribute,
            ' which is converted from String to Boolean. This relies on showScroll having just
            ' loaded settings.
            msBarFav.Visible = settings.DocumentElement.ChildNodes(2).Attributes(0).Value
            pnTop.Visible = True
            ' Setting scrollOnce to True allows the next downward scroll to hide the bars again.
            My.Settings.scrollOnce = True
        End If
    End Sub
    Private Sub showScroll()

        If IO.File.Exists(settingsXml) Then
            settings.Load(settingsXml)
            ' This uses the same auto-hide flag as hideScroll, but showing the bars needs no
            ' scrollOnce check.
            If CBool(settings.DocumentElement.ChildNodes(13).Attributes(0).Value) Then
                Dim withSyncAction As New Task(AddressOf showControl)
                With withSyncAction
                    .RunSynchronously()
                    .Wait(100)
                    If .IsCompleted Or .IsCanceled Then
                        .Dispose()
                        MyGCCollect.collectMe(withSyncAction)
                    End If
                End With
            End If
        End If
    End Sub
    Private Sub gwBrowser_KeyDown(ByVal sender As Object, ByVal e As DomKeyEventArgs)
        ' Page Up shows the bars and Page Down hides them, matching the wheel handling below.
        If e.KeyCode = KeyCodes.DOM_VK_PAGE_UP Then
            showScroll()
        ElseIf e.KeyCode = KeyCodes.DOM_VK_PAGE_DOWN Then
            hideScroll()
        End If
    End Sub
    Private Sub gwBrowser_MouseScroll(ByVal sender As Object, ByVal e As DomMouseEventArgs)
        ' A positive Detail means scrolling down toward the end of the page, which hides the bars.
        ' Zero or a negative value shows them.
        If e.Detail > 0 Then
            hideScroll()
        Else
            showScroll()
        End If
    End Sub
    Private Sub gwBrowser_NSSError(ByVal sender As Object, ByVal e As Events.GeckoNSSErrorEventArgs)
        For Each item In My.Settings.listOfCertificates()
            If e.Uri.AbsoluteUri.Equals(item) Then
                ' RememberRecentBadCert records an override for the certificate that just failed,
                ' so the repeat navigation loads. Setting Handled stops Gecko's own error
                ' handling.
                CertOverrideService.RememberRecentBadCert(e.Uri)
                g1.Navigate(item)
                e.Handled = True
                Return
            End If
        Next
        ' Only errors whose message contains "certificate" reach the prompt. Other NSS errors are
        ' left unhandled for Gecko.
        If e.Message.Contains("certificate") Then
            ' If the user does not answer Yes, the method returns without setting Handled, so
            ' Gecko deals with the error itself.
            If MsgBox(e.Uri.Host & ": " & e.Message & vbCrLf & "Continue anyway?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) <> MsgBoxResult.Yes Then
                Return
            End If
            ' The URL is saved before navigating, so the next error for the same address takes the
            ' silent path above.
            My.Settings.listOfCertificates.Add(e.Uri.AbsoluteUri)
            CertOverrideService.RememberRecentBadCert(e.Uri)
            g1.Navigate(e.Uri.AbsoluteUri)
            e.Handled = True
        End If
    End Sub
    Private Sub geckoDetect_download(ByVal sender As Object, ByVal e As LauncherDialogEvent)
        ' LauncherDialog.Download is shared by every tab: each tab takes only its own browser's.
        If sender IsNot g1 Then Return
        ' The shared fields on frmNdownload are cleared first, so a skipped download leaves no
        ' values from a previous one.
        frmNdownload.titleVideo = String.Empty
        frmNdownload.SourceURL = String.Empty
        Dim aliveVd As Boolean = False
        ' For about:blank or an empty URL, the method returns without cancelling, so Gecko goes on
        ' with its own handling.
        If Not (e.Url.Equals("about:blank") Or e.Url.Equals(String.Empty)) Then
            If Not aliveVd Then
                ' The URL, suggested file name and page host are passed to frmNdownload.
                ' ShowDialog blocks until that form closes, and afterwards the launcher event is
                ' cancelled.
                aliveVd = True : frmNdownload.SourceURL = e.Url
                frmNdownload.titleVideo = e.Filename
                frmNdownload.HostName = g1.Url.Host
                frmNdownload.ShowDialog()
            Else
                e.Cancel()
            End If : e.Cancel()

        Else
            Return
        End If
    End Sub
    ' traduce la pagina de Inicio 
    Private Sub translateHomePage(ByVal _webBrowser As GeckoWebBrowser)
        ' Texts on the built-in home and blocked pages are replaced by element id. Only "es-AR"
        ' and "fr-FR" are handled, so any other culture leaves the page as it is. An id that is
        ' absent from the current page returns Nothing and is skipped. InnerHtml is set, so the
        ' strings are inserted as markup.
        Select Case My.Settings.CurrentCulture
            Case "es-AR"
                Dim fav = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("fav47") 'favoritos
                Dim _about = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("about33")
                Dim _homePage = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("homePage15")
                Dim _documentTitle = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("DocumentTitle29") 'blocked site
                Dim _titleHome = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("title12")
                Dim _messageBlock = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("Desc55")
                Dim _showConfig = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("showSetting33")
                Dim tryToSearch = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("trySearch21")
                If fav IsNot Nothing Then DirectCast(fav, GeckoHtmlElement).InnerHtml = "Favoritos"
                If _about IsNot Nothing Then DirectCast(_about, GeckoHtmlElement).InnerHtml = "Acerca de"
                If _homePage IsNot Nothing Then DirectCast(_homePage, GeckoHtmlElement).InnerHtml = "Página de Inicio"
                If _documentTitle IsNot Nothing Then DirectCast(_documentTitle, GeckoHtmlElement).InnerHtml = "Sitio bloqueado"
                If _titleHome IsNot Nothing Then DirectCast(_titleHome, GeckoHtmlElement).InnerHtml = "Este sitio ha sido bloqueado"
                If _messageBlock IsNot Nothing Then DirectCast(_messageBlock, GeckoHtmlElement).InnerHtml = "Para ver este sitio por favor borrarlo de la lista de sitios bloqueados"
                If _showConfig IsNot Nothing Then DirectCast(_showConfig, GeckoHtmlElement).InnerHtml = "Mostrar configuraciones"
                If tryToSearch IsNot Nothing Then DirectCast(tryToSearch, GeckoHtmlElement).InnerHtml = "Intenta buscar con"
            ' This case uses the same eight ids as es-AR with French texts. Another language would
            ' need another Case that fills the same ids.
            Case "fr-FR"
                Dim fav = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("fav47") 'favoritos
                Dim _about = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("about33")
                Dim _homePage = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("homePage15")
                Dim _documentTitle = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("DocumentTitle29") 'blocked site
                Dim _titleHome = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("title12")
                Dim _messageBlock = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("Desc55")
                Dim _showConfig = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("showSetting33")
                Dim tryToSearch = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("trySearch21")
                If fav IsNot Nothing Then DirectCast(fav, GeckoHtmlElement).InnerHtml = "Favoris"
                If _about IsNot Nothing Then DirectCast(_about, GeckoHtmlElement).InnerHtml = "A propos de"
                If _homePage IsNot Nothing Then DirectCast(_homePage, GeckoHtmlElement).InnerHtml = "Page d'Accueil"
                If _documentTitle IsNot Nothing Then DirectCast(_documentTitle, GeckoHtmlElement).InnerHtml = "Site bloqué"
                If _titleHome IsNot Nothing Then DirectCast(_titleHome, GeckoHtmlElement).InnerHtml = "Ce site a été bloqué"
                If _messageBlock IsNot Nothing Then DirectCast(_messageBlock, GeckoHtmlElement).InnerHtml = "Pour aller à ce site, svp supprimez-le de la liste de sites bloqués"
                If _showConfig IsNot Nothing Then DirectCast(_showConfig, GeckoHtmlElement).InnerHtml = "Affichez configurations"
                If tryToSearch IsNot Nothing Then DirectCast(tryToSearch, GeckoHtmlElement).InnerHtml = "Essayez de chercher avec"


        End Select
    End Sub
    ''' <summary>
    ''' This runs when a page finishes loading. It stops timing, measures the size and resets the
    ''' loading controls. It then handles the page either as the home page, returning early, or as
    ''' an ordinary page.
    ''' </summary>
    Public Sub GeckoWb_DocumentCompleted(ByVal sender As Object, ByVal e As Events.GeckoDocumentCompletedEventArgs)
        ' spWatch must run before getSize, because getSize blocks on its own HTTP request.
        ' Reversing them would add that request to the measured load time.
        spWatch()
        contentLoad = getSize(g1.Url.ToString)
        frmTurboWindow.Enabled = True
        pbCenter.Value = 100
        If frmOnlineSearch.Visible Then
            frmOnlineSearch.Close()
        End If
        txtUrl.BackColor = Color.White
        btnStop.Visible = False
        btnRefresh.Visible = True
        ' muestra la pagina de inicio cuando se carga la misma
        ' cambia la imagen y el texto cuando carga la paginad 
        If DirectCast(g1.Document, GeckoDomDocument).GetElementById("fav47") IsNot Nothing Then
            ' The home page is recognised by the "fav47" element, the same id that
            ' translateHomePage fills.
            translateHomePage(g1)
            ' The home icon is added to frmMain.imgList only once, under the key "BELLANEX 4", and
            ' is reused after that.
            If frmMain.imgList.Images.ContainsKey("BELLANEX 4") = False Then
                frmMain.imgList.Images.Add("BELLANEX 4", My.Resources.iHomePage)
            End If
            frmMain.tcCenter200.SelectedTab.ImageIndex = frmMain.imgList.Images.IndexOfKey("BELLANEX 4")
            frmMain.tcCenter200.SelectedTab.Text = "BELLANEX 4"
            frmMain.tcCenter200.SelectedTab.ToolTipText = t20
            txtUrl.Text = t20
            ' Both thumbnail dimensions passed here are 5.12 * 50 = 256.
            Dim fvW As New cPic(g1.Url.ToString, g1.Width, g1.Height, 5.12 * 50, 5.12 * 50)
            fvW._DocumentCompleted(g1)
            ' Returning here skips the YouTube check and the tab-title update below, so the home
            ' tab keeps its fixed text.
            Return

        End If
        Dim page_url As String = g1.Url.ToString
        If page_url.ToLower.Contains("www.youtube.com/watch?v=") Then

            ' j counts handled watch pages and gUrl holds the last one. When DocumentCompleted
            ' repeats for the same watch URL, the method returns early. That return also skips
            ' hiding pbCenter and updating the tab title below.
            If j > 0 Then
                ' To solve repeatedly call
                If gUrl.Equals(page_url) Then
                    Return
                End If
            End If
            j += 1 : gUrl = page_url
            youtubeUrl = page_url
            ' The downloader button stays highlighted for 10000 ms, or 10 s, until tmS_Tick clears
            ' it.
            tmS.Interval = 10000
            tmS.Start()
            btnYoutubeDownloader.BackColor = SystemColors.Info
            btnYoutubeDownloader.Text = "!"

        End If

        pbCenter.Visible = False
        Dim fv As New cPic(g1.Url.ToString, g1.Width, g1.Height, 5.12 * 50, 5.12 * 50)
        fv._DocumentCompleted(g1)
        ' The tab label is the document title shortened by documetLength.
        NewTab.Text = documetLength(g1.DocumentTitle)
    End Sub

    Private Sub getLinks(ByVal wb As GeckoWebBrowser)
        ' An onlineAds instance is created for each link in the document and given the browser and
        ' the link's href.
        For Each link As GeckoHtmlElement In wb.Document.Links
            Dim instance As New onlineAds
            instance.Main(wb, link.GetAttribute("href"))
        Next
    End Sub

    Private Sub tmS_Tick(sender As Object, e As EventArgs) Handles tmS.Tick
        ' The timer stops itself first, so the highlight is cleared exactly once per start.
        tmS.Stop() : btnYoutubeDownloader.BackColor = System.Drawing.Color.Transparent : btnYoutubeDownloader.Text = String.Empty
    End Sub
    Private Function documetLength(ByVal url As String) As String
        ' The Static tmLen keeps its value across calls, and callers pass the document title, not
        ' a URL. For example, a 25-character title becomes its first 18 characters plus "...",
        ' which is 21 characters. "Example" plus 21 spaces is 28 characters, so its first 21 are
        ' used. An empty title gives 21 spaces.
        Static tmLen As Integer = 18
        ' Padding with 21 spaces makes any title of 18 characters or fewer come out as a
        ' 21-character label, the same length as a shortened one.
        Dim done As String = url + "                     "
        If url.Length > tmLen Then
            documetLength = url.Substring(0, 18) + "..."
        ElseIf done.Length > tmLen Then
            documetLength = done.Substring(0, Math.Min(21, done.Length))
        Else
            If url.Length = 0 Then
                If url.Length > 18 Then
                    documetLength = url.Substring(0, 18) + "..."
                Else
                    documetLength = url
                End If
            Else
                documetLength = String.Empty
            End If
        End If
    End Function

    Private Sub urlLength(ByVal wb As GeckoWebBrowser, ByVal tp As TabPage)
        Static tmLen As Integer = 18
        ' This uses the same shortening as documetLength, but it writes straight into the given
        ' tab page's text.
        Dim done As String = wb.DocumentTitle + "                     "
        If wb.DocumentTitle.Length > tmLen Then
            tp.Text = wb.DocumentTitle.Substring(0, 18) + "..."
        ElseIf done.Length > tmLen Then
            tp.Text = done.Substring(0, Math.Min(21, done.Length))
        End If
        If wb.DocumentTitle.Length = 0 Then
            If wb.Url.ToString.Length > 18 Then
                tp.Text = wb.Url.ToString.Substring(0, 18) + "..."
            Else
                tp.Text = wb.Url.ToString
            End If
        End If
    End Sub
    Private Function parseHost(ByVal host As String) As String
        If host.StartsWith("www.") Then
            Return host.Remove(0, 4)
        Else
            Return host
        End If
    End Function
    Public Sub GeckoWb_DocumentTitleChanged(ByVal sender As Object, ByVal e As EventArgs)
        txtUrl.Text = g1.DocumentTitle
        btnSecurity.Text = parseHost(g1.Url.Host)
        Cursor = Cursors.Default
    End Sub
    Public Sub GeckoWb_StatusTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Non-empty status text, such as a hovered link address, is shown in frmMain's floating
        ' lsShow. Empty text hides it.
        If Not g1.StatusText = String.Empty Then
            If getCurrentBrowser(frmMain.tcCenter200) IsNot Nothing Then
                frmMain.lsShow.AutoSize = False
                ' The label is half this form's width and 20 px high.
                frmMain.lsShow.Size = New Size(CInt(Me.Width / 2), 20)
                ' The label is moved only when frmMain is borderless. It goes 62 px above
                ' frmMain's bottom edge with tabs at the bottom, and 30 px above with tabs at the
                ' top. Otherwise it keeps its previous location.
                If frmMain.tcCenter200.Alignment = TabAlignment.Bottom Then
                    If frmMain.FormBorderStyle = FormBorderStyle.None Then
                        frmMain.lsShow.Location = New Point(4, frmMain.Height - 62)
                    End If
                ElseIf frmMain.tcCenter200.Alignment = TabAlignment.Top Then
                    If frmMain.FormBorderStyle = FormBorderStyle.None Then
                        frmMain.lsShow.Location = New Point(4, frmMain.Height - 30)
                    End If
                End If
                frmMain.lsShow.lblmsg.Text = g1.StatusText
                frmMain.lsShow.Visible = True
                frmMain.lsShow.Refresh()
                Return
            Else
                frmMain.lsShow.Visible = False
                frmMain.lsShow.Refresh()
                Return
            End If
        Else
            frmMain.lsShow.Visible = False
            frmMain.lsShow.Refresh()
        End If


    End Sub

    Public Sub GeckoWb_Loading(ByVal sender As Object, ByVal e As GeckoProgressEventArgs)
    End Sub
    Public Sub GeckoWb_EncryptionLevelChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The result follows g1's state, not the sender's. Secure and any unlisted state show the
        ' lock image, while Broken and Insecure show the open lock.
        With g1.SecurityState
            Select Case g1.SecurityState
                Case GeckoSecurityState.Secure
                    btnSecurity.Image = My.Resources.Lock__1_
                Case GeckoSecurityState.Broken
                    btnSecurity.Image = My.Resources.Unlocked
                Case GeckoSecurityState.Insecure
                    btnSecurity.Image = My.Resources.Unlocked
                Case Else
                    btnSecurity.Image = My.Resources.Lock__1_
            End Select
        End With

    End Sub
    Private Sub GeckoWb_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)
    End Sub


    Private Sub loadWebBrowser(ByVal url As String)
        ' The pop-up address opens in its own frmLoadPopUp window, using this page's icon and the
        ' URL as the window title. The url field is set before translation runs, and navigation
        ' starts before Show.
        Dim formAdd As New frmLoadPopUp With {.Icon = getIcon(g1), .Text = url}
        formAdd.url = url : formAdd.translation()
        formAdd.g1.Navigate(url) : formAdd.Show()
    End Sub


    Private Sub GeckoWb_NewWindow2(ByVal sender As Object, ByVal e As GeckoCreateWindow2EventArgs)
        ' hostName is the host of the page that opened the pop-up, not of the pop-up itself.
        Dim hostName = g1.Url.Host
        ' For a valid URL, every path sets Cancel to True, so Gecko never creates its own window.
        ' If the child 12 flag is False, every pop-up opens. Otherwise only openers listed in
        ' popUpSiteCol get theirs opened. popUpTab decides between opening a new tab and a
        ' separate window.
        If IsValidUrl(e.Uri) Then
            If Not CBool(settings.DocumentElement.ChildNodes(12).Attributes(0).Value) Then
                If My.Settings.popUpTab Then
                    ' abre el popUp en una nueva pesataña
                    frmMain.addNewTabMenuCenter(e.Uri)
                    e.Cancel = True : Return
                End If
                ' abre el popUp en un formulario nuevo 
                loadWebBrowser(e.Uri)
                e.Cancel = True : Return
            End If
            For Each item In My.Settings.popUpSiteCol
                If item.Contains(hostName) Then
                    If My.Settings.popUpTab Then
                        frmMain.addNewTabMenuCenter(e.Uri)
                        e.Cancel = True : Return
                    End If
                    loadWebBrowser(e.Uri)
                    e.Cancel = True : Return
                End If
            Next
            ' For a blocked pop-up, the button shows the count as it was before this pop-up, and
            ' then the count goes up. Only the latest blocked URL and its host are kept, each
            ' overwriting the previous values.
            btnPopUp.Visible = True
            btnPopUp.Text = countPopUp
            countPopUp += 1
            My.Settings.popUpOnce = e.Uri
            My.Settings.popUpSiteName = hostName
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Public Sub GeckoWb_Navigating(ByVal sender As Object, ByVal e As Events.GeckoNavigatingEventArgs)
        Try
            ' Navigating starts the load timer, sets the progress bar to 35 and starts the tab
            ' icon animation. It then checks the address against the blocked-site list.
            stWatch()
            pnTop.Visible = True
            frmTurboWindow.Enabled = False
            pbCenter.Value = 35
            pbCenter.Visible = True
            tmLoading.Start()
            NewTab.Text = frmMain.t22
            txtUrl.Text = NewTab.Text
            If frmOnlineSearch.Visible Then
                frmOnlineSearch.Close()
            End If
            For Each BlockUrl In My.Settings.BlockedSites
                If e.Uri.AbsoluteUri.Contains(BlockUrl) Then
                    pbCenter.Visible = False
                    e.Cancel = True
                    g1.Navigate("file://" + Path.Combine(Environment.CurrentDirectory, My.Resources.Blocked))
                    translateHomePage(g1) : Return
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub GeckoWb_Navigated(ByVal sender As Object, ByVal e As GeckoNavigatedEventArgs)
        Try
            ' Navigated shows the title, sets the site icon, raises the progress bar to 75 and
            ' swaps Refresh for Stop. It also stops the loading animation before recording
            ' history.
            NewTab.Text = documetLength(g1.DocumentTitle)
            txtUrl.Text = g1.DocumentTitle
            NewTab.ImageIndex = sharedIconIndex()
            frmMain.tcCenter200.ShowToolTips = True
            NewTab.ToolTipText = g1.Url.ToString
            ' The main window caption becomes "<title> - <application title>".
            frmMain.Text = g1.DocumentTitle + " - " + My.Application.Info.Title
            pbCenter.Value = 75
            btnStop.Visible = True
            btnRefresh.Visible = False
            tmLoading.Stop()
            ' capturing History Sites
            If My.Settings.CurrentUser = "sys" Then
                settings.Load(settingsXml)
                Dim SuppressAddrs As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
                If Not g1.Url.ToString.Contains(SuppressAddrs) Then
                    addHistory(g1.DocumentTitle, g1.Url.ToString, Date.Now)
                End If
            Else
                settings.Load(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
                Dim SuppressSites As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
                If Not g1.Url.Host.Contains(SuppressSites) Then
                    addHistory(g1.DocumentTitle, g1.Url.ToString, Date.Now)
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub
    Public Sub GeckoWb_ContextMenu(ByVal sender As Object, ByVal e As DomMouseEventArgs)
        ' Gecko's own context menu is suppressed for every event that reaches this handler,
        ' including non-right clicks.
        e.Handled = True
        If e.Button = GeckoMouseButton.Right Then
            If sender IsNot Nothing Then
                ' When CopySelection returns True, the text-selection menu cms is shown. Otherwise
                ' the status text, which holds the hovered link, decides between the image, link
                ' and no-link menus.
                If g1.CopySelection() Then
                    Me.ContextMenuStrip = cms
                    ' The menu opens at the click's client coordinates relative to the sender.
                    ' DirectCast throws if the sender is not a Control.
                    Me.ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
                Else
                    Dim url As String = g1.StatusText
                    If parseLinkAlive(url) Then
                        If parseImageStatus(url, g1) Then
                            Me.ContextMenuStrip = menuImagesCenter
                            Me.ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
                        Else
                            Me.ContextMenuStrip = menuLinksCenter
                            Me.ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
                        End If
                    Else
                        Me.ContextMenuStrip = menNoLinksCenter
                        Me.ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GeckoWb_CanGoFwd(ByVal sender As Object, ByVal e As EventArgs)
        ' The Forward button follows the browser's history flag each time it changes, and the Back
        ' button below does the same.
        btnFoward.Enabled = g1.CanGoForward
    End Sub

    Private Sub GeckoWb_CanGoBack(ByVal sender As Object, ByVal e As EventArgs)
        btnBack.Enabled = g1.CanGoBack
    End Sub
End Class
