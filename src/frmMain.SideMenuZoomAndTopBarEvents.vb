' Handles frmMain's side menu, zoom controls, link context menus and top-bar buttons, routing each
' action to the main-pane or side-pane Gecko browser. Most handlers call getSelectedBrowser first:
' True sends the action to getCurrentBrowser (main pane) and False to getCurrentBrowserSide. Zoom
' handlers share the form-level InitialZoom value but apply it to the main-pane browser only.
' Favorites and links menus are rebuilt from XML files, keeping records whose UserName, passed
' through dUserNameXml, matches My.Settings.CurrentUser. Bar visibility toggles are written back
' to the shared settings document for the user "sys" or to a per-user Load.xml file for anyone
' else.
Imports System
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Xml.XPath
Imports System.Security.Permissions
Imports System.Web

Imports System.Drawing
Imports System.Threading.Tasks
Imports System.Runtime.InteropServices.ComTypes

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub homePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideGoHomePage.Click
        ' Navigates whichever pane is selected to the URL held in the home-page box's text, with
        ' no check that the text is a valid address.
        If getSelectedBrowser() Then
            getCurrentBrowser.Navigate(tsNavigatorHomePage.Text)
        Else
            getCurrentBrowserSide.Navigate(tsNavigatorHomePage.Text)
        End If
    End Sub

    Private Sub stopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideStop.Click
        ' Each branch tests its pane's browser for Nothing first, so the click does nothing when
        ' that pane has no open tab.
        If getSelectedBrowser() Then
            If getCurrentBrowser() IsNot Nothing Then getCurrentBrowser.Stop()
        Else
            If getCurrentBrowserSide() IsNot Nothing Then getCurrentBrowserSide.Stop()
        End If
    End Sub

    Private Sub refreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideRefresh.Click
        If getSelectedBrowser() Then
            ' Reload re-requests the selected pane's current page; as with Stop, a missing browser
            ' makes the click a no-op.
            If getCurrentBrowser() IsNot Nothing Then getCurrentBrowser.Reload()
        Else
            If getCurrentBrowserSide() IsNot Nothing Then getCurrentBrowserSide.Reload()
        End If
    End Sub

    Private Sub sourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideSourceCode.Click
        Try
            ' The wait cursor is reset on both the success and the exception path, so a failure
            ' (for example a browser whose Url is Nothing) never leaves the form stuck on the wait
            ' cursor.
            Me.Cursor = Cursors.WaitCursor
            ' The source form is shown before ViewSource is called, and its GeckoSource control is
            ' then given the selected pane's URL to render as source.
            frmSourceUrl.Show()
            If getSelectedBrowser() Then
                frmSourceUrl.GeckoSource.ViewSource(getCurrentBrowser.Url.ToString)
            Else
                frmSourceUrl.GeckoSource.ViewSource(getCurrentBrowserSide.Url.ToString)
            End If
            frmSourceUrl.ShowIcon = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub fullScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSizeFullScreen.Click
        ' The state is read before any change; the Else branch below only runs when the window is
        ' already maximized and borderless, so state is Maximized there.
        Dim state As FormWindowState = Me.WindowState

        ' Entering full screen requires only that one of the two conditions differ: a bordered
        ' window or a non-maximized one is first made borderless and maximized, then every bar is
        ' hidden.
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None OrElse _
                Me.WindowState <> FormWindowState.Maximized Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized

            msBarMenu.Visible = False
            msBarFav.Visible = False
            tsBottom.Visible = False

        Else
            Select Case state
                Case FormWindowState.Normal
                    Me.WindowState = FormWindowState.Normal
                Case FormWindowState.Maximized
                    Me.WindowState = FormWindowState.Maximized
            End Select
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

            ' Leaving full screen restores each bar from the settings document: child 0 holds the
            ' menu bar, child 2 the favorites bar and child 1 the bottom bar, each in its first
            ' attribute as "True" or "False", which VB converts to Boolean on assignment.
            msBarMenu.Visible = settings.DocumentElement.ChildNodes(0).Attributes(0).Value
            msBarFav.Visible = settings.DocumentElement.ChildNodes(2).Attributes(0).Value
            tsBottom.Visible = settings.DocumentElement.ChildNodes(1).Attributes(0).Value
        End If
    End Sub

    Private Sub largestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideMoreZoom.Click
        ' Raises the shared InitialZoom by 0.1 and applies it only to the main-pane browser, even
        ' when the side pane is selected. The value is not clamped here.
        InitialZoom += 0.1F

        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(InitialZoom)
    End Sub

    Private Sub largerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideLessZoom.Click
        ' Lowers InitialZoom by 0.1 with no lower bound and applies it to the main pane only; ten
        ' clicks from 1.0 bring the value to about 0.
        InitialZoom -= 0.1F

        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(InitialZoom)
    End Sub

    Private Sub addToFavoritsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideAddToFav.Click
        ' The favorite always takes the main-pane browser's URL and host, even when the side pane
        ' is selected; the add form is shown modeless.
        With New frmAddFavorites
            .url = getCurrentBrowser.Url.ToString
            .urlHost = getCurrentBrowser.Url.Host
            .Show()
        End With
    End Sub

    Private Sub addToFavoritsBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideAddToFavBar.Click
        ' The user "sys" keeps bar state in the shared settings document; every other user has a
        ' separate file named pathUser\<user>Load.xml, loaded, changed and saved on each click.
        If My.Settings.CurrentUser = "sys" Then
            msBarFav.Visible = Not msBarFav.Visible
            Me.linksBarToolStripMenuItem.Checked = Me.msBarFav.Visible
            ' Child 2's first attribute stores the favorites bar's visibility as "True" or
            ' "False", the same slot the full-screen exit reads back.
            settings.DocumentElement.ChildNodes(2).Attributes(0).Value = msBarFav.Visible.ToString
            settings.Save(settingsXml)
        Else
            Dim xmlDocument As New XmlDocument
            xmlDocument.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            msBarFav.Visible = Not msBarFav.Visible
            Me.linksBarToolStripMenuItem.Checked = Me.msBarFav.Visible
            xmlDocument.DocumentElement.ChildNodes(2).Attributes(0).Value = msBarFav.Visible.ToString
            xmlDocument.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
        End If
    End Sub

    Private Sub newTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideNewTab.Click
        If getSelectedBrowser() Then
            addNewTab()
        Else
            addNewTabSide()
        End If
    End Sub

    Private Sub duplicateTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideDuplicateTab.Click
        If getSelectedBrowser() Then
            ' Duplication opens a new tab in the same pane as the selected browser, loaded with
            ' that browser's current URL.
            addNewTabMenuCenter(getCurrentBrowser.Url.ToString)
        Else
            addNewTabMenuSide(getCurrentBrowserSide.Url.ToString)
        End If
    End Sub

    Private Sub newWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideNewWindow.Click
        ' Starts a second copy of the program, relying on the working directory holding the
        ' executable; Environment.CurrentDirectory is the process working directory, not the
        ' folder the executable was loaded from.
        Process.Start(System.IO.Path.Combine(System.Environment.CurrentDirectory, "bellanex.exe"))
    End Sub

    Private Sub closeTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideCloseTab.Click
        If getSelectedBrowser() Then
            ' Passes the tab control's selected index, so the tab closed is the one currently
            ' shown in that pane.
            closeTab(Me.tcCenter200.SelectedIndex)
        Else
            closeTabSide(Me.tcSide200.SelectedIndex)
        End If
    End Sub

    Private Sub openToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideOpen.Click
        With New frmOpenDoc : .ShowDialog() : End With
    End Sub

    Private Sub ExploradorWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideWebInspector.Click
        ' The Task body runs inline through RunSynchronously on the calling UI thread, which it
        ' needs because it reads the browsers and adds a panel to the form's split container.
        Dim newForm = New Task(Sub()
                                   Dim frmBrowser = New frmDocExplorer
                                   With frmBrowser
                                       If getSelectedBrowser() Then
                                           If getCurrentBrowser() IsNot Nothing Then
                                               .deWB.Navigate(getCurrentBrowser.Url.ToString)
                                           End If
                                       Else
                                           If getCurrentBrowserSide() IsNot Nothing Then
                                               .deWB.Navigate(getCurrentBrowserSide.Url.ToString)
                                           End If
                                       End If

                                       ' Only the explorer form's pnMajor panel is moved into the
                                       ' dock's second panel; frmDocExplorer itself is never
                                       ' shown, and its document, source text and property grid
                                       ' are filled before that move.
                                       .sDoc = frmBrowser.deWB.Document
                                       .deWB.AllowNavigation = False
                                       .rtbSource.Text = frmBrowser.deWB.DocumentText
                                       .pg.SelectedObject = frmBrowser.sDoc
                                       .CultureInfo()
                                       scBottomDev.Panel2.Controls.Add(frmBrowser.pnMajor)

                                   End With

                                   ' The dock opens if it was collapsed, its first panel then hidden so
                                   ' the inspector takes the space; an open dock keeps its first panel
                                   ' beside the inspector.
                                   If scMainBrowser.Panel2Collapsed Then
                                       scMainBrowser.Panel2Collapsed = False
                                       scBottomDev.Panel2Collapsed = False
                                       If scBottomDev.Panel1Collapsed = False Then
                                           scBottomDev.Panel1Collapsed = True
                                       End If
                                   End If
                                   ' Setting this again covers the case where the outer dock was
                                   ' already open but its inspector half was collapsed.
                                   scBottomDev.Panel2Collapsed = False
                               End Sub)
        ' RunSynchronously runs the body to completion before returning, so IsCompleted is
        ' normally True by the time it is checked and the Task is disposed.
        newForm.RunSynchronously()
        newForm.Wait(200)

        If newForm.IsCompleted Then
            newForm.Dispose()
        End If
        newForm = Nothing
    End Sub

