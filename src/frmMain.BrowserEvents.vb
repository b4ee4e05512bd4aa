' Handles the events raised by the Gecko browser controls on the main form and keeps the form's
' tabs, progress bar, toolbar buttons, status overlay and encryption indicator in step with the
' current page. A normal page load runs through three handlers: GeckoWb_NavigatingExtended sets
' the bar to 55, GeckoWb_Navigated sets it to 75, and GeckoWb_DocumentCompleted sets it to 100 and
' stops the tab icon animation started by tmLoading. Several handlers reload the shared settings
' XmlDocument from disk and read the first attribute of a child node picked by index. Saved
' certificate URLs, allowed popup sites and blocked sites are kept in My.Settings string
' collections. handlerSide connects the matching side-panel handlers to a browser.
Imports Gecko
Imports Gecko.Events
Imports System.ServiceModel
Imports Google.API.Search

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads settingsXml on each call and runs showControl only when the file exists and the
    ''' first attribute of child node HTTOPLEFT converts to True; a value that does not convert to
    ''' Boolean raises InvalidCastException.
    ''' </summary>
    Private Sub showScroll()
        If IO.File.Exists(settingsXml) Then
            settings.Load(settingsXml)
            If settings.DocumentElement.ChildNodes(HTTOPLEFT).Attributes(0).Value Then
                ' RunSynchronously runs showControl on the calling thread, so the task has already
                ' ended when the status check below runs.
                Dim t = New Task(AddressOf showControl)
                t.RunSynchronously()
                t.Wait(100)
                If t.IsCompleted Or t.IsCanceled Then
                    t.Dispose()
                    MyGCCollect.collectMe(t)
                End If
            End If
        End If
    End Sub

#Region "gwbSide Events"
    Private Sub gwBrowser_KeyDown(sender As Object, e As Gecko.DomKeyEventArgs)
        ' DOM key codes 33 and 34 are Page Up and Page Down: Page Up calls showScroll and Page
        ' Down calls hideScroll. Every other key is ignored.
        If e.KeyCode = 33 Then
            showScroll()
        ElseIf e.KeyCode = 34 Then
            hideScroll()
        End If
    End Sub
    Private Sub gwBrowser_MouseScroll(sender As Object, e As Gecko.DomMouseEventArgs)
        ' A positive Detail is a downward wheel step, which hides the scroll control. A Detail of
        ' zero or less shows it.
        If e.Detail > 0 Then
            hideScroll()
        Else
            showScroll()
        End If
    End Sub
    Private Sub gwBrowser_NSSError(sender As Object, e As GeckoNSSErrorEventArgs)
        'risoluzione dei certificati di protezione
        Dim it As System.Collections.Specialized.StringEnumerator = My.Settings.listOfCertificates.GetEnumerator
        ' Each saved certificate URL is compared with the failing URI by exact string equality, so
        ' a saved URL with a different query or fragment does not match. A match loads the page
        ' again and marks the error handled without asking the user.
        While it.MoveNext
            Dim certUrl As String = it.Current
            If e.Uri.AbsoluteUri.Equals(certUrl) Then
                getCurrentBrowser.Navigate(certUrl)
                e.Handled = True
                Return
            End If
        End While
        ' AndAlso shows the dialog only when the message contains "certificate", and the match is
        ' case-sensitive. The default button is No. If the message lacks that word or the user
        ' answers No, e.Handled stays False.
        If e.Message.Contains("certificate") = True AndAlso
            MessageBox.Show(e.Message & Environment.NewLine & Environment.NewLine & e.Uri.AbsoluteUri,
                            e.Uri.Host, MessageBoxButtons.YesNo, MessageBoxIcon.Warning,
                            MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' Adding the URL lets the loop above accept later errors for the same exact URL
            ' without a prompt. RememberRecentBadCert records the exception with Gecko before the
            ' page is loaded again.
            My.Settings.listOfCertificates.Add(e.Uri.AbsoluteUri)
            CertOverrideService.RememberRecentBadCert(e.Uri)
            getCurrentBrowser.Navigate(e.Uri.AbsoluteUri)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "GeckoLauncher Events"
    'called when save file option is selected
    Private Sub geckoDetect_download(sender As Object, e As LauncherDialogEvent)
        ' Both fields are cleared on every call, before the visibility check runs.
        frmNdownload.titleVideo = String.Empty
        frmNdownload.SourceURL = String.Empty
        'needed to avoid the duplicating information panels
        If sender IsNot Nothing Then
            ' ShowDialog blocks until the dialog closes; a Download raised meanwhile finds it
            ' visible and is ignored.
            If frmNdownload.Visible = False Then
                frmNdownload.SourceURL = e.Url
                frmNdownload.titleVideo = e.Filename
                frmNdownload.HostName = getCurrentBrowser.Url.Host
                frmNdownload.ShowDialog()
            End If
        End If
        ' The launcher event is cancelled on every path, whether frmNdownload was shown or not.
        e.Cancel()
    End Sub
#End Region

    ''' <summary>
    ''' Sets the inner HTML of eight elements, found by fixed ids, for the es-AR and fr-FR cultures;
    ''' any other culture leaves the page as it is. Each id is looked up on its own and skipped when
    ''' absent, so a document that holds only some of the ids is translated only in part.
    ''' </summary>
    Private Sub translateHomePage(_webBrowser As GeckoWebBrowser)
        Select Case My.Settings.CurrentCulture
            Case "es-AR"
                Dim ele1 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("fav47")
                Dim ele2 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("about33")
                Dim ele3 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("homePage15")
                Dim ele4 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("DocumentTitle29")
                Dim ele5 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("title12")
                Dim ele6 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("Desc55")
                Dim ele7 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("showSetting33")
                Dim ele8 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("trySearch21")
                If ele1 IsNot Nothing Then
                    ele1.InnerHtml = "Favoritos"
                End If
                If ele2 IsNot Nothing Then
                    ele2.InnerHtml = "Acerca de"
                End If
                If ele3 IsNot Nothing Then
                    ele3.InnerHtml = "Página de Inicio"
                End If
                If ele4 IsNot Nothing Then
                    ele4.InnerHtml = "Sitio bloqueado"
                End If
                If ele5 IsNot Nothing Then
                    ele5.InnerHtml = "Este sitio ha sido bloqueado"
                End If
                If ele6 IsNot Nothing Then
                    ele6.InnerHtml = "Para ver este sitio por favor borrarlo de la lista de sitios bloqueados"
                End If
                If ele7 IsNot Nothing Then
                    ele7.InnerHtml = "Mostrar configuraciones"
                End If
                If ele8 IsNot Nothing Then
                    ele8.InnerHtml = "Intenta buscar con"
                End If
            Case "fr-FR"
                Dim ele1 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("fav47")
                Dim ele2 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("about33")
                Dim ele3 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("homePage15")
                Dim ele4 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("DocumentTitle29")
                Dim ele5 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("title12")
                Dim ele6 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("Desc55")
                Dim ele7 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("showSetting33")
                Dim ele8 As GeckoHtmlElement = DirectCast(_webBrowser.Document, GeckoDomDocument).GetElementById("trySearch21")
                If ele1 IsNot Nothing Then
                    ele1.InnerHtml = "Favoris"
                End If
                If ele2 IsNot Nothing Then
                    ele2.InnerHtml = "A propos de"
                End If
                If ele3 IsNot Nothing Then
                    ele3.InnerHtml = "Page d'Accueil"
                End If
                If ele4 IsNot Nothing Then
                    ele4.InnerHtml = "Site bloqué"
                End If
                If ele5 IsNot Nothing Then
                    ele5.InnerHtml = "Ce site a été bloqué"
                End If
                If ele6 IsNot Nothing Then
                    ele6.InnerHtml = "Pour aller à ce site, svp supprimez-le de la liste de sites bloqués"
                End If
                If ele7 IsNot Nothing Then
                    ele7.InnerHtml = "Affichez configurations"
                End If
                If ele8 IsNot Nothing Then
                    ele8.InnerHtml = "Essayez de chercher avec"
                End If
        End Select
    End Sub
    Public Sub GeckoWb_DocumentCompleted(sender As Object, e As EventArgs)
        tmLoading.Stop()
        pbCenter.Value = 100
        tsNavigatorStop.Visible = False
        tsNavigatorRefresh.Visible = True
        frmTabManager.Visible = False
        ' The presence of an element with id "fav47" marks the local home page. That page gets the
        ' fixed tab text and icon; every other page gets its own site icon.
        Dim pg As GeckoHtmlElement = DirectCast(getCurrentBrowser.Document, GeckoDomDocument).GetElementById("fav47")
        If pg IsNot Nothing Then
            translateHomePage(getCurrentBrowser)
            ' Each completed load adds one more image to imgList. The selected tab's ImageIndex is
            ' set to Count - 1, which is the image just added.
            imgList.Images.Add("BELLANEX SE", My.Resources.iHomePage)
            tcCenter200.SelectedTab.ImageIndex = imgList.Images.Count - 1
            tcCenter200.SelectedTab.Text = "BELLANEX SE"
            tcCenter200.SelectedTab.ToolTipText = t20
            tsNavigatorCboBar.Text = t20
            ' Both branches end by building a cPic from the URL, the browser's width and height,
            ' and 256, 256, then passing the current browser to its _DocumentCompleted.
            Dim pic As New cPic(getCurrentBrowser.Url.ToString, getCurrentBrowser.Width, getCurrentBrowser.Height, 256, 256)
            pic._DocumentCompleted(getCurrentBrowser)
        Else
            ' Try/Finally has no Catch. If showIcon_Img throws, the Finally block stops the timer
            ' and points the tab at the last image already in the list, and then the exception
            ' leaves the handler, so the video check and cPic below are skipped.
            Try
                imgList.Images.Add(showIcon_Img(getCurrentBrowser.Url.ToString))
                tcCenter200.SelectedTab.ImageIndex = imgList.Images.Count - 1
            Finally
                tmLoading.Stop()
                tcCenter200.SelectedTab.ImageIndex = imgList.Images.Count - 1
            End Try
            Dim strURL As String = getCurrentBrowser.Url.ToString
            'the `watch?v=' means that it's a youtube video.
            If strURL.Contains("watch?v=") = True Then
                ' User "sys" reads settingsXml; any other user reads pathUser & user & "Load.xml".
                ' Both branches then apply the same rule to the first attribute of child node
                ' HTTOP.
                If My.Settings.CurrentUser = "sys" Then
                    settings.Load(settingsXml)
                    If settings.DocumentElement.ChildNodes(HTTOP).Attributes(0).Value = True Then
                        ' Returns early when j is positive and gUrl already equals this URL, so a
                        ' repeated completion of the same page does not restart tmS. Example: the
                        ' first completion of URL A sets j to 1 and gUrl to A and starts tmS at
                        ' 2000 ms. A second completion of A returns here and also skips hiding the
                        ' bar and the cPic call. A later URL B sets j to 2 and starts tmS again.
                        If j > 0 AndAlso gUrl.Equals(strURL) = True Then Return
                        j += 1
                        gUrl = strURL
                        tmS.Interval = 2000I
                        tmS.Start()
                    Else
                        ' When the setting is off, any timer started by an earlier page is
                        ' stopped.
                        tmS.Stop()
                    End If
                Else
                    settings.Load(pathUser & My.Settings.CurrentUser & "Load.xml")
                    If settings.DocumentElement.ChildNodes(HTTOP).Attributes(0).Value = True Then
                        If j > 0 AndAlso gUrl.Equals(strURL) = True Then Return
                        j += 1
                        gUrl = strURL
                        tmS.Interval = 2000I
                        tmS.Start()
                    Else
                        tmS.Stop()
                    End If
                End If
            End If
            pbCenter.Visible = False
            Dim it As cPic = New cPic(getCurrentBrowser.Url.ToString, getCurrentBrowser.Width, getCurrentBrowser.Height, 256, 256)
            it._DocumentCompleted(getCurrentBrowser)
        End If
    End Sub
    Private Sub urlLength(wb As GeckoWebBrowser, tp As TabPage)
        ' Static, so ir takes HTBORDER once, on the first call, and keeps that value for the life
        ' of the form.
        Static ir As Integer = HTBORDER
        ' Titles longer than ir are cut to HTBORDER characters plus "...". Shorter titles are
        ' padded with 21 spaces and cut to 21 characters, so "News" becomes "News" followed by 17
        ' spaces whenever 22 exceeds ir.
        Dim s As String = wb.DocumentTitle & "                     "
        If wb.DocumentTitle.Length > ir Then
            tp.Text = wb.DocumentTitle.Substring(0, HTBORDER) & "..."
        ElseIf s.Length > ir Then
            tp.Text = s.Substring(0, 21)
        End If
        ' An empty title falls back to the URL, cut to HTBORDER characters plus "..." when it is
        ' longer than HTBORDER. This replaces the padded-blank text set above.
        If wb.DocumentTitle.Length = 0 Then
            If wb.Url.ToString.Length > HTBORDER Then
                tp.Text = wb.Url.ToString.Substring(0, HTBORDER) & "..."
            Else
                tp.Text = wb.Url.ToString
            End If
        End If
    End Sub
    Public Sub GeckoWb_DocumentTitleChanged(sender As Object, e As EventArgs)
        ' The raw title is set first as a fallback: when the title is short and the padded text
        ' does not exceed ir, urlLength leaves this text in place.
        tcCenter200.SelectedTab.Text = getCurrentBrowser.DocumentTitle
        urlLength(getCurrentBrowser, tcCenter200.SelectedTab)
        Cursor = Cursors.Default
    End Sub
    Public Sub GeckoWb_StatusTextChanged(sender As Object, e As EventArgs)
        tsbStatusBar.Text = getCurrentBrowser.StatusText
        ' The overlay is shown only when the status text is not empty and tsBottom is hidden.
        ' Otherwise the text appears only in tsbStatusBar and the overlay is hidden.
        If getCurrentBrowser.StatusText <> String.Empty AndAlso tsBottom.Visible = False Then
            lsShow.AutoSize = False
            ' Width / 2 is a Double that VB converts to Integer with banker's rounding, so a width
            ' of 1001 gives 500. MaximumSize is pinned to this size because AutoSize is off, which
            ' keeps long link text from widening the overlay.
            lsShow.Size = New System.Drawing.Size(Width / 2, 20I)
            lsShow.MaximumSize = lsShow.Size
            If tcCenter200.Alignment = TabAlignment.Bottom Then
                If scBellanexBrowser.Panel1.Visible = True Then
                    ' With the side panel visible, the overlay moves right by the window width
                    ' minus the panel width minus 2. For a window 1200 wide with a 300-wide panel,
                    ' x = 1200 - 298 = 902. Without the panel, it sits at x = 2.
                    lsShow.Location = New Point(Width - (scBellanexBrowser.Panel1.Width - 2I), Height - 62I)
                Else
                    lsShow.Location = New Point(2I, Height - 62I)
                End If
            ElseIf tcCenter200.Alignment = TabAlignment.Top Then
                If scBellanexBrowser.Panel1.Visible = True Then
                    lsShow.Location = New Point(Width - (scBellanexBrowser.Panel1.Width - 2I), Height - 62I)
                Else
                    ' With tabs on top and no side panel, the overlay sits 32 pixels above the
                    ' bottom of the window; every other case uses 62.
                    lsShow.Location = New Point(2I, Height - 32I)
                End If
            End If
            lsShow.lblmsg.Text = getCurrentBrowser.StatusText
            lsShow.Visible = True
            lsShow.Refresh()
        Else
            lsShow.Visible = False
            lsShow.Refresh()
        End If
    End Sub
    Public Sub GeckoWb_Loading(sender As Object, e As GeckoProgressEventArgs)
        pbCenter.Visible = True
        pbCenter.Minimum = 0I
        ' The bar's range follows Gecko's reported maximum on each progress event, with Minimum
        ' fixed at 0.
        pbCenter.Maximum = e.MaximumProgress
        For i As Integer = 0 To e.MaximumProgress
            If e.CurrentProgress < e.MaximumProgress Then
                pbCenter.Value = i
            End If
        Next
        ' A bar at its maximum is treated as finished: it is reset to 0 and hidden until the next
        ' progress event makes it visible again.
        If pbCenter.Value = e.MaximumProgress Then
            pbCenter.Value = 0
            pbCenter.Visible = False
        End If
    End Sub
    Public Sub GeckoWb_EncryptionLevelChanged(sender As Object, e As EventArgs)
        'check the encryption from the browser.
        Select Case getCurrentBrowser.SecurityState
            Case GeckoSecurityState.Secure
                tsbtnEncryptationState.Text = encryptString(0)
                tsbtnEncryptationState.ToolTipText = "Encrypt: 128 bits"
                tsNavigatorSiteIcon.Image = My.Resources.Lock__1_
            Case GeckoSecurityState.Broken
                tsbtnEncryptationState.Text = encryptString(2)
                tsbtnEncryptationState.ToolTipText = "Encrypt: broken"
                tsNavigatorSiteIcon.Image = My.Resources.Unlocked
            Case GeckoSecurityState.Insecure
                tsbtnEncryptationState.Text = encryptString(1)
                tsbtnEncryptationState.ToolTipText = "Encrypt: insecure"
                tsNavigatorSiteIcon.Image = My.Resources.Unlocked
            Case Else
                tsbtnEncryptationState.Text = encryptString(1)
                tsbtnEncryptationState.ToolTipText = "Encrypt: Secure"
                tsNavigatorSiteIcon.Image = My.Resources.Unlocked
        End Select
    End Sub

