' Handles page clicks, navigation, new-window requests, hovering, right-clicks and load progress
' for frmBrowser, and keeps the address box, navigation buttons, progress bar, status label,
' security icon and tab caption in step with g1. handlerSide attaches the side-panel handlers to a
' GeckoWebBrowser, and every one of them reads g1 rather than its sender. Clicks in the page close
' any open helper forms and record which tab control is active in My.Settings.SelectedTabControl.
' The clicked element's Id can then open favorites, navigate home or insert a settings tab.
' Navigations are checked against BlockedSites, pop-ups follow the stored pop-up settings, and
' finished navigations are added to history unless they match a stored value. parseImageStatus
' leaves its match in valueKey, which the image preview timer and the context menu both depend on.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.IO
Imports Gecko
Imports Gecko.Events
Imports Bellanex.cUtilities
Imports Bellanex.cFavorites
Imports System.Xml
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports Bellanex.Library
Imports Bellanex.cHistory
Imports GeckoPack
Imports System.Threading


Partial Public Class frmBrowser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reacts to a DOM click for the center tab control: it closes visible helper forms, sets
    ''' "Center" as the selected tab control, refreshes the address text and host label, then acts
    ''' on the clicked element's Id. When the target is not an HTML element, none of these steps
    ''' run.
    ''' </summary>
    Private Sub GeckoWb_MouseDown(ByVal sender As Object, ByVal e As DomEventArgs)

        If Not sender Is Nothing AndAlso Not e.Target Is Nothing Then

            ' TryCast gives Nothing for a target that is not a GeckoHtmlElement, and the Nothing
            ' test below depends on that.
            Dim CommandChild As Gecko.GeckoHtmlElement = TryCast(e.Target.CastToGeckoElement(), GeckoHtmlElement)

            ' Each visible form in this list is closed on every click in the page; hidden ones are
            ' skipped. Unlike the side version below, this list includes frmPopUp.
            Dim ary As Form() = {frmCookieViewer, frmAddFavorites, frmLogIn, frmTurboWindow, frmOnlineSearch, frmPopUp, frmSearchImages, frmOnlineSearch}

            If Not CommandChild Is Nothing Then
                If Not CommandChild Is Nothing Then
                    For Each frm As Form In ary
                        If frm.Visible Then
                            frm.Close()
                        End If
                    Next
                    refreshControls()
                    ' Set before the Id branches, so the "Center" branch of the settings-page
                    ' insertion below is the one this handler takes.
                    My.Settings.SelectedTabControl = "Center"
                    txtUrl.Text = g1.DocumentTitle
                    btnSecurity.Text = parseHost(g1.Url.Host)
                End If


                ' Ids are compared exactly; an element with any other Id gets only the
                ' close-and-refresh steps above.
                If CommandChild.Id = "fav47" Then
                    Dim m As New frmOrgFav
                    m.StartPosition = FormStartPosition.CenterParent
                    ' ShowDialog blocks this handler until the frmOrgFav dialog is closed.
                    m.ShowDialog()
                ElseIf CommandChild.Id = "homePage15" Then
                    g1.Navigate("www.homepage.example")
                ElseIf CommandChild.Id = "about33" Then
                    ' If checkTab returns True for "bellanex:settings" in the control chosen by
                    ' getSelectedBrowser, the handler ends and no further settings page is built.
                    If getSelectedBrowser() = True Then
                        If checkTab("bellanex:settings", frmMain.tcCenter200) = True Then
                            Exit Sub
                        End If
                    Else
                        If checkTab("bellanex:settings", frmMain.tcSide200) = True Then
                            Exit Sub
                        End If
                        
                    End If
                    My.Settings.CurrentGecko = g1
                    ' A new frmInternetOption is never shown. Only its pnMajor panel is moved into
                    ' a new tab page, and it is renamed "pnBrowser" and docked to fill that page.
                    ' For about33 the settings tabs are first switched to index 4; showSetting33
                    ' keeps the form's default page.
                    Dim frmTempsInternetOption As New frmInternetOption
                    frmTempsInternetOption.translation()
                    frmTempsInternetOption.tcSettings.SelectedIndex = 4
                    frmTempsInternetOption.pnMajor.Dock = DockStyle.Fill
                    frmTempsInternetOption.pnMajor.Name = "pnBrowser"
                    Dim newPage As New TabPage
                    newPage.Controls.Add(frmTempsInternetOption.pnMajor)
                    newPage.BorderStyle = BorderStyle.None
                    If My.Settings.SelectedTabControl = "Center" Then
                        ' Inserting at TabCount - 1 puts the page just before the last tab. For
                        ' example, with 3 tabs it goes to index 2 and the previous last tab moves
                        ' to index 3.
                        frmMain.tcCenter200.TabPages.Insert(frmMain.tcCenter200.TabCount - 1, newPage)
                        frmMain.tcCenter200.SelectedTab = newPage

                        ' SelectedTab is newPage after the line above, so the caption and image
                        ' index 9 land on the new page.
                        frmMain.tcCenter200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcCenter200.SelectedTab.ImageIndex = 9

                    Else
                        frmMain.tcSide200.TabPages.Insert(frmMain.tcSide200.TabCount - 1, newPage)

                        frmMain.tcSide200.SelectedTab = newPage
                       
                            frmMain.tcSide200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcSide200.SelectedTab.ImageIndex = 9

                        

                    End If

                ElseIf CommandChild.Id = "showSetting33" Then
                    ' Same steps as about33, except that tcSettings.SelectedIndex is left
                    ' unchanged.
                    If getSelectedBrowser() = True Then
                        If checkTab("bellanex:settings", frmMain.tcCenter200) = True Then
                            Exit Sub
                        End If
                    Else

                        If checkTab("bellanex:settings", frmMain.tcSide200) = True Then
                            Exit Sub
                        End If


                    End If
                    My.Settings.CurrentGecko = g1
                    Dim frmTempsInternetOption1 As New frmInternetOption
                    frmTempsInternetOption1.translation()
                    frmTempsInternetOption1.pnMajor.Dock = DockStyle.Fill
                    frmTempsInternetOption1.pnMajor.Name = "pnBrowser"
                    Dim newPage1 As New TabPage
                    newPage1.Controls.Add(frmTempsInternetOption1.pnMajor)
                    newPage1.BorderStyle = BorderStyle.None
                    If My.Settings.SelectedTabControl = "Center" Then
                        frmMain.tcCenter200.TabPages.Insert(frmMain.tcCenter200.TabCount - 1, newPage1)
                        frmMain.tcCenter200.SelectedTab = newPage1

                        frmMain.tcCenter200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcCenter200.SelectedTab.ImageIndex = 9

                    Else
                        frmMain.tcSide200.TabPages.Insert(frmMain.tcSide200.TabCount - 1, newPage1)

                        frmMain.tcSide200.SelectedTab = newPage1
                              frmMain.tcSide200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcSide200.SelectedTab.ImageIndex = 9


                    End If

                End If
            End If
        End If


    End Sub



    ''' <summary>
    ''' Returns True when the status text names an image, and stores that image's absolute address
    ''' in valueKey for the caller to read. Text ending in .png, .jpg, .bmp or .gif counts as the
    ''' image itself. The ending test is case-sensitive, so a name ending in ".PNG" goes to the link
    ''' search instead.
    ''' </summary>
    Private Function parseImageStatus(ByVal st As String, ByVal _webBrowser As GeckoWebBrowser) As Boolean

        ' Cleared first, so a False result never leaves an earlier match in valueKey.
        valueKey = String.Empty
        If st.EndsWith(".png") = True Or st.EndsWith(".jpg") = True Or st.EndsWith(".bmp") = True Or st.EndsWith(".gif") Then
            valueKey = st
            Return True
        Else

            ' The first image whose parent's href, made absolute like the status text, equals it
            ' wins, and its absolute src is used.
            For Each element In _webBrowser.Document.Images

                ' Worked case: with the page base .../x/ and an image inside an element whose href
                ' is p.html, the href resolves to .../x/p.html. If the status text equals exactly
                ' that, valueKey becomes the image's src resolved against the same base.
                If st.Equals(New Uri(_webBrowser.Url, element.ParentElement.GetAttribute("href")).AbsoluteUri) Then
                    valueKey = New Uri(_webBrowser.Url, element.GetAttribute("src")).AbsoluteUri

                    Return True


                End If

            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' True for any non-empty status text; the context menu uses it to tell a link from empty
    ''' space. st must not be Nothing, since Equals is called on it.
    ''' </summary>
    Private Function parseLinkAlive(ByVal st As String) As Boolean

        If Not st.Equals(String.Empty) Then

            Return True
        End If

        Return False

    End Function


    ''' <summary>
    ''' Every handler wired here works on g1, not on the browser passed in, so wiring a different
    ''' browser makes its events update g1's controls. Calling this twice on the same browser makes
    ''' each event run twice. LauncherDialog.Download is a shared event: each tab's handler takes
    ''' only the downloads of its own browser.
    ''' </summary>
    Public Sub handlerSide(ByVal _webBrowser As GeckoWebBrowser)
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
        ' The lambda on Disposed removes this handler from the shared event when this browser is
        ' disposed; until then each wired browser keeps one handler attached.
        AddHandler LauncherDialog.Download, AddressOf geckoDetect_download
        AddHandler _webBrowser.Disposed, Sub() RemoveHandler LauncherDialog.Download, AddressOf geckoDetect_download
        ' The page-element actions in GeckoWbSide_MouseDown are attached to DomClick, not to a
        ' mouse-down event.
        AddHandler _webBrowser.DomClick, AddressOf GeckoWbSide_MouseDown
        AddHandler _webBrowser.DomMouseOver, AddressOf GekoWB_MouseOver

    End Sub

    ''' <summary>
    ''' A one-shot delay: the timer stops first, then the status text is tested again when the timer
    ''' fires. If the pointer has left the image link by then, no preview opens.
    ''' </summary>
    Private Sub tmImage_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmImage.Tick

        tmImage.Stop()

        If parseImageStatus(g1.StatusText, g1) = True Then
            frmOverImage.gImage.Navigate(valueKey)
            ' The zoom of 1.25 is applied to the preview's document viewer right after its
            ' navigation starts, then the form is translated and shown.
            frmOverImage.gImage.GetMarkupDocumentViewer().SetFullZoomAttribute(1.25F)
            frmOverImage.translation()
            frmOverImage.Show()

        End If

    End Sub

    ''' <summary>
    ''' Runs only while the zoomedImage setting is on. The preview position is the mouse point
    ''' converted from the sender control's client coordinates to screen coordinates, so sender must
    ''' be a Control.
    ''' </summary>
    Private Sub GekoWB_MouseOver(ByVal sender As Object, ByVal e As DomMouseEventArgs)

        If My.Settings.zoomedImage = True Then
            If parseImageStatus(g1.StatusText, g1) = True Then
                frmOverImage.StartPosition = FormStartPosition.Manual
                frmOverImage.Location = DirectCast(sender, Control).PointToScreen(New Point(e.ClientX, e.ClientY))
                ' A hover over an image link arms a 3000 ms delay. Any other hover closes the
                ' preview when it shows.
                tmImage.Interval = 3000
                tmImage.Start()
            Else

                If frmOverImage.Visible Then frmOverImage.Close()

            End If
        End If


    End Sub

    ''' <summary>
    ''' Both button states are read from g1, not from the browser that raised the event.
    ''' </summary>
    Private Sub GeckoWbSide_CanGoFwd(ByVal sender As Object, ByVal e As EventArgs)
        btnFoward.Enabled = g1.CanGoForward
    End Sub
    Private Sub GeckoWbSide_CanGoBack(ByVal sender As Object, ByVal e As EventArgs)
        btnBack.Enabled = g1.CanGoBack
    End Sub

    ''' <summary>
    ''' Wired but empty; the progress bar is given only the fixed values 35, 75 and 100 in the
    ''' Navigating, Navigated and DocumentCompleted handlers.
    ''' </summary>
    Sub webBrowserSide_Loading(ByVal sender As Object, ByVal e As GeckoProgressEventArgs)

    End Sub

    ''' <summary>
    ''' Starts the load indicators, then cancels the navigation when a blocked entry matches and
    ''' loads the local blocked page instead.
    ''' </summary>
    Sub wbSide_Navigating(ByVal sender As Object, ByVal e As GeckoNavigatingEventArgs)

        stWatch()

        pbCenter.Visible = True
        pbCenter.Value = 35
        pnTop.Visible = True

        tmLoading.Start()

        ' frmMain.t22 serves as the interim caption of both the tab and the address box until
        ' Navigated replaces it with the title.
        NewTab.Text = frmMain.t22

        txtUrl.Text = NewTab.Text

        ' The match is a substring of the address, so an entry is a host or a whole URL. An entry
        ' "ample.com" also blocks "example.com", and an empty entry would match every address.
        ' Exit For keeps it to one cancel and one redirect.
        For Each element In My.Settings.BlockedSites
            If e.Uri.AbsoluteUri.Contains(element) Then
                pbCenter.Visible = False
                DirectCast(e, CancelEventArgs).Cancel = True
                ' The path is built from Environment.CurrentDirectory, so the page is found only
                ' relative to the process's working directory. This navigation raises Navigating
                ' again for the file address, and that passes unless some blocked entry occurs in
                ' that path.
                g1.Navigate("file://" + Path.Combine(Environment.CurrentDirectory, "custom/blocked.html"))
                translateHomePage(g1)
                Exit For
            End If

        Next
    End Sub

    ''' <summary>
    ''' Sets the tab caption, tooltip, window title and buttons, then adds the visit to history
    ''' unless the first attribute of the settings document's sixth child occurs in it. User "sys"
    ''' reads settingsXml and tests the whole URL; any other user reads its own Load.xml and tests
    ''' only the host. Any exception, such as a missing file or fewer than six children, is caught
    ''' with nothing done, so the history entry is skipped.
    ''' </summary>
    Sub wbSide_Navigated(ByVal sender As Object, ByVal e As GeckoNavigatedEventArgs)
        Try

            NewTab.Text = documetLength(g1.DocumentTitle)
            txtUrl.Text = g1.DocumentTitle
            NewTab.ImageIndex = sharedIconIndex()
            frmMain.tcSide200.ShowToolTips = True
            NewTab.ToolTipText = g1.Url.ToString
            frmMain.Text = g1.DocumentTitle + " - " + My.Application.Info.Title
            btnStop.Visible = True
            btnRefresh.Visible = False

            ' 75 sits between the 35 set in Navigating and the 100 set in DocumentCompleted.
            pbCenter.Value = 75


            If My.Settings.CurrentUser = "sys" Then
                settings.Load(settingsXml)
                Dim tx As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
                If g1.Url.ToString.Contains(tx) Then


                Else
                    ' CStr(DateTime.Now) formats with the current culture, so stored times follow
                    ' the user's regional format.
                    addHistory(g1.DocumentTitle, g1.Url.ToString, CStr(DateTime.Now))
                End If
            Else

                settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                Dim tx As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value

                If g1.Url.Host.Contains(tx) Then

                Else
                    addHistory(g1.DocumentTitle, g1.Url.ToString, CStr(DateTime.Now))
                End If

            End If

        Catch
        End Try


    End Sub
    ''' <summary>
    ''' Wired but empty; new-window requests take effect only through CreateWindow2.
    ''' </summary>
    Private Sub WbSide_NewWindow(ByVal sender As Object, ByVal e As GeckoCreateWindowEventArgs)

    End Sub

    ''' <summary>
    ''' When the 13th child setting is False, every valid request opens either in a new side tab or
    ''' through loadWebBrowser, chosen by popUpTab. Otherwise it opens only if some popUpSiteCol
    ''' entry contains the current host. If none does, the request is blocked and counted on
    ''' btnPopUp. Invalid URLs are left uncancelled.
    ''' </summary>
    Private Sub WbSide_NewWindow2(ByVal sender As Object, ByVal e As GeckoCreateWindow2EventArgs)

        ' Host of the page that asked for the window; the popUpSiteCol entries are compared with
        ' it.
        Dim tempSi As String = g1.Url.Host
        If IsValidUrl(e.Uri) Then

            '************  Check Out popUp *******************
            If CBool(settings.DocumentElement.ChildNodes(12).Attributes(0).Value) = False Then

                If My.Settings.popUpTab Then
                    frmMain.addNewTabMenuSide(e.Uri)
                    DirectCast(e, CancelEventArgs).Cancel = True
                Else

                    loadWebBrowser(e.Uri)
                    DirectCast(e, CancelEventArgs).Cancel = True

                End If


            Else

                For Each strP In My.Settings.popUpSiteCol
                    ' The entry is tested for containing the host, so an entry holding a full URL
                    ' still allows its host. An empty host, as on a file page, matches every
                    ' entry.
                    If strP.Contains(tempSi) Then

                        If My.Settings.popUpTab Then
                            frmMain.addNewTabMenuSide(e.Uri)
                            DirectCast(e, CancelEventArgs).Cancel = True
                        Else

                            loadWebBrowser(e.Uri)
                            DirectCast(e, CancelEventArgs).Cancel = True

                        End If


                        Exit Sub
                    End If
                Next


                ' The button shows countPopUp as it was before this pop-up, then the counter is
                ' increased.
                btnPopUp.Visible = True
                btnPopUp.Text = CStr(countPopUp)
                countPopUp += 1
                ' Only the latest blocked address and host are kept; each later block overwrites
                ' them.
                My.Settings.popUpOnce = e.Uri

                My.Settings.popUpSiteName = tempSi
                DirectCast(e, CancelEventArgs).Cancel = True

            End If
        Else

            DirectCast(e, CancelEventArgs).Cancel = False
        End If


    End Sub


    ''' <summary>
    ''' Gecko's own menu is suppressed through Handled. Then one of four menus is chosen: cms when
    ''' CopySelection returns True, menuImagesCenter for an image link, menuLinksCenter for another
    ''' link, and menNoLinksCenter otherwise. The link tests read g1.StatusText, so they depend on
    ''' the status text left by the last hover.
    ''' </summary>
    Sub geckoWebBSide_ContextMenu(ByVal sender As Object, ByVal e As DomMouseEventArgs)

        e.Handled = True

        If e.Button = GeckoMouseButton.Right Then
            If Not sender Is Nothing Then
                ' CopySelection is called as the test itself, so a right-click while text is
                ' selected also performs that copy.
                If g1.CopySelection = True Then
                    Me.ContextMenuStrip = cms
                    Me.ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
                Else
                    Dim stlink As String = g1.StatusText
                    If parseLinkAlive(stlink) = True Then
                        If parseImageStatus(stlink, g1) = True Then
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

    ''' <summary>
    ''' A title change refreshes the address box, the host label and, through urlLength, the side
    ''' control's selected tab.
    ''' </summary>
    Private Sub webBrowserSide_DocumentTitleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtUrl.Text = g1.DocumentTitle
        btnSecurity.Text = parseHost(g1.Url.Host)
        urlLength(g1, frmMain.tcSide200.SelectedTab)

    End Sub


    ''' <summary>
    ''' The status bar always mirrors the text. The floating lsShow label appears only while the
    ''' text is non-empty and getCurrentBrowser finds a browser in tcSide200. The label is half this
    ''' form's width and 20 high. With a borderless main form it sits 62 above the bottom for bottom
    ''' tabs and 30 for top tabs; otherwise it keeps its last place. Example: width 700 gives a 350
    ''' by 20 label, and height 900 gives y 838 or 870.
    ''' </summary>
    Sub GeckoWbSide_StatusTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        frmMain.tsbStatusBar.Text = g1.StatusText
        If g1.StatusText <> String.Empty AndAlso Not getCurrentBrowser(frmMain.tcSide200) Is Nothing Then
            frmMain.lsShow.AutoSize = False
            frmMain.lsShow.Size = New Size(CInt(Me.Width / 2), 20)
            ' Setting MaximumSize to the same size keeps the label from growing past it.
            frmMain.lsShow.MaximumSize = frmMain.lsShow.Size

            If frmMain.tcSide200.Alignment = System.Windows.Forms.TabAlignment.Bottom AndAlso frmMain.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                frmMain.lsShow.Location = New Point(4, (frmMain.Height - 62))

            ElseIf frmMain.tcSide200.Alignment = System.Windows.Forms.TabAlignment.Top AndAlso frmMain.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                frmMain.lsShow.Location = New Point(4, (frmMain.Height - 30))

            End If

            frmMain.lsShow.lblmsg.Text = g1.StatusText
            frmMain.lsShow.Visible = True
            frmMain.lsShow.Refresh()

        Else
            frmMain.lsShow.Visible = False
            frmMain.lsShow.Refresh()
        End If
    End Sub

   
    ''' <summary>
    ''' Only Broken and Insecure show the open lock; Secure and every other state show the closed
    ''' one.
    ''' </summary>
    Sub GeckoWbSide_EncryptionLevelChanged(ByVal sender As Object, ByVal e As EventArgs)

        Select Case g1.SecurityState

            Case Gecko.GeckoSecurityState.Secure
                btnSecurity.Image = My.Resources.Lock__1_
            Case Gecko.GeckoSecurityState.Broken
                btnSecurity.Image = My.Resources.Unlocked
            Case Gecko.GeckoSecurityState.Insecure
                btnSecurity.Image = My.Resources.Unlocked
            Case Else
                btnSecurity.Image = My.Resources.Lock__1_
        End Select
    End Sub

    ''' <summary>
    ''' Stops the load indicators. A page containing an element with Id fav47 is treated as the
    ''' start page: it is translated, and the side tab gets the "BELLANEX 4" icon and caption with
    ''' t20 as its tooltip and address text. Any other page gets the title caption and the shared
    ''' icon, and YouTube watch pages also arm the downloader button. Both paths run
    ''' cPic._DocumentCompleted with size 256 by 256.
    ''' </summary>
    Sub GeckoWbSide_DocumentCompleted(ByVal sender As Object, ByVal e As GeckoDocumentCompletedEventArgs)

        spWatch()

        contentLoad = getSize(g1.Url.ToString)

        tmLoading.Stop()
        pbCenter.Value = 100

        btnStop.Visible = False
        btnRefresh.Visible = True
        txtUrl.BackColor = Color.White

        If frmOnlineSearch.Visible Then
            frmOnlineSearch.Close()
        End If

        'Check page Bellanex / bellanex:settings
        Dim Home15 As GeckoHtmlElement = CType((CType(g1.Document, GeckoDomDocument)).GetElementById("fav47"), GeckoHtmlElement)
        If Not Home15 Is Nothing Then
            translateHomePage(g1)
            ' The icon is added to frmMain.imgList once under its key and then looked up by that
            ' key, so later visits reuse the same image.
            If frmMain.imgList.Images.ContainsKey("BELLANEX 4") = False Then
                frmMain.imgList.Images.Add("BELLANEX 4", My.Resources.iHomePage)
            End If
            frmMain.tcSide200.SelectedTab.ImageIndex = frmMain.imgList.Images.IndexOfKey("BELLANEX 4")
            frmMain.tcSide200.SelectedTab.Text = "BELLANEX 4"
            frmMain.tcSide200.SelectedTab.ToolTipText = t20
            txtUrl.Text = t20

            Dim m11 As New cPic(g1.Url.ToString, Me.g1.Width, Me.g1.Height, 256, 256)

            m11._DocumentCompleted(g1)
        Else

            Dim gu As String = g1.Url.ToString

            ' The address is lowercased before matching, so any casing of the watch address is
            ' caught.
            If gu.ToLower().Contains("www.youtube.com/watch?v=") Then
                ' Once j is above zero, completing the same watch address as gUrl ends the handler
                ' here. This skips the timer and button and also the progress-bar hiding, cPic and
                ' tab-caption steps below.
                If j > 0 Then

                    If gUrl.Equals(gu) Then
                        Exit Sub
                    End If
                End If

                j += 1
                gUrl = gu

                youtubeUrl = gu
                tmS.Interval = 4000
                tmS.Start()
                btnYoutubeDownloader.BackColor = SystemColors.Info
                btnYoutubeDownloader.Text = "!"

            End If

            pbCenter.Visible = False
            Dim m As New cPic(g1.Url.ToString, Me.g1.Width, Me.g1.Height, 256, 256)
            m._DocumentCompleted(g1)
            NewTab.Text = documetLength(g1.DocumentTitle)
            NewTab.ImageIndex = sharedIconIndex()

        End If


    End Sub


    ''' <summary>
    ''' Side counterpart of GeckoWb_MouseDown, which handlerSide attaches to DomClick. It records
    ''' "Side" as the selected tab control, and its close list leaves out frmPopUp. Because the
    ''' setting is already "Side" when the about33 and showSetting33 branches run, their settings
    ''' pages go into tcSide200.
    ''' </summary>
    Private Sub GeckoWbSide_MouseDown(ByVal sender As Object, ByVal e As DomEventArgs)

        If Not sender Is Nothing AndAlso Not e.Target Is Nothing Then

            Dim CommandChild As Gecko.GeckoHtmlElement = TryCast(e.Target.CastToGeckoElement(), GeckoHtmlElement)

            Dim ary As Form() = {frmCookieViewer, frmAddFavorites, frmLogIn, frmTurboWindow, frmOnlineSearch, frmSearchImages, frmOnlineSearch}

            If Not CommandChild Is Nothing Then
                If Not CommandChild Is Nothing Then
                    For Each frm As Form In ary
                        If frm.Visible Then
                            frm.Close()
                        End If
                    Next
                    refreshControls()
                    My.Settings.SelectedTabControl = "Side"
                    txtUrl.Text = g1.DocumentTitle
                    btnSecurity.Text = parseHost(g1.Url.Host)
                End If


                If CommandChild.Id = "fav47" Then
                    Dim m As New frmOrgFav
                    m.StartPosition = FormStartPosition.CenterParent
                    m.ShowDialog()
                ElseIf CommandChild.Id = "homePage15" Then
                    g1.Navigate("www.homepage.example")
                ElseIf CommandChild.Id = "about33" Then
                    If getSelectedBrowser() = True Then
                        If checkTab("bellanex:settings", frmMain.tcCenter200) = True Then
                            Exit Sub
                        End If
                    Else
                        If checkTab("bellanex:settings", frmMain.tcSide200) = True Then
                            Exit Sub
                        End If

                    End If
                    My.Settings.CurrentGecko = g1
                    Dim frmTempsInternetOption As New frmInternetOption
                    frmTempsInternetOption.translation()
                    frmTempsInternetOption.tcSettings.SelectedIndex = 4
                    frmTempsInternetOption.pnMajor.Dock = DockStyle.Fill
                    frmTempsInternetOption.pnMajor.Name = "pnBrowser"
                    Dim newPage As New TabPage
                    newPage.Controls.Add(frmTempsInternetOption.pnMajor)
                    newPage.BorderStyle = BorderStyle.None
                    If My.Settings.SelectedTabControl = "Center" Then
                        frmMain.tcCenter200.TabPages.Insert(frmMain.tcCenter200.TabCount - 1, newPage)
                        frmMain.tcCenter200.SelectedTab = newPage

                        frmMain.tcCenter200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcCenter200.SelectedTab.ImageIndex = 9

                    Else

                        frmMain.tcSide200.TabPages.Insert(frmMain.tcSide200.TabCount - 1, newPage)
                        frmMain.tcSide200.SelectedTab = newPage
                        frmMain.tcSide200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcSide200.SelectedTab.ImageIndex = 9


                    End If

                ElseIf CommandChild.Id = "showSetting33" Then
                    If getSelectedBrowser() = True Then
                        If checkTab("bellanex:settings", frmMain.tcCenter200) = True Then
                            Exit Sub
                        End If
                    Else

                        If checkTab("bellanex:settings", frmMain.tcSide200) = True Then
                            Exit Sub
                        End If


                    End If
                    My.Settings.CurrentGecko = g1
                    Dim frmTempsInternetOption1 As New frmInternetOption
                    frmTempsInternetOption1.translation()
                    frmTempsInternetOption1.pnMajor.Dock = DockStyle.Fill
                    frmTempsInternetOption1.pnMajor.Name = "pnBrowser"
                    Dim newPage1 As New TabPage
                    newPage1.Controls.Add(frmTempsInternetOption1.pnMajor)
                    newPage1.BorderStyle = BorderStyle.None
                    If My.Settings.SelectedTabControl = "Center" Then
                        frmMain.tcCenter200.TabPages.Insert(frmMain.tcCenter200.TabCount - 1, newPage1)
                        frmMain.tcCenter200.SelectedTab = newPage1

                        frmMain.tcCenter200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcCenter200.SelectedTab.ImageIndex = 9

                    Else
                        frmMain.tcSide200.TabPages.Insert(frmMain.tcSide200.TabCount - 1, newPage1)

                        frmMain.tcSide200.SelectedTab = newPage1
                        frmMain.tcSide200.SelectedTab.Text = "bellanex:settings"
                        frmMain.tcSide200.SelectedTab.ImageIndex = 9


                    End If

                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Hides the top panel and the favorites bar; hideScrollSide runs it, and showControlSide
    ''' undoes it.
    ''' </summary>
    Private Sub hideControlSide()

        pnTop.Visible = False
        msBarFav.Visible = False

    End Sub

    ''' <summary>
    ''' Hides the bars only when settingsXml exists, the first attribute of its 14th child reads
    ''' True, and scrollOnce is set, which showControlSide does. RunSynchronously runs
    ''' hideControlSide on the calling thread, so it has finished before Wait is reached.
    ''' </summary>
    Private Sub hideScrollSide()
        If System.IO.File.Exists(settingsXml) Then
            settings.Load(settingsXml)
            ' CBool throws on text that is not a Boolean, and indexing throws when there are fewer
            ' than 14 children; nothing in this method catches either.
            If CBool(settings.DocumentElement.ChildNodes(13).Attributes(0).Value) Then
                If My.Settings.scrollOnce Then

                    Dim t As New Task(AddressOf hideControlSide)
                    With t
                        .RunSynchronously()
                        .Wait(100)
                        ' After a synchronous run the task is normally complete, so it is disposed
                        ' and passed to MyGCCollect.collectMe.
                        If t.IsCompleted Or t.IsCanceled Then
                            t.Dispose()
                            MyGCCollect.collectMe(t)
                        End If
                    End With
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the top panel again, sets the favorites bar from the first attribute of the third
    ''' child, and sets scrollOnce so that the next hideScrollSide can hide the bars. settings is
    ''' not reloaded here, so the value comes from whichever file was loaded last: settingsXml or a
    ''' user's Load.xml from wbSide_Navigated.
    ''' </summary>
    Private Sub showControlSide()

        pnTop.Visible = True
        msBarFav.Visible = CBool(settings.DocumentElement.ChildNodes(2).Attributes(0).Value)
        My.Settings.scrollOnce = True


    End Sub

End Class