#Region "Items Click"

    Private Sub items_Click_Menu(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The sender is the clicked favorites item; its ToolTipText holds the URL copied from the
        ' XML record when the item was built.
        Dim itemMenu As ToolStripMenuItem = sender

        If getSelectedBrowser() Then
            getCurrentBrowser.Navigate(itemMenu.ToolTipText)
        Else
            getCurrentBrowserSide.Navigate(itemMenu.ToolTipText)
        End If
    End Sub

    Private Sub menuNavigatorFavorites()
        ' When favXml is missing the method returns without clearing, so the list keeps whatever
        ' it held before.
        If File.Exists(favXml) Then
            Dim XDoc As New XmlDocument
            XDoc.Load(favXml)
            Dim Root As XmlElement = XDoc.DocumentElement

            ' The list is cleared before rebuilding, so each call replaces the earlier items
            ' rather than adding duplicates.
            Me.ListaDeFavoritosToolStripMenuItem.DropDownItems.Clear()
            For Each node As XmlElement In Root.ChildNodes
                ' Records with a non-empty folderName become submenus with imgList image 1;
                ' records with an empty folderName have their children added straight to the
                ' top-level list.
                If Not node.GetAttribute("folderName").Equals(String.Empty) Then
                    ' Both the folder record and each child record must belong to the current
                    ' user; a child of another user inside the user's folder is skipped.
                    If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        Dim menuFavoritesMenu As New ToolStripMenuItem(node.GetAttribute("folderName"), Me.imgList.Images(1))
                        ListaDeFavoritosToolStripMenuItem.DropDownItems.Add(menuFavoritesMenu)

                        For Each childNode As XmlElement In node.ChildNodes
                            If dUserNameXml(childNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                ' The fourth argument sets the item's Name to the URL; the click
                                ' handler reads the URL from ToolTipText, set just below, not from
                                ' Name.
                                Dim itemToolStripMenuItem As New ToolStripMenuItem(childNode.GetAttribute("name"), _
                                    showIcon_Img(childNode.GetAttribute("url")), _
                                                                                   New EventHandler(AddressOf items_Click_MenuNavigator), childNode.GetAttribute("url"))

                                itemToolStripMenuItem.ToolTipText = childNode.GetAttribute("url")
                                itemToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9)

                                menuFavoritesMenu.DropDownItems.Add(itemToolStripMenuItem)
                            End If
                        Next
                    End If
                Else
                    If node.GetAttribute("folderName").Equals(String.Empty) Then
                        If dUserNameXml(node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            For Each childNode As XmlElement In node.ChildNodes
                                If dUserNameXml(childNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                    Dim itemToolStripMenuItem As New ToolStripMenuItem(childNode.GetAttribute("name"), _
                                            showIcon_Img(childNode.GetAttribute("url")), _
                                                                                  New EventHandler(AddressOf items_Click_MenuNavigator), childNode.GetAttribute("url"))
                                    itemToolStripMenuItem.ToolTipText = childNode.GetAttribute("url")
                                    itemToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9)
                                    Me.ListaDeFavoritosToolStripMenuItem.DropDownItems.Add(itemToolStripMenuItem)
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub items_Click_MenuNavigator(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Identical in routing to items_Click_Menu but bound to items built by
        ' menuNavigatorFavorites.
        Dim itemMenu As ToolStripMenuItem = sender

        If getSelectedBrowser() Then
            getCurrentBrowser.Navigate(itemMenu.ToolTipText)
        Else
            getCurrentBrowserSide.Navigate(itemMenu.ToolTipText)
        End If
    End Sub

    Private Sub msSideFavoritesMenu_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles msSideFavoritesMenu.DropDownOpening
        ' Removes every item after ToolStripSeparator22, keeping the fixed items above it; with
        ' the separator at index 5, items are removed until 6 remain. If the separator were
        ' absent, IndexOf gives -1, the bound is 0 and every item would go.
        Do While msSideFavoritesMenu.DropDownItems.Count > msSideFavoritesMenu.DropDownItems.IndexOf(ToolStripSeparator22) + 1
            msSideFavoritesMenu.DropDownItems.RemoveAt(msSideFavoritesMenu.DropDownItems.Count - 1)
        Loop
        ' The dynamic part is rebuilt on each opening, so it reflects favXml as it is at that
        ' moment.
        menuFavorites()
    End Sub

    Private Sub menuFavorites()
        ' Appends after the separator that the DropDownOpening handler left in place; it does not
        ' clear anything itself, so it depends on that trimming having run first.
        If File.Exists(favXml) Then
            Dim XDoc As New XmlDocument
            XDoc.Load(favXml)
            Dim Root As XmlElement = XDoc.DocumentElement

            For Each Node As XmlElement In Root.ChildNodes
                ' Each record with a folderName has its children flattened into this one menu,
                ' with no submenus, unlike the list built by menuNavigatorFavorites.
                If Not Node.GetAttribute("folderName").Equals(String.Empty) Then
                    If dUserNameXml(Node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        For Each childNode As XmlElement In Node.ChildNodes
                            If dUserNameXml(childNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                Dim itemToolStripMenuItem As New ToolStripMenuItem(childNode.GetAttribute("name"), _
                                        showIcon_Img(childNode.GetAttribute("url")), _
                                                                               New EventHandler(AddressOf items_Click_Menu), childNode.GetAttribute("url"))
                                itemToolStripMenuItem.ToolTipText = childNode.GetAttribute("url")
                                itemToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9)
                                msSideFavoritesMenu.DropDownItems.Add(itemToolStripMenuItem)
                                ' The count includes the fixed items above the separator, and Exit
                                ' For leaves only the loop over this folder's children: the next
                                ' folder still adds at least one item before its own check, and
                                ' root-level records below have no cap.
                                If Me.msSideFavoritesMenu.DropDownItems.Count > 15 Then Exit For
                            End If
                        Next
                    End If
                Else
                    If Node.GetAttribute("folderName").Equals(String.Empty) Then
                        If dUserNameXml(Node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            For Each childNode As XmlElement In Node.ChildNodes
                                If dUserNameXml(childNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                    Dim itemToolStripMenuItem As New ToolStripMenuItem(childNode.GetAttribute("name"), _
                                            showIcon_Img(childNode.GetAttribute("url")), _
                                            New EventHandler(AddressOf items_Click_Menu), childNode.GetAttribute("url"))
                                    itemToolStripMenuItem.ToolTipText = childNode.GetAttribute("url")
                                    itemToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9)
                                    msSideFavoritesMenu.DropDownItems.Add(itemToolStripMenuItem)
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        End If
    End Sub
#End Region


    Private Sub menuLinks()
        ' Items are appended to whatever msSideLinks already holds; a missing linksXml file leaves
        ' the menu as it was.
        If File.Exists(linksXml) Then
            Dim XDoc As New XmlDocument
            XDoc.Load(linksXml)
            Dim Root As XmlElement = XDoc.DocumentElement

            For Each Node As XmlElement In Root.ChildNodes
                ' Unlike favorites, links have no folders: each root child is one link, kept only
                ' when its UserName matches the current user.
                If dUserNameXml(Node.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim msSideLinksMenu As New ToolStripMenuItem(Node.GetAttribute("name"), _
                            showIcon_Img(Node.GetAttribute("url")), New EventHandler(AddressOf items_Click_Menu), Node.GetAttribute("url"))
                    msSideLinksMenu.ToolTipText = Node.GetAttribute("url")
                    Me.msSideLinks.DropDownItems.Add(msSideLinksMenu)
                    ' Exit Sub stops reading the file once the menu holds 15 or more items,
                    ' counting items that were there before this call.
                    If Me.msSideLinks.DropDownItems.Count > 14 Then Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub menuTop_visibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles msBarMenu.VisibleChanged
    End Sub

    ''' <summary>
    ''' Select Case True takes the first case that is True. The cycle only advances when InitialZoom
    ''' exactly equals 1.0, 1.15 or 1.3. Any other value, such as one left by the ±0.1 steps,
    ''' matches no case and the value stays. The value is then applied to the main-pane browser.
    ''' </summary>
    Private Sub tsbtnZoom_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnZoom.ButtonClick
        Select Case True
            Case InitialZoom = 1.0F
                InitialZoom += 0.15F
                tsbtnZoom.Text = "125%"
            Case InitialZoom = 1.15F
                InitialZoom += 0.15F
                tsbtnZoom.Text = "135%"

            Case InitialZoom = 1.3F
                InitialZoom = 1.0F
                tsbtnZoom.Text = "100%"
        End Select
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(InitialZoom)
    End Sub

    Private Sub tsMenu50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMenu50.Click
        ' Each preset applies a fixed factor to the main-pane browser, sets the button text and
        ' unchecks the other four presets, but leaves InitialZoom unchanged, so a later ±0.1 step
        ' or button cycle continues from the old InitialZoom.
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(0.75)
        tsbtnZoom.Text = "50%"

        tsMenu100.Checked = False
        tsMenu150.Checked = False
        tsMenu200.Checked = False
        tsMenu400.Checked = False
    End Sub

    Private Sub tsMenu100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMenu100.Click
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(1.0)
        tsbtnZoom.Text = "100%"
        tsMenu50.Checked = False
        tsMenu150.Checked = False
        tsMenu200.Checked = False
        tsMenu400.Checked = False
    End Sub


    Private Sub tsMenu150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMenu150.Click
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(1.25)
        tsbtnZoom.Text = "150%"
        tsMenu100.Checked = False
        tsMenu50.Checked = False
        tsMenu200.Checked = False
        tsMenu400.Checked = False
    End Sub

    Private Sub tsMenu200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMenu200.Click
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(1.5)
        tsbtnZoom.Text = "200%"
        tsMenu100.Checked = False
        tsMenu150.Checked = False
        tsMenu50.Checked = False
        tsMenu400.Checked = False
    End Sub

    Private Sub tsMenu400_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMenu400.Click
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(2.0)

        tsbtnZoom.Text = "400%"
        tsMenu100.Checked = False
        tsMenu150.Checked = False
        tsMenu200.Checked = False
        tsMenu50.Checked = False
    End Sub

    Private Sub tsMenuZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMenuZoomOut.Click
        ' Same step as the side-menu zoom-out: InitialZoom drops by 0.1, unclamped, and is applied
        ' to the main pane; the button text is not updated.
        InitialZoom -= 0.1F
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(InitialZoom)
    End Sub

    Private Sub tsMenuZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMenuZoomIn.Click
        ' Raises the shared InitialZoom by 0.1 with no upper bound and applies it to the main
        ' pane; the button text keeps its previous value.
        InitialZoom += 0.1F
        getCurrentBrowser.GetMarkupDocumentViewer().SetFullZoomAttribute(InitialZoom)
    End Sub

    '###################################################################################################################
    '#################################################### Menu Ej Popup ################################################
    '###################################################################################################################

    Private Sub NewWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewWindowsToolStripMenuItem.Click
        AbrirVentanaLado()
    End Sub

    Private Sub NewSilentTabToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSilentTabToolStripMenuItem.Click
        ' StatusText is read as the URL of the link under the pointer; only text starting with
        ' "http", which includes "https", opens a background tab.
        If Not getCurrentBrowser.StatusText = String.Empty Then
            Dim sUrl As String = getCurrentBrowser.StatusText
            If sUrl.StartsWith("http") Then
                addNewSilentTab(sUrl)
            End If
        End If
    End Sub

    Private Sub NewTabToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTabToolStripMenuItem.Click
        ' Same test as the silent-tab item, but addNewTabUrl is used to open the link in a regular
        ' tab.
        If getCurrentBrowser.StatusText <> "" Then
            Dim sUrl As String = getCurrentBrowser.StatusText
            If sUrl.StartsWith("http") Then
                addNewTabUrl(sUrl)
            End If
        End If
    End Sub

    Private Sub ImageContentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageContentToolStripMenuItem.Click
        ' CanCopyImageContents guards the copy, so the item does nothing unless the main-pane
        ' browser reports an image it can copy.
        If getCurrentBrowser.CanCopyImageContents Then
            getCurrentBrowser.CopyImageContents()
        End If
    End Sub

    Private Sub ImageLinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageLinkToolStripMenuItem.Click
        If getCurrentBrowser.CanCopyImageLocation Then
            getCurrentBrowser.CopyImageLocation()
        End If
    End Sub

    Private Sub CopyLinkToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLinkToolStripMenuItem1.Click
        ' In VB a String compared with Nothing treats Nothing as an empty string, so both a
        ' missing and an empty StatusText skip the copy; otherwise the link text goes to the
        ' clipboard.
        If getCurrentBrowser.StatusText <> Nothing Then
            Clipboard.SetText(getCurrentBrowser.StatusText)
        End If
    End Sub

    Private Sub CopyWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyWebsiteToolStripMenuItem.Click
        ' The filter offers .html, .htm and .txt; the chosen name, extension included, is passed
        ' to SaveDocument unchanged, and a cancelled dialog saves nothing.
        Dim _sd As New SaveFileDialog
        _sd.Filter = "HTML Files (*.html)|*.html|HTM Files (*.htm)|*.htm|Text Files (*.txt)|*.txt"
        If _sd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            getCurrentBrowser.SaveDocument(_sd.FileName)
        End If
    End Sub

    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackwardToolStripMenuItem.Click
        ' Despite the handler name, this is bound to the Backward item and goes back in the
        ' main-pane history only when CanGoBack allows it.
        If getCurrentBrowser.CanGoBack Then
            getCurrentBrowser.GoBack()
        End If
    End Sub

    Private Sub tsAddToFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsAddToFavorites.Click
        ' Unlike the side-menu Add to Favorites, this checks for an empty URL first and centers
        ' the add form on its parent.
        If Not getCurrentBrowser.Url.ToString() = "" Then
            With New frmAddFavorites
                .url = getCurrentBrowser.Url.ToString()
                .urlHost = getCurrentBrowser.Url.Host
                .StartPosition = FormStartPosition.CenterParent
                .Show()
            End With
        End If
    End Sub

    Private Sub FowardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FowardToolStripMenuItem.Click
        ' Moves forward in the main-pane history only when a forward entry exists, so the item is
        ' harmless on the newest page.
        If getCurrentBrowser.CanGoForward Then
            getCurrentBrowser.GoForward()
        End If
    End Sub

    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        getCurrentBrowser.Reload()
    End Sub

    '############################################################################################################################
    '############################################################################################################################
    '###################################### Menú Ej Window Lateral###############################################################
    '############################################################################################################################
    '############################################################################################################################
    Private Sub tsSideOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSideOpen.Click
        ' The side-pane link under the pointer (StatusText) must be non-empty and pass IsValidUrl
        ' before the side browser navigates to it in place.
        If getCurrentBrowserSide.StatusText <> String.Empty Then
            If IsValidUrl(getCurrentBrowserSide.StatusText) Then
                getCurrentBrowserSide.Navigate(getCurrentBrowserSide.StatusText)
            End If
        End If
    End Sub

    Private Sub tsSideNewTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSideNewTab.Click
        If getCurrentBrowserSide.StatusText <> String.Empty Then
            If IsValidUrl(getCurrentBrowserSide.StatusText) Then
                ' Opens the hovered side-pane link in a new side-pane tab, under the same checks
                ' as tsSideOpen.
                addNewTabUrlSide(getCurrentBrowserSide.StatusText)
            End If
        End If
    End Sub

    Private Sub tsNewWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNewWindow.Click
        ' Starts another copy of the program from the working directory, exactly as the side-menu
        ' New Window item does.
        Process.Start(System.IO.Path.Combine(System.Environment.CurrentDirectory, "bellanex.exe"))
    End Sub

    Private Sub tsSideFav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSideFav.Click
        ' The favorite records the hovered link (StatusText), or the page URL when no link is
        ' hovered. New Uri throws UriFormatException when that text is not absolute.
        If getCurrentBrowserSide.Url.ToString() <> String.Empty Then
            With New frmAddFavorites
                .url = If(getCurrentBrowserSide.StatusText <> String.Empty, getCurrentBrowserSide.StatusText, getCurrentBrowserSide.Url.ToString())
                Dim uriToAnalyse = New Uri(.url)
                .urlHost = uriToAnalyse.Host
                .StartPosition = FormStartPosition.CenterParent
                .Show()
            End With

        End If
    End Sub

    Private Sub tsSideSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSideSaveAs.Click
        ' Saves the side-pane page under the chosen name; the same three file types are offered as
        ' in the main-pane save item.
        Dim _sd As New SaveFileDialog
        _sd.Filter = "HTML Files (*.html)|*.html|HTM Files (*.htm)|*.htm|Text Files (*.txt)|*.txt"

        If _sd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            getCurrentBrowserSide.SaveDocument(_sd.FileName)
        End If
    End Sub

    Private Sub tsSideProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSideProp.Click
        ' Opens the side-pane browser's own page-properties view for its current document.
        getCurrentBrowserSide.ShowPageProperties()
    End Sub


    '########################################################################################################################
    '########################################################################################################################
    '################################## menus bellanex################################################################################################
    '########################################################################################################################
    '########################################################################################################################

    Private Sub tsTopBellanex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTopBellanex.Click
        ' The "sys" branch reloads the settings document from disk first, so the written file
        ' differs from the stored one only in child 0.
        If My.Settings.CurrentUser = "sys" Then
            settings.Load(settingsXml)
            msBarMenu.Visible = Not msBarMenu.Visible
            menuBarToolStripMenuItem.Checked = Me.msBarMenu.Visible
            ' Child 0's first attribute holds the menu bar's visibility, the same slot the
            ' full-screen exit reads to restore it.
            settings.DocumentElement.ChildNodes(0).Attributes(0).Value = msBarMenu.Visible.ToString
            settings.Save(settingsXml)
        Else
            Dim xmlDocument As New XmlDocument
            xmlDocument.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            msBarMenu.Visible = Not msBarMenu.Visible
            menuBarToolStripMenuItem.Checked = Me.msBarMenu.Visible
            xmlDocument.DocumentElement.ChildNodes(0).Attributes(0).Value = msBarMenu.Visible.ToString
            xmlDocument.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
        End If
    End Sub

    Private Sub tsTopClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTopClose.Click
        Try
            ' Closing is left to the tmClose timer once it starts; an exception from Start is
            ' shown in a message box and the handler returns.
            tmClose.Start()
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
            Return
        End Try
    End Sub

    Private Sub tsTopMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTopMaximize.Click
        ' Capping MaximumSize at the screen's working area, which excludes the taskbar, keeps a
        ' maximized window from covering it.
        Dim workingRectangle As Rectangle = Screen.GetWorkingArea(Me)
        Me.MaximumSize = workingRectangle.Size

        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized

            ' The address box is resized only when the search button is hidden: 1080 pixels wide
            ' when maximized and 890 when restored, both 30 high.
            If tsNavigatorSearchButton.Visible = False Then
                tsNavigatorCboBar.Size = New System.Drawing.Size(1080, 30)
            End If
        Else
            Me.WindowState = FormWindowState.Normal
            If tsNavigatorSearchButton.Visible = False Then
                tsNavigatorCboBar.Size = New System.Drawing.Size(890, 30)
            End If
        End If
    End Sub

    Private Sub tsTopMinimaze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTopMinimaze.Click
        ' Minimizes from Normal or Maximized; from any other state, in practice Minimized, the
        ' window returns to Normal, not to its earlier maximized state.
        If Me.WindowState = FormWindowState.Normal Or Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub IniciarSesionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IniciarSesionToolStripMenuItem1.Click
        ' The same menu item acts as logout when its text matches the close-session item's text,
        ' and then triggers that item's click.
        If IniciarSesionToolStripMenuItem1.Text.Equals(tsTopCloseSession.Text) Then
            tsTopCloseSession.PerformClick()
        Else
            Dim loginForm As New frmLogIn
            loginForm.StartPosition = FormStartPosition.Manual
            ' The login dialog is placed 50 pixels in from this form's width and 35 pixels down,
            ' since Height - (Height - 35) is 35; with a form 1280 wide and a dialog 300 wide, it
            ' opens at (930, 35).
            loginForm.Location = New Point(Me.Width - (loginForm.Width + 50), Me.Height - (Me.Height - 35))
            loginForm.ShowDialog()
        End If
    End Sub

    Private Sub AgregarNuevoUsarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarNuevoUsarioToolStripMenuItem.Click
        With New frmMangeUser
            .ShowDialog()
        End With
    End Sub

    Private Sub tsTopCloseSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTopCloseSession.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The user is reset to "sys" and saved before the restart so the new process starts
            ' with the shared settings instead of this user's Load.xml.
            My.Settings.CurrentUser = "sys" ' reset name directory
            My.Settings.Save()
            ' Cookies and history are cleared here, before Kill, because nothing after Kill runs
            ' once the process ends.
            deleteCookies() ' clear cookies firefox
            deleteHistoryGecko()
            ' Not Application.Restart: under Mono it closes the forms before it starts the new
            ' process, and frmMain's FormClosing ends this one first, so nothing comes back.
            Process.Start(Path.Combine(Environment.CurrentDirectory, "bellanex.exe"))
            Process.GetCurrentProcess().Kill()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub


    Friend Sub deleteHistoryGecko()
        ' The history service is one shared Gecko service, so a single call clears history for
        ' both panes; the call runs once for each pane with a browser, and not at all when neither
        ' pane has one.
        If getCurrentBrowser() IsNot Nothing Then
            Dim _entries = Gecko.Xpcom.QueryInterface(Of Gecko.nsIBrowserHistory)(Gecko.Xpcom.GetService(Of Gecko.nsIBrowserHistory)(Gecko.Contracts.NavHistoryService))
            _entries.RemoveAllPages()
        End If

        If getCurrentBrowserSide() IsNot Nothing Then
            Dim _entries = Gecko.Xpcom.QueryInterface(Of Gecko.nsIBrowserHistory)(Gecko.Xpcom.GetService(Of Gecko.nsIBrowserHistory)(Gecko.Contracts.NavHistoryService))
            _entries.RemoveAllPages()
        End If
    End Sub

    Friend Sub deleteCookies()

        If getCurrentBrowser() IsNot Nothing Then
            ' RemoveAll clears every cookie in the Gecko profile, whatever page this pane shows.
            Dim _cookieMgr = Gecko.Xpcom.QueryInterface(Of Gecko.nsICookieManager)(Gecko.Xpcom.GetService(Of Gecko.nsICookieManager)("@mozilla.org/cookiemanager;1"))
            ' Run once for each pane with a browser; when neither pane has one, no cookies are
            ' removed.
            _cookieMgr.RemoveAll()
        End If


        If getCurrentBrowserSide() IsNot Nothing Then
            Dim _cookieMgr = Gecko.Xpcom.QueryInterface(Of Gecko.nsICookieManager)(Gecko.Xpcom.GetService(Of Gecko.nsICookieManager)("@mozilla.org/cookiemanager;1"))
            _cookieMgr.RemoveAll()
        End If

    End Sub

End Class