#Region "NewWindow Navigator"
    Private Sub GeckoWb_NewWindow(sender As Object, e As GeckoCreateWindowEventArgs)
        'open in new tabpage when windows get the target blank on link
        Dim tabPage As New TabPage With {
            .BorderStyle = BorderStyle.None
        }
        ' Assigning the new browser to e.WebBrowser makes Gecko load the requested page into it
        ' instead of a separate window.
        wbrAdd = New GeckoWebBrowser()
        e.WebBrowser = wbrAdd
        wbrAdd.Dock = DockStyle.Fill
        wbrAdd.ContextMenuStrip = menNoLinksCenter
        wbrAdd.NoDefaultContextMenu = False
        tabPage.Controls.Add(wbrAdd)
        ' Inserting at TabCount - 1 puts the new tab just before the last tab, so the last tab
        ' stays last. all_handler must run after this so the new browser raises the same handlers
        ' as the other center tabs.
        tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1I, tabPage)
        tcCenter200.SelectedTab = tabPage
        'questo handler deve essere richiamato sia che la nuova pagina deve essere aperta da un link sia quando è aperta dalle schede (destra o sinistra)
        all_handler(wbrAdd)
    End Sub
    Private Sub GeckoWb_NewWindow2(sender As Object, e As GeckoCreateWindow2EventArgs)
        Dim siteName As String = getCurrentBrowser.Url.Host
        'a popup needs to be authorized by the user.
        If Not e.Uri.Equals(String.Empty) OrElse Not e.Uri.Contains("<script>") Then
            ' The popup is allowed when any saved entry contains the current page's host as a
            ' substring. A stored longer host therefore matches a shorter current host, but not
            ' the reverse.
            Dim it As System.Collections.Specialized.StringEnumerator = My.Settings.popUpSiteCol.GetEnumerator
            While it.MoveNext
                Dim siteName2 As String = it.Current
                If siteName2.Contains(siteName) = True Then
                    e.Cancel = False
                    Return
                End If
            End While
            ' The popup is blocked and the popup toolbar is shown. The counter is displayed before
            ' it is incremented, so the first blocked popup shows 0. popUpOnce and popUpSiteName
            ' keep only the most recent blocked popup and overwrite the one before.
            e.Cancel = True
            pnMajor1.Controls.Add(tsPopUp)
            tsPopUp.Visible = True
            tslbl1.Text = t21 & " (" & countPopUp & ")"
            countPopUp += 1
            My.Settings.popUpOnce = e.Uri
            My.Settings.popUpSiteName = siteName
        Else
            e.Cancel = False
        End If
    End Sub
