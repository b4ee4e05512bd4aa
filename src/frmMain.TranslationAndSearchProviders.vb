' Localizes the main form's text and manages the web-search provider button. translation loads
' every caption, tooltip and cached message string from the "Bellanex.Main" resources and then
' calls ToolTips. The search-box handlers switch the box between a gray italic placeholder
' (searchOn) and a typed query. They send a query by appending it, URL-escaped, to the search
' button's ToolTipText. The providers come from the EngineXml file: LoadSearchEngine seeds it
' once, fillSearchItem rebuilds the dropdown from it for the current user, and ShowDefaultProvider
' shows the saved default provider's icon.
Imports System.IO
Imports System.Resources
Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "TRAD"
    ''' <summary>
    ''' Assigns every localized string in one pass. Controls get their Text or ToolTipText, and the
    ''' string arrays and t-numbered fields hold values for text built at run time. The same key is
    ''' reused across menus, so "Add to Bookmarks" fills about eight different items. Running it
    ''' again re-reads the resources and overwrites every value, so it can be called after the UI
    ''' culture changes.
    ''' </summary>
    Friend Sub translation()
        ' A key missing from the "Bellanex.Main" resources makes GetString return Nothing, which then
        ' becomes the control's text.
        Dim rm As New ResourceManager("Bellanex.Main", GetType(frmMain).Assembly)

        'Tooltips
        'Menu bar
        tsBtnDualMode.ToolTipText = rm.GetString("Dual mode")
        tsTopBellanex.ToolTipText = rm.GetString("Open menu")
        tsTopSignIn1.ToolTipText = rm.GetString("Sign up an user to log in")
        IniciarSesionToolStripMenuItem1.Text = rm.GetString("Log in")
        msImportExport.Text = rm.GetString("Import/Export Users")
        tsmiMangeUser.Text = rm.GetString("Manage users")
        tsTopCloseSession.Text = rm.GetString("Log out")
        tsTopMinimaze.ToolTipText = rm.GetString("Minimaze")
        tsTopMaximize.ToolTipText = rm.GetString("Maximize")
        tsTopClose.ToolTipText = rm.GetString("Close the program")
        RecentlyOpenToolStripMenuItem.Text = rm.GetString("Recently opened sites")

        'navBar
        tsNavigatorCfg.ToolTipText = rm.GetString("Settings")
        tsNavigatorCboBar.ToolTipText = rm.GetString("Search or enter web address")
        tsNavigatorDownloadHistory.ToolTipText = rm.GetString("Downloads")
        OpenMoreHistoryToolStripMenuItem.Text = rm.GetString("Open History")
        VideoPlaybackToolStripMenuItem.Text = rm.GetString("Zero video")
        tsMediaFeatures.ToolTipText = rm.GetString("Media")
        TabManagerToolStripMenuItem.Text = rm.GetString("Tab Manager")
        tsNavigatorCoreEdit.ToolTipText = rm.GetString("Edit options")
        tsNavigatorWholePageEdit.Text = rm.GetString("Capture whole screen")
        tsNavigatorRegionPageEdit.Text = rm.GetString("Capture part of screen")
        tsNavigatorSelectionEdit.Text = rm.GetString("Copy selection")
        tsNavigatorSourceEdit.Text = rm.GetString("Source code")
        tsNavigatorCoreTv.ToolTipText = rm.GetString("Video and images")
        tsNavigatorDownloadTv.Text = rm.GetString("Download video")
        DescargarAudioToolStripMenuItem.Text = rm.GetString("Convert video to MP3")
        tsNavigatorImagesTv.Text = rm.GetString("Download images")
        tsNavigatorSearchButton.Text = rm.GetString("Search Providers")
        tsNavigatorStop.ToolTipText = rm.GetString("Stop")
        tsNavigatorRefresh.ToolTipText = rm.GetString("Refresh")
        tsNavigatorSiteIcon.ToolTipText = rm.GetString("Security Information")
        tsbtnGallery.Text = rm.GetString("Floating Galery")
        tsbtnFav.ToolTipText = rm.GetString("Add or select bookmarks")
        AgregarAFavoritosToolStripMenuItem1.Text = rm.GetString("Add to Bookmarks")
        ManageBookmarksToolStripMenuItem.Text = rm.GetString("Manage Bookmarks")
        ListaDeFavoritosToolStripMenuItem.Text = rm.GetString("List of Bookmarks")
        AbrirBarraDeFavoritosToolStripMenuItem.Text = rm.GetString("Bookmarks Bar")
        tsNavigatorCoreHome.ToolTipText = rm.GetString("Home page")
        tsNavigatorHomeChange.Text = rm.GetString("Add or change home page")
        tsBarFavorites.ToolTipText = rm.GetString("View Bookmarks and History")
        tsBarAddFav.ToolTipText = rm.GetString("Add to Bookmarks")
        tsNavigatorFoward.ToolTipText = rm.GetString("Forward")
        tsNavigatorBack.ToolTipText = rm.GetString("Backward")

        'System bar
        favTabPage.Text = rm.GetString("Bookmarks")
        historyTabPage.Text = rm.GetString("History")
        groupTabPage.Text = rm.GetString("Groups")
        llStartUp.Text = rm.GetString("Selected group at startup:")
        MyGroupsToolStripMenuItem.Text = rm.GetString("Add to My Groups")
        llManageBookmark.Text = rm.GetString("Manage Bookmarks")

        lblSearch.Text = rm.GetString("Search:")
        ' Each array slot is first given an English literal and then replaced by the resource
        ' lookup below it, so after this method every slot holds the resource value. The keys are
        ' in a different order from the literals: slot 0 ends up as "Order by Date", not "Order by
        ' Site".
        cboString(0) = "Order by Site"
        cboString(1) = "Order by Date"
        cboString(2) = "Order by Visits"
        cboString(3) = "Order by Number of Visits"
        cboString(0) = rm.GetString("Order by Date")
        cboString(1) = rm.GetString("Order by Visits")
        cboString(2) = rm.GetString("Order by Site")
        cboString(3) = rm.GetString("Order by Number of Visits")

        tsbtnSecureWeb.Text = rm.GetString("Security Information")
        filerString(0) = "Last time:"
        filerString(1) = "Times:"
        filerString(2) = "2 weeks ago"
        filerString(3) = "Last week"
        filerString(4) = "This week"
        filerString(5) = "Yesterday"
        filerString(6) = "Today"
        filerString(7) = "Less than"
        filerString(8) = "times"
        ' Indices 2 to 6 run from the oldest period ("2 weeks ago") to the newest ("Today"). Index
        ' 7 ("Less than") and index 8 ("times") are fragments meant to be joined around a number.
        filerString(0) = rm.GetString("Last time:")
        filerString(1) = rm.GetString("Times:")
        filerString(2) = rm.GetString("2 weeks ago")
        filerString(3) = rm.GetString("Last week")
        filerString(4) = rm.GetString("This week")
        filerString(5) = rm.GetString("Yesterday")
        filerString(6) = rm.GetString("Today")
        filerString(7) = rm.GetString("Less than")
        filerString(8) = rm.GetString("times")
        encryptString(0) = "Secure site"
        encryptString(1) = "Insecure site"
        encryptString(2) = "Unkown site"
        ' The three slots are indexed secure, insecure, unknown. This file does not read them;
        ' they are translated here with the other strings.
        encryptString(0) = rm.GetString("Secure site")
        encryptString(1) = rm.GetString("Insecure site")
        encryptString(2) = rm.GetString("Unkown site")

        'status bar
        tsbtnZoom.ToolTipText = rm.GetString("Change zoom of webpage")
        tsMenuZoomIn.Text = rm.GetString("Zoom in")
        tsMenuZoomOut.Text = rm.GetString("Zoom out")
        tsbStatusBar.ToolTipText = rm.GetString("Encryptation state")

        'main menu
        msSideCut.Text = rm.GetString("Cut")
        msSideCopy.Text = rm.GetString("Copy")
        msSidePaste.Text = rm.GetString("Paste")
        msSideSelectAll.Text = rm.GetString("Select all")
        msSideNewTab.Text = rm.GetString("New tab")
        msSideDuplicateTab.Text = rm.GetString("Duplicate tab")
        msSideNewWindow.Text = rm.GetString("New window")
        msSideCloseTab.Text = rm.GetString("Close tab")
        msSideOpen.Text = rm.GetString("Open")
        msSideSaveAs.Text = rm.GetString("Save as...")
        msSidePrint.Text = rm.GetString("Print")
        msSidePrintPreview.Text = rm.GetString("Print preview")
        msSideProperties.Text = rm.GetString("Properties")
        tsbtnToolBar.Text = rm.GetString("Toolbars")
        menuBarToolStripMenuItem.Text = rm.GetString("Menu Bar")
        linksBarToolStripMenuItem.Text = rm.GetString("Bookmarks Bar")
        commandBarToolStripMenuItem.Text = rm.GetString("Status Bar")
        msSideSeeFav.Text = rm.GetString("Bookmarks")
        msSideSeeHistory.Text = rm.GetString("History")
        tsGoTo.Text = rm.GetString("Go to...")
        msSideGoBack.Text = rm.GetString("Backward")
        msSideGoFwd.Text = rm.GetString("Forward")
        msSideGoHomePage.Text = rm.GetString("Home page")
        msSideGoSearch.Text = rm.GetString("Go to search")
        msSideStop.Text = rm.GetString("Stop")
        msSideRefresh.Text = rm.GetString("Refresh")
        msSideMoreZoom.Text = rm.GetString("Zoom in")
        msSideLessZoom.Text = rm.GetString("Zoom out")
        msSideSourceCode.Text = rm.GetString("Source")
        msSizeFullScreen.Text = rm.GetString("Full screen")
        msSideDeleteHistory.Text = rm.GetString("Delete history")
        msSideCookiesExplorer.Text = rm.GetString("Cookies Explorer")
        msSideWebInspector.Text = rm.GetString("Web Inspector")
        msSideSecurityInfo.Text = rm.GetString("Security Information")
        msSideHelp.Text = rm.GetString("Help")
        msSideAcercaDe.Text = rm.GetString("About")
        tsBrowsingBar.Text = rm.GetString("Navigation bar")
        msSideAddToFav.Text = rm.GetString("Add to Bookmarks")
        msSideAddToFavBar.Text = rm.GetString("Bookmarks Bar")
        msSideOrganizeFav.Text = rm.GetString("Organize Bookmarks")

        'String Messages

        messageString(0) = "You must go to youtube.com and select a video"
        messageString(1) = "You must select a video before converting it"
        messageString(2) = "You must select a video before downloading it"
        ' These overwrite the English literals just above. Index 0 is the message for not being on
        ' a video page, 1 for converting without a selection, 2 for downloading without a
        ' selection.
        messageString(0) = rm.GetString("You must go to youtube.com and select a video")
        messageString(1) = rm.GetString("You must select a video before converting it")
        messageString(2) = rm.GetString("You must select a video before downloading it")
        moreString = "More..."
        ' moreString is the caption of the last item fillSearchItem adds to the provider dropdown.
        moreString = rm.GetString("More...")
        ' searchOn is both the placeholder text and one of the values the search handlers refuse
        ' to submit. Changing it here changes which text counts as the placeholder.
        searchOn = rm.GetString("Search website")
        closeTabToolStripMenuItem1.Text = rm.GetString("New tab")
        duplicateTabToolStripMenuItem1.Text = rm.GetString("New window")
        NuevaVentanaAbajoToolStripMenuItem.Text = rm.GetString("Open dual mode")
        RecargarToolStripMenuItem.Text = rm.GetString("Refresh")
        AgregarAFavoritosToolStripMenuItem.Text = rm.GetString("Add to Bookmarks")
        CerrarPestañaToolStripMenuItem.Text = rm.GetString("Close tab")
        ReloadAllTabsToolStripMenuItem.Text = rm.GetString("Reload all tabs")
        DuplicateTabToolStripMenuItem.Text = rm.GetString("Duplicate tab")

        ' These three captions were already set in the main-menu block above. Assigning the same
        ' keys again leaves the result unchanged.
        menuBarToolStripMenuItem.Text = rm.GetString("Menu Bar")
        linksBarToolStripMenuItem.Text = rm.GetString("Bookmarks Bar")
        commandBarToolStripMenuItem.Text = rm.GetString("Status Bar")

        openToolStripMenuItem2.Text = rm.GetString("Open")
        openInNewWindowToolStripMenuItem1.Text = rm.GetString("Open in new tab")
        AbrirEnVentanaAbajoToolStripMenuItem.Text = rm.GetString("Open in new window")
        AbrirEnVentanaArribaToolStripMenuItem.Text = rm.GetString("Open dual mode")
        deleteToolStripMenuItem1.Text = rm.GetString("Delete")
        renameToolStripMenuItem1.Text = rm.GetString("Rename")
        CustomizeTitleWidthToolStripMenuItem.Text = rm.GetString("Customize title width")
        OnlyImageToolStripMenuItem.Text = rm.GetString("Image")
        OnlyTextToolStripMenuItem.Text = rm.GetString("Text")
        ImageAndTextToolStripMenuItem.Text = rm.GetString("Image and text")
        openToolStripMenuItem1.Text = rm.GetString("Open")
        openInNewTabToolStripMenuItem.Text = rm.GetString("Open in new tab")
        openInNewWindowToolStripMenuItem.Text = rm.GetString("Open in new window")
        AbrirEnVentanaLadoToolStripMenuItem.Text = rm.GetString("Open dual mode")
        deleteToolStripMenuItem.Text = rm.GetString("Delete")
        renameToolStripMenuItem.Text = rm.GetString("Rename")
        openToolStripMenuItem3.Text = rm.GetString("Open")
        openInNewTabToolStripMenuItem2.Text = rm.GetString("Open in new tab")
        openInNewWindowToolStripMenuItem2.Text = rm.GetString("Open in new window")
        AbrirEnVentanaAbajoToolStripMenuItem1.Text = rm.GetString("Open dual mode")
        tsAddToFavoritesFromHistory.Text = rm.GetString("Add to Bookmarks")
        tsdeleteHistory.Text = rm.GetString("Delete")
        AbrirPestañaToolStripMenuItem.Text = rm.GetString("Open tab")
        CargarInicioToolStripMenuItem.Text = rm.GetString("Load home page")
        RecargarToolStripMenuItem1.Text = rm.GetString("Reload page")
        CerrarPestañaToolStripMenuItem1.Text = rm.GetString("Close tab")
        tsClose.Text = rm.GetString("Close dual mode")

        BackwardToolStripMenuItem.Text = rm.GetString("Backward")
        FowardToolStripMenuItem.Text = rm.GetString("Forward")
        ReloadToolStripMenuItem.Text = rm.GetString("Reload")
        NewTabToolStripMenuItem.Text = rm.GetString("New tab")
        NewSilentTabToolStripMenuItem.Text = rm.GetString("New silent tab")
        NewWindowsToolStripMenuItem.Text = rm.GetString("Dual mode")
        tsAddToFavorites.Text = rm.GetString("Add to Bookmarks")
        CopyWebsiteToolStripMenuItem.Text = rm.GetString("Copy website")
        ImageContentToolStripMenuItem.Text = rm.GetString("Copy image content")
        ImageLinkToolStripMenuItem.Text = rm.GetString("Copy image link")
        CopyLinkToolStripMenuItem1.Text = rm.GetString("Copy link")
        SearchWordToolStripMenuItem.Text = rm.GetString("Search word")
        DownloadImagesToolStripMenuItem.Text = rm.GetString("Download images")
        TranslateWebsiteToolStripMenuItem.Text = rm.GetString("Translate website")
        SaveLinkComoToolStripMenuItem.Text = rm.GetString("Save link as...")
        InspeccionarElementoToolStripMenuItem.Text = rm.GetString("Inspect element")
        PropiedadesToolStripMenuItem.Text = rm.GetString("Properties")
        tsSideOpen.Text = rm.GetString("Open")
        tsSideNewTab.Text = rm.GetString("Open in new tab")
        tsNewWindow.Text = rm.GetString("Open in new window")
        tsSideFav.Text = rm.GetString("Add to Bookmarks")
        tsSideSaveAs.Text = rm.GetString("Save link as...")
        tsSideProp.Text = rm.GetString("Properties")
        tsmOpen.Text = rm.GetString("Open")
        tsmOpenNew.Text = rm.GetString("Open in new tab")
        tsmOpenWindow.Text = rm.GetString("Open in new window")
        tsmAddGroup.Text = rm.GetString("Add to My Groups")
        tsmAddBook.Text = rm.GetString("Add to Bookmarks")
        tsmSaveAs.Text = rm.GetString("Save link as...")
        tsmProperties.Text = rm.GetString("Properties")
        ' Clearing first means repeated calls replace the four items instead of appending another
        ' four.
        cboHistory.Items.Clear()
        ' Items are added in array index order, so the combo lists Date, Visits, Site, Number of
        ' Visits at indices 0 to 3.
        cboHistory.Items.AddRange(New Object() {cboString(0), cboString(1), cboString(2), cboString(3)})
        AddToMyGroupsToolStripMenuItem2.Text = rm.GetString("Add to My Groups")
        AddToMyGroupsToolStripMenuItem1.Text = rm.GetString("Add to My Groups")
        AddToMyGroupsToolStripMenuItem.Text = rm.GetString("Add to My Groups")
        ' t1 to t30 keep translated strings in fields rather than in controls, for UI text that is
        ' produced later.
        t1 = rm.GetString("Website")
        t2 = rm.GetString("Name")
        t3 = rm.GetString("Bookmarks")
        searchWith = rm.GetString("Search with")

        'NotePad
        OpenTextEditionToolStripMenuItem.Text = rm.GetString("Text Editor")
        ' These strings are for the text editor's commands and are only stored here.
        t4 = rm.GetString("Cut")
        t5 = rm.GetString("Paste")
        t6 = rm.GetString("Copy")
        t7 = rm.GetString("Insert Image")
        t8 = rm.GetString("Print")
        t9 = rm.GetString("Save Document")
        t10 = rm.GetString("Close")
        t11 = rm.GetString("Take Picture")
        t12 = rm.GetString("Back Color")
        t30 = rm.GetString("Insert Text")
        'TEXT TRANSLATE
        tsL1.Text = rm.GetString("Go to youtube.com and select a video")
        tsLTitle.Text = rm.GetString("Download video or convert to MP3")

        tpWb.Text = rm.GetString("Website")
        tpList.Text = rm.GetString("List")
        t13 = rm.GetString("Delete")
        t14 = rm.GetString("Next website")
        t15 = rm.GetString("Open in bigger window")
        t16 = rm.GetString("Sure do you want to delete this favorite?")
        t17 = rm.GetString("Delete bookmark")

        lb4.Text = rm.GetString("Most visited")
        lb5.Text = rm.GetString("Last visited")
        lb6.Text = rm.GetString("Bookmarks")
        lb10.Text = rm.GetString("Most visited")
        lb11.Text = rm.GetString("Last visited")
        lb12.Text = rm.GetString("Bookmarks")

        OpenToolStripMenuItem.Text = rm.GetString("Open")
        OpenNewTabToolStripMenuItem.Text = rm.GetString("Open in new tab")
        AddToBookmarksToolStripMenuItem.Text = rm.GetString("Add to Bookmarks")
        AddToGroupsToolStripMenuItem.Text = rm.GetString("Add to My Groups")
        t20 = rm.GetString("Enter or search websites")

        AllowOnceToolStripMenuItem.Text = rm.GetString("Allow once")
        AllowPermanentilyToolStripMenuItem.Text = rm.GetString("Allow permanentily")
        t21 = rm.GetString("A pop-up was blocked")
        t22 = rm.GetString("Connecting...")
        tsBtnAddException.Text = rm.GetString("Add Exception")
        'POPUP
        t23 = rm.GetString("Log out")
        t24 = rm.GetString("Log in")

        copyPictureLink.Text = rm.GetString("Copy Picture Link")
        savePicture.Text = rm.GetString("Save Picture")
        openPicture.Text = rm.GetString("Open Picture")
        viewSource.Text = rm.GetString("View Source")
        CopyPictureContentToolStripMenuItem.Text = rm.GetString("Copy Picture Content")

        tsmiCopyCont.Text = rm.GetString("Copy Picture Content")
        tsmiCopyPic.Text = rm.GetString("Copy Picture Link")
        tsmiSavePic.Text = rm.GetString("Save Picture")
        tsmiOpenPic.Text = rm.GetString("Open Picture")
        tsmiSource.Text = rm.GetString("View Source")

        ' The window-button strings are assigned out of numeric order (t29, t27, t26, t28, t25).
        ' Only the key each field gets matters.
        t29 = rm.GetString("Close the program")
        t27 = rm.GetString("Maximize")
        t26 = rm.GetString("Minimize")
        t28 = rm.GetString("Restore")
        t25 = rm.GetString("Log in")

        ' Runs last, after every field and control above has its translated value.
        ToolTips()
    End Sub
#End Region

#Region "EVENTOS NAV"
    ''' <summary>
    ''' Restores the placeholder only when the box is empty, so typed text survives the mouse
    ''' leaving. It also shrinks the box back to 125 pixels wide; a click widens it to 175.
    ''' </summary>
    Private Sub txtSearchWord_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsNavigatorSearchBar.MouseLeave
        If tsNavigatorSearchBar.Text = String.Empty Then
            tsNavigatorSearchBar.Size = New Size(125, 39)
            tsNavigatorSearchBar.Text = searchOn
            tsNavigatorSearchBar.ForeColor = Color.Gray
            tsNavigatorSearchBar.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Italic)
        End If
    End Sub

    ''' <summary>
    ''' Clears the box on every click, including a box that already holds a typed query. It switches
    ''' to black regular text and widens the box to 175 pixels.
    ''' </summary>
    Private Sub txtsearchWord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsNavigatorSearchBar.Click

        tsNavigatorSearchBar.Text = ""
        tsNavigatorSearchBar.ForeColor = Color.Black
        tsNavigatorSearchBar.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        tsNavigatorSearchBar.Size = New Size(175, 39)

    End Sub

    Private Sub txtSearchWord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tsNavigatorSearchBar.KeyDown
        ' Like the button click, this rejects an empty box and the placeholder text, so the
        ' placeholder is never sent as a query when Enter is pressed.
        If tsNavigatorSearchBar.Text <> "" AndAlso tsNavigatorSearchBar.Text <> searchOn AndAlso tsNavigatorSearchBar.Text <> "Search website" Then
            ' Keys other than Enter fall through with no effect, so typing is not interrupted.
            If e.KeyCode = Keys.Enter Then
                getCurrentBrowser.Stop()
                getCurrentBrowser.Navigate(tsNavigatorSearchButton.ToolTipText & Uri.EscapeDataString(tsNavigatorSearchBar.Text))
                ' Afterwards the placeholder comes back in gray italic, but the width stays at 175
                ' until the mouse leaves an empty box.
                tsNavigatorSearchBar.Text = searchOn
                tsNavigatorSearchBar.ForeColor = Color.Gray
                tsNavigatorSearchBar.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Italic)
            End If
        End If
    End Sub

    Private Sub tsbtnSearch_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNavigatorSearchButton.ButtonClick
        ' Same checks as the Enter path. An empty box, the translated placeholder, or the
        ' untranslated English placeholder is never submitted.
        If tsNavigatorSearchBar.Text <> String.Empty AndAlso tsNavigatorSearchBar.Text <> searchOn AndAlso tsNavigatorSearchBar.Text <> "Search website" Then

            getCurrentBrowser.Stop()
            ' Builds the same URL as the Enter key, so both entry points always send identical
            ' requests for the same text.
            getCurrentBrowser.Navigate(tsNavigatorSearchButton.ToolTipText & Uri.EscapeDataString(tsNavigatorSearchBar.Text))

            tsNavigatorSearchBar.Text = searchOn
            tsNavigatorSearchBar.ForeColor = Color.Gray
            tsNavigatorSearchBar.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Italic)
        End If
    End Sub

    ''' <summary>
    ''' The dropdown is rebuilt each time it opens, so changes to EngineXml or to the current user
    ''' appear without a restart.
    ''' </summary>
    Private Sub tsNavigatorSearchButton_dropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsNavigatorSearchButton.DropDownOpening
        fillSearchItem()

    End Sub

#End Region

#Region "SEARCH PROVIDERS"

    ''' <summary>
    ''' Creates EngineXml with five default engines only when the file does not exist. An existing
    ''' file is never modified, so engines a user removed are not brought back.
    ''' </summary>
    Private Sub LoadSearchEngine()
        If File.Exists(EngineXml) = False Then
            Dim doc As New XmlDocument
            ' The file has a root "providers" element with one "engine" element per provider. Each
            ' carries the attributes url (a prefix that the query is appended to), name, and
            ' UserName.
            Dim mainNode As XmlElement = doc.CreateElement("providers")
            doc.AppendChild(mainNode)

            'GOOGLE

            Dim user As XmlElement = doc.CreateElement("engine")
            user.SetAttribute("url", "https://www.google.com/search?q=")
            user.SetAttribute("name", "Google")
            ' UserName stores eUserNameXml("sys"). fillSearchItem passes this attribute through
            ' dUserNameXml and compares the result with the current user, so these seeded engines
            ' appear for the user whose name matches after that round trip.
            user.SetAttribute("UserName", eUserNameXml("sys"))
            mainNode.AppendChild(user)

            'BING
            user = doc.CreateElement("engine")
            user.SetAttribute("url", "http://www.bing.com/search?q=")
            user.SetAttribute("name", "Bing")
            user.SetAttribute("UserName", eUserNameXml("sys"))
            mainNode.AppendChild(user)

            'WIKIPEDIA
            user = doc.CreateElement("engine")
            user.SetAttribute("url", "http://en.wikipedia.org/w/index.php?search=")
            user.SetAttribute("name", "Wikipedia")
            user.SetAttribute("UserName", eUserNameXml("sys"))
            mainNode.AppendChild(user)

            'YOUTUBE
            user = doc.CreateElement("engine")
            user.SetAttribute("url", "https://www.youtube.com/results?search_query=")
            user.SetAttribute("name", "Youtube")
            user.SetAttribute("UserName", eUserNameXml("sys"))
            mainNode.AppendChild(user)

            'YANDEX
            user = doc.CreateElement("engine")
            user.SetAttribute("url", "https://yandex.com/search/?text=")
            user.SetAttribute("name", "Yandex")
            user.SetAttribute("UserName", eUserNameXml("sys"))
            mainNode.AppendChild(user)

            ' The document is written once, after all five engines are appended.
            doc.Save(EngineXml)
        End If

    End Sub

    ''' <summary>
    ''' Picks an icon for a provider by its exact name. Known names map to embedded resources, and
    ''' "empty" gives the plus icon used for the "More..." item. Any other name, such as a
    ''' user-added engine, falls to showIcon_Img with the engine's URL, or to the blank resource
    ''' image when the URL is empty.
    ''' </summary>
    Private Function getImageEngine(ByVal name As String, ByVal url As String) As Image
        Dim tmp As Image = Nothing
        Select Case name
            Case "Google"
                tmp = My.Resources.googleIcon
            Case "Bing"
                tmp = My.Resources.bingIcon
            Case "Youtube"
                tmp = My.Resources.youtubeIcon
            Case "Wikipedia"
                tmp = My.Resources.wikipediaIcon
            Case "Mercado Libre"
                tmp = My.Resources.MercadoLibreIcon
            Case "DuckDuckGo"
                tmp = My.Resources.duckduckgoIcon
            Case "Yandex"
                tmp = My.Resources.yandexIcon
            Case "Baidu"
                tmp = My.Resources.baiduIcon
            Case "Ask"
                tmp = My.Resources.askIcon
            Case "Amazon"
                tmp = My.Resources.amazonIcon
            Case "Ebay"
                tmp = My.Resources.ebayIcon
            Case "Yahoo"
                tmp = My.Resources.yahooIcon
            Case "empty"
                tmp = My.Resources.plusIcon
            Case Else
                If url <> String.Empty Then
                    tmp = showIcon_Img(url)
                Else
                    tmp = My.Resources.empty
                End If
        End Select
        Return tmp
    End Function

    ''' <summary>
    ''' When EngineXml is missing, the dropdown is neither cleared nor refilled, so it keeps
    ''' whatever items it already had, and no "More..." item is added.
    ''' </summary>
    Public Sub fillSearchItem()
        If File.Exists(EngineXml) = True Then
            Dim doc As New XmlDocument
            doc.Load(EngineXml)

            tsNavigatorSearchButton.DropDownItems.Clear()

            Dim MainNode As XmlElement = doc.DocumentElement

            ' Every child of the root must be an element, because For Each casts each child to
            ' XmlElement. Engines whose decoded UserName differs from My.Settings.CurrentUser are
            ' skipped.
            For Each user As XmlElement In MainNode.ChildNodes
                If dUserNameXml(user.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    ' The fourth constructor argument becomes the item's Name, so each item
                    ' carries its URL both as Name and as ToolTipText for items_click_Search. The
                    ' file's order is kept in the list.
                    Dim item As New ToolStripMenuItem(user.GetAttribute("name"), getImageEngine(user.GetAttribute("name"), user.GetAttribute("url")), AddressOf items_click_Search, user.GetAttribute("url"))
                    item.ToolTipText = user.GetAttribute("url")
                    tsNavigatorSearchButton.DropDownItems.Add(item)
                End If

            Next

            ' Added last, after all engines. This item has no URL in its Name or ToolTipText,
            ' which distinguishes it from engine items that share the same click handler.
            tsNavigatorSearchButton.DropDownItems.Add(moreString, getImageEngine("empty", ""), AddressOf items_click_Search)
        End If
    End Sub

#End Region

    Friend Sub DisplayStyle()

    End Sub

    ''' <summary>
    ''' Reads the default provider's name from a per-user settings file. User "sys" uses
    ''' settingsXml; any other user uses pathUser &amp; "\" &amp; user &amp; "Load.xml", so user
    ''' "guest" reads "guestLoad.xml". It then shows that engine's icon on the search button and the
    ''' site icon.
    ''' </summary>
    Public Sub ShowDefaultProvider()
        If My.Settings.CurrentUser = "sys" Then
            If File.Exists(settingsXml) = True Then
                Dim docT As New XmlDocument
                docT.Load(settingsXml)
                Dim mainNodeT As XmlElement = docT.DocumentElement
                ' The provider name is the value of the first attribute of the root's seventh
                ' child (index 6). The file needs at least seven child nodes and that node needs
                ' an attribute; otherwise ChildNodes.Item(6) is Nothing and the access throws.
                Dim selectedProvider As String = mainNodeT.ChildNodes.Item(6).Attributes.Item(0).Value
                If File.Exists(EngineXml) = True Then


                    Dim doc As New XmlDocument
                    doc.Load(EngineXml)

                    Dim MainNode As XmlElement = doc.DocumentElement

                    ' Engines are matched by name only, not by UserName. If several share the
                    ' name, the last match sets the images. If none match, both images stay as
                    ' they were.
                    For Each user As XmlElement In MainNode.ChildNodes
                        If user.GetAttribute("name").Equals(selectedProvider) Then
                            ' Only the images change here. The button's ToolTipText, which the
                            ' search handlers use as the URL prefix, is not set by this method.
                            tsNavigatorSearchButton.Image = getImageEngine(selectedProvider, user.GetAttribute("url"))
                            tsNavigatorSiteIcon.Image = getImageEngine(selectedProvider, user.GetAttribute("url"))
                        End If


                    Next
                End If

            End If
        Else
            ' The non-"sys" branch repeats the same steps, differing only in which file it reads
            ' the provider name from.
            If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") = True Then
                Dim docT As New XmlDocument
                docT.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                Dim mainNodeT As XmlElement = docT.DocumentElement
                ' Same layout rule as the "sys" branch: the provider name comes from the first
                ' attribute of child index 6.
                Dim selectedProvider As String = mainNodeT.ChildNodes.Item(6).Attributes.Item(0).Value
                If File.Exists(EngineXml) = True Then

                    Dim doc As New XmlDocument
                    doc.Load(EngineXml)

                    Dim MainNode As XmlElement = doc.DocumentElement

                    ' As above, the match uses only the name attribute, and the last matching
                    ' engine sets both images.
                    For Each user As XmlElement In MainNode.ChildNodes
                        If user.GetAttribute("name").Equals(selectedProvider) Then
                            tsNavigatorSearchButton.Image = getImageEngine(selectedProvider, user.GetAttribute("url"))
                            tsNavigatorSiteIcon.Image = getImageEngine(selectedProvider, user.GetAttribute("url"))
                        End If


                    Next
                End If

            End If
        End If
    End Sub

End Class