#End Region

    Public Sub GeckoWb_NavigatingExtended(sender As Object, e As GeckoNavigatingEventArgs)
        Try
            ' Starting tmLoading begins the tab icon animation in tmLoading_Tick;
            ' GeckoWb_Navigated and GeckoWb_DocumentCompleted stop it.
            tmLoading.Start()
            tcCenter200.SelectedTab.Text = t22
            'Control of blocked sites into content management
            Dim it As System.Collections.Specialized.StringEnumerator = My.Settings.BlockedSites.GetEnumerator
            While it.MoveNext
                Dim siteName As String = it.Current
                ' A blocked entry matches when it appears anywhere in the full absolute URI, query
                ' string included. The request is cancelled and the local blocked page is loaded
                ' instead.
                If e.Uri.AbsoluteUri.Contains(siteName) = True Then
                    pbCenter.Visible = False
                    e.Cancel = True
                    ' The path is built from Environment.CurrentDirectory, not from the
                    ' executable's folder, so it depends on the process working directory.
                    getCurrentBrowser.Navigate("file://" & IO.Path.Combine(Environment.CurrentDirectory, "custom/blocked.html"))
                    translateHomePage(getCurrentBrowser)
                    Return
                End If
            End While
            pbCenter.Visible = True
            pbCenter.Value = 55
        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown, so navigation continues.
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub
    'lavora con gwb_documentcompleted
    Public Sub GeckoWb_Navigated(sender As Object, e As GeckoNavigatedEventArgs)
        Try
            tsNavigatorCboBar.Text = getCurrentBrowser.Url.ToString
            ' The page is added to history unless it contains the first attribute of child node 5
            ' of the settings: "sys" tests the whole URL, other users test only the host. Load or
            ' index errors go to the message box below.
            If My.Settings.CurrentUser = "sys" Then
                settings.Load(settingsXml)
                Dim attrVal As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
                If Not getCurrentBrowser.Url.ToString.Contains(attrVal) = True Then
                    addHistory(getCurrentBrowser.DocumentTitle, getCurrentBrowser.Url.ToString, DateTime.Now)
                End If
            Else
                settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                Dim attrVal As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
                If Not getCurrentBrowser.Url.Host.Contains(attrVal) = True Then
                    addHistory(getCurrentBrowser.DocumentTitle, getCurrentBrowser.Url.ToString, DateTime.Now)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
        ' Icon errors are ignored by the empty Catch. The Finally block still stops the animation
        ' and hides the bar.
        Try
            imgList.Images.Add(showIcon_Img(getCurrentBrowser.Url.ToString))
            tcCenter200.SelectedTab.ImageIndex = imgList.Images.Count - 1
        Catch ex As Exception
        Finally
            tmLoading.Stop()
            pbCenter.Visible = False
        End Try
        ' Stop stays visible and Refresh hidden until GeckoWb_DocumentCompleted swaps them back.
        tsNavigatorStop.Visible = True
        tsNavigatorRefresh.Visible = False
        tcCenter200.ShowToolTips = True
        tcCenter200.SelectedTab.ToolTipText = getCurrentBrowser.Url.ToString
        Text = getCurrentBrowser.DocumentTitle & " - " & My.Application.Info.Title
        pbCenter.Value = 75
    End Sub
    Friend Function passTab(tp As TabPage) As TabPage
        ' Returns its argument unchanged.
        Return tp
    End Function
    Private Sub tmLoading_Tick(sender As Object, e As EventArgs) Handles tmLoading.Tick
        Try
            ' Static, so the index survives between ticks. It runs from HTLEFT to HTTOPRIGHT - 1
            ' and then wraps, showing successive imgList images on the selected tab. The empty
            ' Catch ignores ticks that happen while no tab is selected.
            Static _int As Integer = HTLEFT
            tcCenter200.ImageList = imgList
            tcCenter200.SelectedTab.ImageIndex = _int
            _int += 1
            If _int >= HTTOPRIGHT Then
                _int = HTLEFT
            End If
        Catch
        End Try
    End Sub
    Public Sub GeckoWb_ContextMenu(sender As Object, e As DomMouseEventArgs)
        ' Marked handled before any test, so Gecko's own menu is suppressed for every button.
        e.Handled = True
        If e.Button = GeckoMouseButton.Right Then
            If sender IsNot Nothing Then
                ' StatusText holds the text of the hovered link. It picks the image menu, the link
                ' menu or the no-link menu, which is shown at the click's client coordinates
                ' relative to the sender control.
                Dim linkText As String = getCurrentBrowser.StatusText
                If parseLinkAlive(linkText) = True Then
                    If parseImageStatus(linkText, getCurrentBrowser) = True Then
                        Me.ContextMenuStrip = menuImagesCenter
                        ContextMenuStrip.Show(CType(sender, Control), New Point(e.ClientX, e.ClientY))
                        Return
                    End If
                    Me.ContextMenuStrip = menuLinksCenter
                    ContextMenuStrip.Show(CType(sender, Control), New Point(e.ClientX, e.ClientY))
                Else
                    Me.ContextMenuStrip = menNoLinksCenter
                    ContextMenuStrip.Show(CType(sender, Control), New Point(e.ClientX, e.ClientY))
                End If
            End If
        End If
    End Sub
    Private Sub GeckoWb_CanGoFwd(sender As Object, e As EventArgs)
        ' Reads the current center browser, not the sender, so an event from a background tab
        ' updates the button using the selected tab's state.
        tsNavigatorFoward.Enabled = getCurrentBrowser.CanGoForward
    End Sub
    Private Sub GeckoWb_CanGoBack(sender As Object, e As EventArgs)
        tsNavigatorBack.Enabled = getCurrentBrowser.CanGoBack
    End Sub

    Private Sub GeckoWb_MouseDown(ByVal sender As Object, ByVal e As DomEventArgs)
        ' Acts only on clicks whose target is an HTML element. The ids tested below are the same
        ' ids that translateHomePage translates.
        If sender IsNot Nothing AndAlso e.Target IsNot Nothing Then
            Dim element As GeckoHtmlElement = TryCast(e.Target.CastToGeckoElement, GeckoHtmlElement)
            If element IsNot Nothing Then
                If element IsNot Nothing Then
                    ' Any click on an HTML element hides the tab manager and records the center
                    ' control as the selected one.
                    frmTabManager.Visible = False
                    My.Settings.SelectedTabControl = "Center"
                End If
                Select Case element.Id
                    'si apre la finestra che permette di inserire o togliere elementi preferiti
                    Case "fav47"
                        Dim obj As New frmOrgFav()
                        obj.StartPosition = FormStartPosition.CenterParent
                        obj.ShowDialog()
                    Case "homePage15"
                        ' getSelectedBrowser chooses the center browser when True and the side
                        ' browser otherwise; the about33 and showSetting33 branches use the same
                        ' test to choose CurrentGecko.
                        If getSelectedBrowser() = True Then
                            getCurrentBrowser.Navigate("www.homepage.example")
                        Else
                            getCurrentBrowserSide.Navigate("www.homepage.example")
                        End If
                    Case "about33"
                        If getSelectedBrowser() = True Then
                            My.Settings.CurrentGecko = getCurrentBrowser()
                        Else
                            My.Settings.CurrentGecko = getCurrentBrowserSide()
                        End If
                        ' The options form is not shown itself: its pnMajor panel is renamed and
                        ' moved into a new tab page, inserted before the last tab of the center or
                        ' side control according to SelectedTabControl.
                        Dim obj As New frmInternetOption()
                        obj.translation()
                        obj.pnMajor.Dock = DockStyle.Fill
                        obj.pnMajor.Name = "pnBrowser"
                        ' Same as "showSetting33", except that the settings open on the About page (4).
                        obj.tcSettings.SelectedIndex = 4I
                        Dim tp As New TabPage()
                        tp.Controls.Add(obj.pnMajor)
                        tp.BorderStyle = BorderStyle.None
                        If My.Settings.SelectedTabControl = "Center" Then
                            tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1I, tp)
                            tcCenter200.SelectedTab = tp
                            tcCenter200.SelectedTab.Text = "bellanex:browser"
                            tcCenter200.SelectedTab.ImageIndex = 9I
                        Else
                            tcSide200.TabPages.Insert(tcSide200.TabCount - 1I, tp)
                            tcSide200.SelectedTab = tp
                            tcSide200.SelectedTab.Text = "bellanex:browser"
                            tcSide200.SelectedTab.ImageIndex = 9I
                        End If
                    Case "showSetting33"
                        If getSelectedBrowser() = True Then
                            My.Settings.CurrentGecko = getCurrentBrowser()
                        Else
                            My.Settings.CurrentGecko = getCurrentBrowserSide()
                        End If
                        Dim obj As New frmInternetOption()
                        obj.translation()
                        obj.pnMajor.Dock = DockStyle.Fill
                        obj.pnMajor.Name = "pnBrowser"
                        Dim tp As New TabPage()
                        tp.Controls.Add(obj.pnMajor)
                        tp.BorderStyle = BorderStyle.None
                        If My.Settings.SelectedTabControl = "Center" Then
                            tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1I, tp)
                            tcCenter200.SelectedTab = tp
                            tcCenter200.SelectedTab.Text = "bellanex:browser"
                            tcCenter200.SelectedTab.ImageIndex = 9I
                        Else
                            tcSide200.TabPages.Insert(tcSide200.TabCount - 1I, tp)
                            tcSide200.SelectedTab = tp
                            tcSide200.SelectedTab.Text = "bellanex:browser"
                            tcSide200.SelectedTab.ImageIndex = 9I
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Connects the side-panel handlers to one browser. AddHandler does not skip handlers already
    ''' attached, so calling this twice on the same browser makes each of these handlers run twice
    ''' per event.
    ''' </summary>
    Public Sub handlerSide(_webBrowser As GeckoWebBrowser)
        AddHandler _webBrowser.DocumentCompleted, AddressOf GeckoWbSide_DocumentCompleted
        AddHandler _webBrowser.DocumentTitleChanged, AddressOf webBrowserSide_DocumentTitleChanged
        AddHandler _webBrowser.ProgressChanged, AddressOf webBrowserSide_Loading
        AddHandler _webBrowser.Navigated, AddressOf wbSide_Navigated
        AddHandler _webBrowser.DomContextMenu, AddressOf geckoWebBSide_ContextMenu
        AddHandler _webBrowser.Navigating, AddressOf wbSide_Navigating
        AddHandler _webBrowser.CreateWindow, AddressOf WbSide_NewWindow
        AddHandler _webBrowser.CreateWindow2, AddressOf WbSide_NewWindow2
        AddHandler _webBrowser.CanGoForwardChanged, AddressOf GeckoWbSide_CanGoFwd
        AddHandler _webBrowser.CanGoBackChanged, AddressOf GeckoWbSide_CanGoBack
        AddHandler _webBrowser.StatusTextChanged, AddressOf GeckoWbSide_StatusTextChanged
        AddHandler _webBrowser.SecurityStateChanged, AddressOf GeckoWbSide_EncryptionLevelChanged
        AddHandler _webBrowser.NSSError, AddressOf gwBrowserSide_NSSError
        AddHandler _webBrowser.DomMouseScroll, AddressOf gwBrowserSide_MouseScroll
        AddHandler _webBrowser.DomKeyDown, AddressOf gwBrowserSide_KeyDown
        ' LauncherDialog.Download is not tied to _webBrowser: geckoDetect_download is joined once,
        ' as in all_handler.
        RemoveHandler LauncherDialog.Download, AddressOf geckoDetect_download
        AddHandler LauncherDialog.Download, AddressOf geckoDetect_download
        AddHandler _webBrowser.DomClick, AddressOf GeckoWbSide_MouseDown
    End Sub
    Private Sub GeckoWbSide_CanGoFwd(sender As Object, e As EventArgs)
        ' Reads the current side browser rather than the sender, and updates the same forward
        ' button that the center handler uses.
        tsNavigatorFoward.Enabled = getCurrentBrowserSide.CanGoForward
    End Sub

End Class
