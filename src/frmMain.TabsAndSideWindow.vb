' Manages the main window's browser tabs in the centre and side strips, plus the settings,
' bookmarks and history XML files behind them. Each tab opener builds a frmBrowser, inserts its
' tab page just before the trailing placeholder tab, navigates and wires it up, all inside a Task
' that runs synchronously on the calling thread. Closing goes through closeTab or closeTabSide,
' which hand removal to removeRangeWithoutControl and leave refreshing the newly selected tab to a
' one-shot Application.Idle handler. Settings are read from the shared settings document by child
' position, so the order setVisibility writes its defaults in fixes the layout that the start-page
' openers read index 14 from. Bookmark, engine and history entries carry a UserName attribute that
' is matched against My.Settings.CurrentUser.
Imports System.Drawing.Imaging
Imports System.Drawing
Imports Gecko
Imports System.IO
Imports System.Xml
Imports System.Net.Mail
Imports Gecko.Interop
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Used in all the project.

    Private Sub items_click_Search(sender As Object, e As EventArgs) 'Do a Search from the specified engines modifying a text from browser Url
        ' Any failure is reported in a message box captioned with the exception's source instead
        ' of propagating, including a sender that is not a ToolStripMenuItem, which makes
        ' DirectCast throw.
        Try
            Dim dropD As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

            ' The entry whose text equals moreString opens frmAddEngine as a modal dialog owned by
            ' this form instead of searching. Every other entry is an engine, and its ToolTipText
            ' holds that engine's search url.
            If dropD.Text = moreString Then
                Dim fA As New frmAddEngine()
                fA.ShowDialog(Me)
            Else
                ' The engine's icon is set on the search button whether or not a search follows,
                ' so picking an engine while the bar is empty still switches the button to it.
                tsNavigatorSearchButton.Image = getImageEngine(dropD.Text, dropD.ToolTipText)
                ' A search runs only when the bar holds real input. The empty string, the value of
                ' searchOn and the literal "Search website" all count as no query.
                If tsNavigatorSearchBar.Text <> String.Format("") AndAlso tsNavigatorSearchBar.Text <> searchOn AndAlso tsNavigatorSearchBar.Text <> String.Format("Search website") Then
                    ' The query is appended to the engine url, encoded, so a stored url must end
                    ' where the query begins. A url ending in "q=" with the text cats gives a url
                    ' ending in "q=cats".
                    getCurrentBrowser().Navigate(dropD.ToolTipText + Uri.EscapeDataString(tsNavigatorSearchBar.Text))
                    ' The tooltip keeps the chosen engine's url, which is also where defaultEngine
                    ' stores it, so the button stays tied to the last engine picked.
                    tsNavigatorSearchButton.ToolTipText = dropD.ToolTipText
                Else
                    ' The same url is stored when there is no query, so choosing an engine without
                    ' searching still changes the button's engine.
                    tsNavigatorSearchButton.ToolTipText = dropD.ToolTipText
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Reads EngineXml and looks for an entry whose UserName, passed through dUserNameXml, equals
    ''' the current user and whose name equals dEngine. A match sets the search button's icon and
    ''' tooltip. A missing file or no match leaves the button as it was, and if several entries
    ''' match, the last one in document order wins.
    ''' </summary>
    Private Sub defaultEngine(dEngine As String)
        Dim engineDoc As XmlDocument

        If File.Exists(EngineXml) Then
            engineDoc = New XmlDocument()
            engineDoc.Load(EngineXml)
            Dim ndx As XmlElement = engineDoc.DocumentElement
            For Each iln As XmlElement In ndx.ChildNodes
                ' Both tests are needed because the file holds engines for all users, so a name
                ' match alone could pick up another user's url.
                If dUserNameXml(iln.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    If dEngine.Equals(iln.GetAttribute("name")) Then
                        tsNavigatorSearchButton.Image = getImageEngine(iln.GetAttribute("name"), iln.GetAttribute("url"))
                        tsNavigatorSearchButton.ToolTipText = iln.GetAttribute("url")
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Nudges every real tab page's height by one pixel, based on whether count tabs of
    ''' tc.ItemSize.Height fit in the control. Example: an item height of 20 and a count of 10 give
    ''' 200. Against a control 180 high each page shrinks by 1. Against one 220 high each page grows
    ''' by 1.
    ''' </summary>
    Friend Sub resizeTabPages(tc As TabControl, count As Int32)
        Dim tabSize As Int32 = tc.ItemSize.Height * count
        If tabSize > tc.Height Then
            For a As Int32 = 0 To tc.TabCount - 2            'the -2 is zero indexed - last tab is empty fake tab.
                tc.TabPages(a).Height -= 1
            Next
        ElseIf tabSize <= tc.Height Then
            For i As Int32 = 0 To tc.TabCount - 2            'the -2 is zero indexed - last tab is empty fake tab.
                tc.TabPages(i).Height += 1
                ' Growth stops at the first page that reaches exactly 165 pixels, so the pages
                ' after it are not grown in that call.
                If tc.TabPages(i).Height = 165 Then Exit For
            Next
        End If
    End Sub
    ''' <summary>
    ''' On first run this writes the default settings file. Otherwise it applies the saved settings
    ''' to the bars, home page, engine and background. Children are read by position: 0 is the menu
    ''' bar, 1 the status bar (driving tsBottom), 2 the link bar (driving msBarFav), 3 the
    ''' background colour number, 5 the home page, 6 the default engine, and 14 the value the tab
    ''' openers pass to startHomePage. The element order written below must therefore not change.
    ''' </summary>
    Friend Sub setVisibility()
        ' When the file is missing, this branch only writes the defaults and does not exit.
        ' Control falls through to the group block at the end, which is the only place settings
        ' are applied right after the file is created.
        If Not File.Exists(settingsXml) Then
            Dim gdoc As XmlDocument = New XmlDocument()
            Dim nd As XmlElement = CType(gdoc.CreateElement("settings"), XmlElement)
            gdoc.AppendChild(nd)

            Dim sitio As XmlElement = CType(gdoc.CreateElement("menuBar"), XmlElement)
            sitio.SetAttribute("visible", "False")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("statusBar"), XmlElement)
            sitio.SetAttribute("visible", "False")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("linkBar"), XmlElement)
            sitio.SetAttribute("visible", "False")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("backgrounImage"), XmlElement)
            sitio.SetAttribute("colorNumber", "0")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("deleteHistory"), XmlElement)
            sitio.SetAttribute("checked", "False")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("homepage"), XmlElement)
            sitio.SetAttribute("url", "https://www.google.com/")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("defaultEngine"), XmlElement)
            sitio.SetAttribute("engine", "Google")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("allOrCurrent"), XmlElement)
            sitio.SetAttribute("allorcurrent", "True")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("dropDown"), XmlElement)
            sitio.SetAttribute("dropdown", "10")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("folderfilesDL"), XmlElement)
            sitio.SetAttribute("folderDL", "")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("groupStartUp"), XmlElement)
            sitio.SetAttribute("groupName", "")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("rTabs"), XmlElement)
            sitio.SetAttribute("visible", "False")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("popupAlert"), XmlElement)
            sitio.SetAttribute("visible", "True")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("scrollEffect"), XmlElement)
            sitio.SetAttribute("show", "True")
            nd.AppendChild(sitio)

            sitio = CType(gdoc.CreateElement("startHomePage"), XmlElement)
            sitio.SetAttribute("bellanex", "True")
            nd.AppendChild(sitio)

            ' The new file is only written here and is not loaded into settings by this branch.
            gdoc.Save(settingsXml)

        ElseIf Not My.Settings.CurrentUser = "sys" Then
            ' A user other than "sys" reads their own file from pathUser, named after the user
            ' followed by "Load.xml", into the shared settings document. It is read with the same
            ' positions, so it must keep the default layout. XmlDocument.Load throws if that file
            ' does not exist.
            settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            Dim eNodo As XmlElement = settings.DocumentElement
            ''Visibility Settings
            msBarMenu.Visible = CBool(eNodo.ChildNodes(0).Attributes(0).Value.ToString)
            msBarFav.Visible = CBool(eNodo.ChildNodes(2).Attributes(0).Value.ToString)
            tsBottom.Visible = CBool(eNodo.ChildNodes(1).Attributes(0).Value.ToString)

            ''Get the home url
            homePage = eNodo.ChildNodes(5).Attributes(0).Value
            ' The home page url goes both into the homePage field and into the home button's text.
            tsNavigatorHomePage.Text = eNodo.ChildNodes(5).Attributes(0).Value

            ' The menu items' check marks are copied from the bars just set, so they match the
            ' file rather than the designer state.
            linksBarToolStripMenuItem.Checked = msBarFav.Visible
            menuBarToolStripMenuItem.Checked = msBarMenu.Visible
            commandBarToolStripMenuItem.Checked = tsBottom.Visible

            ''Set default search engine
            defaultEngine(eNodo.ChildNodes(6).Attributes(0).Value)

            ''Load the background color settings
            LoadBackGround(CType(eNodo.ChildNodes(3).Attributes(0).Value, Integer))
            LoadSearchEngine()
            fillSearchItem()
            ' Exit Sub skips the group block below, which is therefore reached only from the
            ' first-run branch.
            Exit Sub
        Else
            ' The "sys" user has no per-user file and uses the global settings file.
            settings.Load(settingsXml)
            Dim eNodo As XmlElement = settings.DocumentElement
            ''Visibility Settings
            msBarMenu.Visible = CBool(eNodo.ChildNodes(0).Attributes(0).Value)
            msBarFav.Visible = CBool(eNodo.ChildNodes(2).Attributes(0).Value)
            tsBottom.Visible = CBool(eNodo.ChildNodes(1).Attributes(0).Value)

            ''Get the home url
            homePage = eNodo.ChildNodes(5).Attributes(0).Value
            tsNavigatorHomePage.Text = eNodo.ChildNodes(5).Attributes(0).Value

            linksBarToolStripMenuItem.Checked = msBarFav.Visible
            menuBarToolStripMenuItem.Checked = msBarMenu.Visible
            commandBarToolStripMenuItem.Checked = tsBottom.Visible

            ''Set default search engine
            defaultEngine(eNodo.ChildNodes(6).Attributes(0).Value)

            ''Load the background color settings
            LoadBackGround(CType(eNodo.ChildNodes(3).Attributes(0).Value, Integer))
            LoadSearchEngine()
            fillSearchItem()
            Exit Sub

        End If
        ''Check for Groups
        If My.Settings.CurrentUser.Equals("sys") Then
            If File.Exists(settingsXml) Then
                settings.Load(settingsXml)
            End If
            ' If the file were absent, settings would keep its previous document, but the branch
            ' above has just saved it.
            Dim newEleme As XmlElement = settings.DocumentElement
            homePage = newEleme.ChildNodes(5).Attributes(0).Value
            tsNavigatorHomePage.Text = newEleme.ChildNodes(5).Attributes(0).Value

            LoadSearchEngine()

            defaultEngine(newEleme.ChildNodes(6).Attributes(0).Value)

            ' Here the attribute strings go to Visible without CBool and rely on Visual Basic's
            ' implicit conversion. The "True"/"False" defaults just written satisfy it.
            msBarMenu.Visible = newEleme.ChildNodes(0).Attributes(0).Value
            msBarFav.Visible = newEleme.ChildNodes(2).Attributes(0).Value
            tsBottom.Visible = newEleme.ChildNodes(1).Attributes(0).Value

            ' The colour number is passed as read, while the other branches convert it to Integer
            ' with CType first.
            LoadBackGround(newEleme.ChildNodes(3).Attributes(0).Value)

            ' dirSearch receives the parent folder of the current user's application data
            ' directory.
            My.Forms.frmOrgFav.dirSearch(Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).FullName)

            fillSearchItem()

        End If

    End Sub

    ''' <summary>
    ''' Opens one selected centre tab at the start page on launch. Unlike addNewTab, it hides the
    ''' new tab's own bookmark bar and does not call loadBookmarkBar.
    ''' </summary>
    Public Sub addNewTabOnStartup()
        ' The body touches controls. RunSynchronously runs it on the calling thread before
        ' returning, so the tab is fully built when this method returns, and the task is already
        ' finished by the time Wait is reached.
        Dim startUpTask As New Task(Sub()
                                        Dim frmBrw As New frmBrowser()
                                        frmBrw.NewTab.BorderStyle = BorderStyle.None
                                        frmBrw.g1.Name = "gwb"
                                        ' Inserting at TabCount - 1 keeps the placeholder tab
                                        ' last. With two pages plus the placeholder, TabCount is 3
                                        ' and the new page goes to index 2.
                                        tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1, frmBrw.NewTab)
                                        ' getCurrentuser decides which settings file supplies the
                                        ' start page. Whichever file is loaded replaces the shared
                                        ' settings document for every later reader.
                                        If getCurrentuser() Then
                                            If File.Exists(settingsXml) Then
                                                settings.Load(settingsXml)
                                            End If
                                            ' Child 14 is the last default element setVisibility
                                            ' writes. Its value goes through CBool into
                                            ' startHomePage, and the result is the address passed
                                            ' to Navigate.
                                            frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                                        Else
                                            ' If the user's file is missing, settings keeps
                                            ' whatever document it last held, and the start page
                                            ' comes from that earlier load.
                                            If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                                                settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                                            End If
                                            frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                                        End If
                                        tcCenter200.SelectedTab = frmBrw.NewTab
                                        ' all_handler is the centre-strip wiring. The side-strip
                                        ' openers call handlerSide instead.
                                        frmBrw.all_handler(frmBrw.g1)
                                        frmBrw.pnTop.Visible = False
                                        frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                                        frmBrw.msBarFav.Visible = False
                                        ' This records which strip was used last. Centre openers
                                        ' write "Center" and side openers write "Side".
                                        My.Settings.SelectedTabControl = "Center"
                                    End Sub)

        startUpTask.RunSynchronously()
        ' If the body threw, Wait rethrows the failure as an AggregateException, and the task is
        ' then neither disposed nor passed to collectMe.
        startUpTask.Wait(100)
        If startUpTask.IsCompleted Then
            startUpTask.Dispose()
            MyGCCollect.collectMe(startUpTask)
        End If
    End Sub


    ''' <summary>
    ''' Opens url in a new selected centre tab at startup, with the top panel hidden and the
    ''' bookmark bar loaded. No settings file is read.
    ''' </summary>
    Public Sub addNewTabUrlOnStartup(url As String)
        Dim st As New Task(Sub()
                               Dim frmBrw As New frmBrowser()
                               frmBrw.NewTab.BorderStyle = BorderStyle.None
                               frmBrw.g1.Name = "gwb"
                               tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1, frmBrw.NewTab)
                               frmBrw.g1.Navigate(url)
                               tcCenter200.SelectedTab = frmBrw.NewTab
                               frmBrw.all_handler(frmBrw.g1)
                               frmBrw.pnTop.Visible = False
                               frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                               frmBrw.loadBookmarkBar()
                               My.Settings.SelectedTabControl = "Center"
                           End Sub)

        st.RunSynchronously()
        st.Wait(100)
        If st.IsCompleted Then
            st.Dispose()
            MyGCCollect.collectMe(st)
        End If
    End Sub

    ''' <summary>
    ''' Opens a selected centre tab at the start page with the bookmark bar loaded. Which settings
    ''' file is used follows the same two-file rule as addNewTabOnStartup.
    ''' </summary>
    Public Sub addNewTab()
        Dim t As New Task(Sub()
                              Dim frmBrw As New frmBrowser()
                              frmBrw.NewTab.BorderStyle = BorderStyle.None
                              frmBrw.g1.Name = "gwb"
                              tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1, frmBrw.NewTab)
                              If getCurrentuser() Then
                                  If File.Exists(settingsXml) Then
                                      settings.Load(settingsXml)
                                  End If
                                  frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                              Else
                                  If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                                      settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                                  End If
                                  frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                              End If
                              tcCenter200.SelectedTab = frmBrw.NewTab
                              frmBrw.all_handler(frmBrw.g1)
                              frmBrw.pnTop.Visible = False
                              frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                              frmBrw.loadBookmarkBar()
                              My.Settings.SelectedTabControl = "Center"
                          End Sub)
        t.RunSynchronously()
        t.Wait(100)
        If t.IsCompleted Then
            t.Dispose()
            MyGCCollect.collectMe(t)
        End If
    End Sub

    ''' <summary>
    ''' Builds the same tab as addNewTabUrlOnStartup: inserted before the placeholder, navigated to
    ''' url, selected, wired with all_handler, with the bookmark bar loaded.
    ''' </summary>
    Public Sub addNewTabMenuCenter(url As String)
        Dim frmtop As New Task(Sub()
                                   Dim frmBrw As New frmBrowser()
                                   frmBrw.NewTab.BorderStyle = BorderStyle.None
                                   frmBrw.g1.Name = "gwb"
                                   tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1, frmBrw.NewTab)
                                   frmBrw.g1.Navigate(url)
                                   tcCenter200.SelectedTab = frmBrw.NewTab
                                   frmBrw.all_handler(frmBrw.g1)
                                   frmBrw.pnTop.Visible = False
                                   frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                                   frmBrw.loadBookmarkBar()
                                   My.Settings.SelectedTabControl = "Center"
                               End Sub)

        frmtop.RunSynchronously()
        frmtop.Wait(100)
        If frmtop.IsCompleted Then
            frmtop.Dispose()
            MyGCCollect.collectMe(frmtop)
        End If
    End Sub

    ''' <summary>
    ''' Side-strip form of addNewTabMenuCenter. The tab goes into tcSide200, is wired with
    ''' handlerSide, and "Side" is recorded as the strip in use.
    ''' </summary>
    Public Sub addNewTabMenuSide(url As String)
        Dim frmtop As New Task(Sub()
                                   Dim frmBrw As New frmBrowser()
                                   frmBrw.NewTab.BorderStyle = BorderStyle.None
                                   frmBrw.g1.Name = "gwb"
                                   tcSide200.TabPages.Insert(tcSide200.TabCount - 1, frmBrw.NewTab)
                                   frmBrw.g1.Navigate(url)
                                   tcSide200.SelectedTab = frmBrw.NewTab
                                   frmBrw.handlerSide(frmBrw.g1)
                                   frmBrw.pnTop.Visible = False
                                   frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                                   frmBrw.loadBookmarkBar()
                                   My.Settings.SelectedTabControl = "Side"
                               End Sub)

        frmtop.RunSynchronously()
        frmtop.Wait(100)
        If frmtop.IsCompleted Then
            frmtop.Dispose()
            MyGCCollect.collectMe(frmtop)
        End If
    End Sub

    ''Add a new tab by the History
    Public Sub addNewSilentTab(url As String)
        ' The page is added without being selected, so the tab already in front stays in front.
        Dim tl As New Task(Sub()
                               Dim frmBrw As New frmBrowser()
                               frmBrw.NewTab.BorderStyle = BorderStyle.None
                               frmBrw.g1.Name = "gwb"
                               ' Only insertion, navigation and handler wiring happen here.
                               ' SelectedTabControl and the top panel are left as they were.
                               tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1, frmBrw.NewTab)
                               frmBrw.g1.Navigate(url)
                               frmBrw.all_handler(frmBrw.g1)
                           End Sub)
        tl.RunSynchronously()
        tl.Wait(100)
        If tl.IsCompleted Then
            tl.Dispose()
            MyGCCollect.collectMe(tl)
        End If
    End Sub
    ''' <summary>
    ''' Background tab for the side strip. It is only inserted before the placeholder and navigated,
    ''' and the current selection is unchanged.
    ''' </summary>
    Public Sub addNewSilentTabSide(url As String)
        Dim tl As New Task(Sub()
                               Dim frmBrw As New frmBrowser()
                               frmBrw.NewTab.BorderStyle = BorderStyle.None
                               frmBrw.g1.Name = "gwb"
                               tcSide200.TabPages.Insert(tcSide200.TabCount - 1, frmBrw.NewTab)
                               frmBrw.g1.Navigate(url)
                           End Sub)
        tl.RunSynchronously()
        tl.Wait(100)
        If tl.IsCompleted Then
            tl.Dispose()
            MyGCCollect.collectMe(tl)
        End If

    End Sub
    ''' <summary>
    ''' Side-strip form of addNewTab, which also calls MyGCCollect.mediumObject inside the body
    ''' before recording "Side".
    ''' </summary>
    Friend Sub addNewTabSide()
        Dim frmtops As New Task(Sub()
                                    Dim frmBrw As New frmBrowser()
                                    frmBrw.NewTab.BorderStyle = BorderStyle.None
                                    frmBrw.g1.Name = "gwb"
                                    tcSide200.TabPages.Insert(tcSide200.TabCount - 1, frmBrw.NewTab)
                                    ' The settings file chosen here follows the same two-file rule
                                    ' as the centre openers and replaces the shared document.
                                    If getCurrentuser() Then
                                        settings.Load(settingsXml)
                                        frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                                    Else
                                        If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                                            settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                                        End If
                                        frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                                    End If
                                    tcSide200.SelectedTab = frmBrw.NewTab
                                    frmBrw.handlerSide(frmBrw.g1)
                                    frmBrw.pnTop.Visible = False
                                    frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                                    frmBrw.loadBookmarkBar()
                                    MyGCCollect.mediumObject()
                                    My.Settings.SelectedTabControl = "Side"
                                End Sub)
        frmtops.RunSynchronously()
        frmtops.Wait(100)
        If frmtops.IsCompleted Then
            frmtops.Dispose()
            MyGCCollect.collectMe(frmtops)
        End If
    End Sub

    ''' <summary>
    ''' Opens url in a selected centre tab with the top panel hidden. The bookmark bar is not loaded
    ''' and SelectedTabControl is not changed.
    ''' </summary>
    Public Sub addNewTabUrl(url As String)
        Dim st As New Task(Sub()
                               Dim frmBrw As New frmBrowser()
                               frmBrw.NewTab.BorderStyle = BorderStyle.None
                               frmBrw.g1.Name = "gwb"
                               tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1, frmBrw.NewTab)
                               frmBrw.g1.Navigate(url)
                               tcCenter200.SelectedTab = frmBrw.NewTab
                               frmBrw.all_handler(frmBrw.g1)
                               frmBrw.pnTop.Visible = False
                               frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                           End Sub)

        st.RunSynchronously()
        st.Wait(100)
        If st.IsCompleted Then
            st.Dispose()
            MyGCCollect.collectMe(st)
        End If

    End Sub
    ''' <summary>
    ''' Side-strip form of addNewTabUrl, wired with handlerSide and inserted before tcSide200's
    ''' placeholder.
    ''' </summary>
    Public Sub addNewTabUrlSide(url As String)

        Dim st As New Task(Sub()
                               Dim frmBrw As New frmBrowser()
                               frmBrw.NewTab.BorderStyle = BorderStyle.None
                               frmBrw.g1.Name = "gwb"
                               tcSide200.TabPages.Insert(tcSide200.TabCount - 1, frmBrw.NewTab)
                               frmBrw.g1.Navigate(url)
                               tcSide200.SelectedTab = frmBrw.NewTab
                               frmBrw.handlerSide(frmBrw.g1)
                               frmBrw.pnTop.Visible = False
                               frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                           End Sub)

        st.RunSynchronously()
        st.Wait(100)
        If st.IsCompleted Then
            st.Dispose()
            MyGCCollect.collectMe(st)
        End If

    End Sub
    ''' <summary>
    ''' A minimal selected centre tab: insert, navigate, select and wire handlers. pnTop and the
    ''' bookmark bar are left as frmBrowser sets them.
    ''' </summary>
    Public Sub addNewTabUrlGroup(url As String)
        Dim st As New Task(Sub()
                               Dim frmBrw As New frmBrowser()
                               frmBrw.NewTab.BorderStyle = BorderStyle.None
                               frmBrw.g1.Name = "gwb"
                               tcCenter200.TabPages.Insert(tcCenter200.TabCount - 1, frmBrw.NewTab)
                               frmBrw.g1.Navigate(url)
                               tcCenter200.SelectedTab = frmBrw.NewTab
                               frmBrw.all_handler(frmBrw.g1)
                           End Sub)

        st.RunSynchronously()
        st.Wait(100)
        If st.IsCompleted Then
            st.Dispose()
            MyGCCollect.collectMe(st)
        End If
    End Sub
    ''' <summary>
    ''' Side-strip form of addNewTabUrlGroup.
    ''' </summary>
    Public Sub addNewTabUrlSideGroup(url As String)
        Dim st As New Task(Sub()
                               Dim frmBrw As New frmBrowser()
                               frmBrw.NewTab.BorderStyle = BorderStyle.None
                               frmBrw.g1.Name = "gwb"
                               tcSide200.TabPages.Insert(tcSide200.TabCount - 1, frmBrw.NewTab)
                               frmBrw.g1.Navigate(url)
                               tcSide200.SelectedTab = frmBrw.NewTab
                               frmBrw.handlerSide(frmBrw.g1)
                           End Sub)
        st.RunSynchronously()
        st.Wait(100)
        If st.IsCompleted Then
            st.Dispose()
            MyGCCollect.collectMe(st)
        End If
    End Sub

    ''' <summary>
    ''' On first run this writes a bookmarks file with a "Social" folder of five starter links and
    ''' an unnamed folder, both owned by the current user. When the file already exists, it only
    ''' refreshes the favourites tree and the link bar. The first-run branch does not refresh them.
    ''' </summary>
    Friend Sub dFav()

        If Not File.Exists(favXml) Then
            Dim favDoc As XmlDocument = New XmlDocument()
            Dim newElement As XmlElement = CType(favDoc.CreateElement("ListOfBookmarks"), XmlElement)
            Dim ni As XmlElement = CType(favDoc.CreateElement("Folder"), XmlElement)
            ni.SetAttribute("folderName", "Social")
            ni.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            favDoc.AppendChild(newElement)
            newElement.AppendChild(ni)


            Dim itm As XmlElement = CType(favDoc.CreateElement("item"), XmlElement)
            itm.SetAttribute("url", "https://www.google.com")
            itm.SetAttribute("name", "Google")
            ' The starter items carry "sys" in their own UserName attribute, while the folder that
            ' holds them carries the current user.
            itm.SetAttribute("UserName", eUserNameXml("sys"))
            ni.AppendChild(itm)

            itm = CType(favDoc.CreateElement("item"), XmlElement)
            itm.SetAttribute("url", "https://www.facebook.com")
            itm.SetAttribute("name", "Facebook")
            itm.SetAttribute("UserName", eUserNameXml("sys"))
            ni.AppendChild(itm)

            itm = CType(favDoc.CreateElement("item"), XmlElement)
            itm.SetAttribute("url", "https://www.yahoo.com")
            itm.SetAttribute("name", "Yahoo")
            itm.SetAttribute("UserName", eUserNameXml("sys"))
            ni.AppendChild(itm)

            itm = CType(favDoc.CreateElement("item"), XmlElement)
            itm.SetAttribute("url", "https://www.youtube.com")
            itm.SetAttribute("name", "Youtube")
            itm.SetAttribute("UserName", eUserNameXml("sys"))
            ni.AppendChild(itm)

            itm = CType(favDoc.CreateElement("item"), XmlElement)
            itm.SetAttribute("url", "https://www.twitter.com")
            itm.SetAttribute("name", "Twitter")
            itm.SetAttribute("UserName", eUserNameXml("sys"))
            ni.AppendChild(itm)

            ' addFavorit puts ungrouped bookmarks only into an existing empty-named folder
            ' belonging to the user. Without this folder, such bookmarks would not be added at
            ' all.
            Dim ni2 As XmlElement = CType(favDoc.CreateElement("Folder"), XmlElement)
            ni2.SetAttribute("folderName", "")
            ni2.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            favDoc.AppendChild(newElement)
            newElement.AppendChild(ni2)

            favDoc.Save(favXml)
        Else
            showFavorites()
            showFavOnLinkBar()
        End If
    End Sub
    Private Sub showUrlCbo()
    End Sub

    ''' <summary>
    ''' Adds a bookmark for url under the current user: into the folder named groupName, or into the
    ''' user's unnamed folder when groupName is empty. It then saves the file and refreshes
    ''' whichever bookmark views are visible.
    ''' </summary>
    Public Sub addFavorit(ByVal url As String, ByVal name As String, ByVal groupName As String)
        Dim favDoc As XmlDocument = New XmlDocument()
        Dim newElement As XmlElement = CType(favDoc.CreateElement("Folder"), XmlElement)
        Dim nu As XmlElement = CType(favDoc.CreateElement("item"), XmlElement)

        ' With no file, a new root and one folder are built. InsertAfter with the folder's
        ' FirstChild, which is Nothing on a new element, places the item as the folder's first
        ' child.
        If Not File.Exists(favXml) Then
            favDoc.AppendChild(favDoc.CreateElement("ListOfBookmarks"))
            If Not groupName.Equals(String.Empty) Then
                newElement.SetAttribute("folderName", groupName)
                newElement.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                favDoc.DocumentElement.AppendChild(newElement)
                nu.SetAttribute("url", url)
                nu.SetAttribute("name", name)
                nu.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                newElement.InsertAfter(nu, newElement.FirstChild)

            Else
                newElement.SetAttribute("folderName", "")
                newElement.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                favDoc.DocumentElement.AppendChild(newElement)

                nu.SetAttribute("url", url)
                nu.SetAttribute("name", name)
                nu.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                newElement.InsertAfter(nu, newElement.FirstChild)
            End If

        Else
            favDoc.Load(favXml)
            If Not groupName.Equals(String.Empty) Then
                ' With a file, the item goes at the end of any folder whose folderName and user
                ' both match. One node is reused, and inserting a node already in the tree moves
                ' it, so with several matching folders it ends up in the last one. With no match,
                ' the file is saved unchanged.
                For Each ele As XmlElement In favDoc.DocumentElement.ChildNodes
                    If ele.GetAttribute("folderName").Equals(groupName) Then
                        If dUserNameXml(ele.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            nu.SetAttribute("url", url)
                            nu.SetAttribute("name", name)
                            nu.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                            ele.InsertAfter(nu, ele.LastChild)
                        End If
                    End If
                Next
            Else

                For Each ename As XmlElement In favDoc.DocumentElement.ChildNodes
                    If ename.GetAttribute("folderName").Equals(String.Empty) Then
                        If dUserNameXml(ename.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            nu.SetAttribute("url", url)
                            nu.SetAttribute("name", name)
                            nu.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                            ename.InsertAfter(nu, ename.LastChild)
                        End If
                    End If
                Next
            End If
        End If
        ' The save runs on every path, including the case where nothing was added.
        favDoc.Save(favXml)
        ' Views are rebuilt only when they are visible, so a hidden tree or link bar picks up the
        ' change when it is next shown.
        If favTreeView.Visible = True Then
            showFavorites()
        End If
        If msBarFav.Visible = True Then
            showFavOnLinkBar()
        End If
    End Sub
    ''' <summary>
    ''' Records a visit of url for the current user in historyXml and counts repeats. An earlier
    ''' matching entry is removed, and its times value plus one goes on the new entry, which is
    ''' placed first, so the file runs from the most recent visit downward. Example: an entry with
    ''' times "4" is removed and the new top entry carries 5.
    ''' </summary>
    Private Sub addHistory(name As String, url As String, ByVal data As String)
        Dim maxInt As Integer = 1
        Dim hisDoc As New XmlDocument
        Dim hElement As XmlElement = hisDoc.CreateElement("history")
        Dim nu As XmlElement = hisDoc.CreateElement("item")
        nu.SetAttribute("url", url)
        ' data is stored as given in lastVisited; no format is imposed here.
        nu.SetAttribute("lastVisited", data)
        nu.SetAttribute("friendlyName", name)
        nu.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))

        ' A missing file gets a root holding just this item, counted once.
        If Not File.Exists(historyXml) Then
            hisDoc.AppendChild(hElement)
            nu.SetAttribute("times", "1")
            hElement.AppendChild(nu)
            hisDoc.Save(historyXml)
        Else
            hisDoc.Load(historyXml)
            For Each history As XmlElement In hisDoc.DocumentElement.ChildNodes
                ' A url seen under another user does not match, so each user's count is kept
                ' separately.
                If history.GetAttribute("url").Equals(url.ToString) AndAlso dUserNameXml(history.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    ' times must parse as an integer, or Integer.Parse throws and nothing is
                    ' saved.
                    maxInt = Integer.Parse(history.GetAttribute("times")) + 1
                    hisDoc.DocumentElement.RemoveChild(history)
                    ' Exit For has to follow RemoveChild at once, because the loop is enumerating
                    ' the same ChildNodes list it has just changed.
                    Exit For
                Else
                    nu.SetAttribute("url", url.ToString)
                    nu.SetAttribute("times", "1")
                    hElement.AppendChild(nu)
                End If
            Next
            ' maxInt stays 1 when no earlier entry matched, so a first visit is recorded with
            ' times 1.
            nu.SetAttribute("times", maxInt.ToString)
            hisDoc.DocumentElement.InsertBefore(nu, hisDoc.DocumentElement.FirstChild)
            hisDoc.Save(historyXml)
        End If

    End Sub

    ''' <summary>
    ''' Closes the centre tab at position id, then updates the window around the new selection: the
    ''' link bar, the address box, focus, and a closed window when no page is left.
    ''' </summary>
    Public Sub closeTab(ByVal id As Integer)
        Dim tcloseT As New Task(Sub()
                                    Dim selectG1 As GeckoWebBrowser = Nothing

                                    selectG1 = getCurrentBrowser()

                                    Dim index As Integer = 0
                                    If selectG1 IsNot Nothing Then
                                        Dim nCot As Control = TryCast(selectG1, Control)
                                        ' The browser sits directly on its tab page; the position
                                        ' stays 0 when there is no current browser.
                                        index = tcCenter200.TabPages.IndexOf(nCot.Parent)
                                    End If

                                    ' IndexOf returns -1 when the current browser's parent is not
                                    ' a page of tcCenter200, and then nothing is removed.
                                    If index >= 0 Then
                                        ' Removing before adding leaves at most one subscription
                                        ' however many closes happen before the next idle, so
                                        ' getUrlFromNewTab runs once after the removal settles.
                                        RemoveHandler Application.Idle, AddressOf getUrlFromNewTab

                                        removeRangeWithoutControl(id, tcCenter200)

                                        AddHandler Application.Idle, AddressOf getUrlFromNewTab
                                    End If

                                    ' A count of 1 means only the trailing placeholder is left,
                                    ' and at that point the whole window closes.
                                    If tcCenter200.TabCount = 1 Then
                                        Me.Close()
                                    End If
                                    If msBarFav.Visible = True Then
                                        showFavOnLinkBar()
                                    End If

                                    ' The address box of the newly selected tab's frmBrowser is
                                    ' filled from the current browser's url.
                                    If tcCenter200.GetTotal(2) AndAlso frmBrowsers() IsNot Nothing Then
                                        frmBrowsers().txtUrl.Text = getCurrentBrowser().Url.ToString()
                                    End If
                                    If frmBrowsers() IsNot Nothing Then
                                        ' Focus goes back to the current browser so keyboard input
                                        ' follows the newly selected tab.
                                        getCurrentBrowser().Focus()
                                    End If
                                    myGcc()
                                End Sub)
        tcloseT.RunSynchronously()
        tcloseT.Wait(100)
        If tcloseT.IsCompleted Then
            tcloseT.Dispose()
            MyGCCollect.collectMe(tcloseT)
        End If
    End Sub

    ''' <summary>
    ''' Side-strip form of closeTab. When the side strip empties, its panel collapses instead of the
    ''' window closing, and there is no link bar refresh.
    ''' </summary>
    Friend Sub closeTabSide(ByVal id As Integer)
        Dim tcloseT As New Task(Sub()
                                    Dim selectG1 As GeckoWebBrowser = Nothing
                                    selectG1 = getCurrentBrowserSide()

                                    Dim index As Integer = 0
                                    If selectG1 IsNot Nothing Then
                                        Dim nCot As Control = TryCast(selectG1, Control)
                                        index = tcSide200.TabPages.IndexOf(nCot.Parent)
                                    End If

                                    If index >= 0 Then

                                        RemoveHandler Application.Idle, AddressOf getUrlFromNewTabSide

                                        removeRangeWithoutControlSide(id, tcSide200)

                                        AddHandler Application.Idle, AddressOf getUrlFromNewTabSide
                                    End If

                                    If tcSide200.TabCount = 1 Then
                                        ' Collapsing Panel2 hides the side strip while the main
                                        ' window stays open.
                                        Me.scSecondaryBrowser.Panel2Collapsed = True
                                    End If

                                    If tcSide200.GetTotal(2) AndAlso frmBrowsers(tcSide200) IsNot Nothing Then
                                        ' The side frmBrowser's address box is filled from
                                        ' tcSide200's current browser.
                                        frmBrowsers(tcSide200).txtUrl.Text = getCurrentBrowserSide().Url.ToString()
                                    End If
                                    If frmBrowsers(tcSide200) IsNot Nothing Then
                                        getCurrentBrowserSide().Focus()
                                    End If
                                    myGcc()
                                End Sub)
        tcloseT.RunSynchronously()
        tcloseT.Wait(100)
        If tcloseT.IsCompleted Then
            tcloseT.Dispose()
            MyGCCollect.collectMe(tcloseT)
        End If
    End Sub

    ''' <summary>
    ''' Removes the tab at id from tc and selects its neighbour: the tab that slides into its place,
    ''' or the one on its left when it was the last page before the new-tab tab.
    ''' </summary>
    Friend Sub removeRangeWithoutControl(ByVal id As Integer, ByVal tc As TabControlButton)
        ' The bound excludes the placeholder's index. Example: with three pages and the
        ' placeholder, TabCount is 4. Closing id 2 leaves TabCount 3 and selects Math.Min(2, 1) =
        ' 1, the left neighbour. Closing id 0 selects Math.Min(0, 1) = 0, the page that slid in.
        ' Closing the only page leaves TabCount 1 and selects nothing.
        If id < 0 OrElse id >= tc.TabCount - 1 Then Return
        ' The browser is taken from the page's first control. If that control is not a
        ' GeckoWebBrowser, TryCast gives Nothing and the page is removed without stopping
        ' anything.
        Dim wb As GeckoWebBrowser = TryCast(tc.TabPages(id).Controls(0), GeckoWebBrowser)
        If wb IsNot Nothing Then
            ' Stop and Dispose run while the page still belongs to the strip, so loading ends
            ' before the tab disappears.
            wb.Stop()
            wb.Dispose()
        End If
        tc.TabPages.RemoveAt(id)
        If tc.TabCount > 1 Then tc.SelectedIndex = Math.Min(id, tc.TabCount - 2)
        MyGCCollect.collectMe(wb)
    End Sub

    ''' <summary>
    ''' A separate entry point for the side strip that does exactly what removeRangeWithoutControl
    ''' does.
    ''' </summary>
    Friend Sub removeRangeWithoutControlSide(ByVal id As Integer, ByVal tc As TabControlButton)
        removeRangeWithoutControl(id, tc)
    End Sub

    ''' <summary>
    ''' The frmBrowser that built the selected tab of tc (the centre strip by default).
    ''' </summary>
    Friend Function frmBrowsers(Optional ByVal tc As TabControl = Nothing) As frmBrowser
        ' Each page maps to its frmBrowser through the page's Tag. A selected page whose Tag holds
        ' anything else yields Nothing, and so does a strip with no selection.
        If tc Is Nothing Then tc = tcCenter200
        If tc.SelectedTab Is Nothing Then Return Nothing
        Return TryCast(tc.SelectedTab.Tag, frmBrowser)
    End Function

    ''' <summary>
    ''' Runs once when the strip has settled after a close (unless the window is gone): the selected tab's page shows its
    ''' address, title and icon again.
    ''' </summary>
    Private Sub getUrlFromNewTab(sender As Object, e As EventArgs)
        ' Unsubscribing first makes this a one-shot handler. closeTab adds it again for each
        ' close.
        RemoveHandler Application.Idle, AddressOf getUrlFromNewTab
        If Not IsDisposed AndAlso frmBrowsers() IsNot Nothing Then frmBrowsers().refreshTabs(tcCenter200)
    End Sub

    ''' <summary>
    ''' Side-strip form of getUrlFromNewTab, refreshing tcSide200 through its own selected
    ''' frmBrowser.
    ''' </summary>
    Private Sub getUrlFromNewTabSide(sender As Object, e As EventArgs)
        RemoveHandler Application.Idle, AddressOf getUrlFromNewTabSide
        If Not IsDisposed AndAlso frmBrowsers(tcSide200) IsNot Nothing Then frmBrowsers(tcSide200).refreshTabs(tcSide200)
    End Sub

    ''' <summary>
    ''' Opens the side area and a start-page tab in it, like AbrirVentanaLado but with
    ''' addNewTabSide's body inlined. The empty Catch swallows any exception, so a failure can leave
    ''' the panels changed with no new tab.
    ''' </summary>
    Public Sub AbrirVentanaLadoStart()
        Dim start As New Task(Sub()
                                  Try
                                      ' When the outer right panel is collapsed, it is opened with
                                      ' the secondary splitter's Panel2 collapsed and Panel1
                                      ' shown. Otherwise both of the secondary splitter's panels
                                      ' are shown as well.
                                      If scAllBrowser.Panel2Collapsed = True Then
                                          scAllBrowser.Panel2Collapsed = False
                                          scSecondaryBrowser.Panel2Collapsed = True
                                          scSecondaryBrowser.Panel1Collapsed = False
                                      Else
                                          scAllBrowser.Panel2Collapsed = False
                                          scSecondaryBrowser.Panel2Collapsed = False
                                          scSecondaryBrowser.Panel1Collapsed = False
                                      End If

                                      Dim frmBrw As New frmBrowser()
                                      frmBrw.NewTab.BorderStyle = BorderStyle.None
                                      frmBrw.g1.Name = "gwb"
                                      tcSide200.TabPages.Insert(tcSide200.TabCount - 1, frmBrw.NewTab)
                                      ' The settings file follows the same two-file rule as the
                                      ' tab openers, and the loaded document stays in the shared
                                      ' settings field.
                                      If getCurrentuser() Then
                                          settings.Load(settingsXml)
                                          frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                                      Else
                                          If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                                              settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                                          End If
                                          frmBrw.g1.Navigate(startHomePage(CBool(settings.DocumentElement.ChildNodes(14).Attributes(0).Value)))
                                      End If
                                      tcSide200.SelectedTab = frmBrw.NewTab
                                      frmBrw.handlerSide(frmBrw.g1)
                                      frmBrw.pnTop.Visible = False
                                      frmBrw.pnTop.ContextMenuStrip = frmBrw.toolBarContextMenu
                                      frmBrw.loadBookmarkBar()
                                      MyGCCollect.mediumObject()
                                      ' "Side" is recorded so later actions treat the side strip
                                      ' as the one in use.
                                      My.Settings.SelectedTabControl = "Side"
                                  Catch

                                  End Try
                              End Sub)
        start.RunSynchronously()
        start.Wait(100)
        If start.IsCompleted Then
            start.Dispose()
            MyGCCollect.collectMe(start)
        End If
    End Sub


    ''' <summary>
    ''' Applies the same panel logic, then addNewTabSide builds the tab. Afterwards the global
    ''' settings file is loaded into settings, replacing any per-user document loaded for the tab.
    ''' Exceptions are swallowed here as well.
    ''' </summary>
    Public Sub AbrirVentanaLado()
        Try
            If scAllBrowser.Panel2Collapsed = True Then
                scAllBrowser.Panel2Collapsed = False
                scSecondaryBrowser.Panel2Collapsed = True
                scSecondaryBrowser.Panel1Collapsed = False
            Else
                scAllBrowser.Panel2Collapsed = False
                scSecondaryBrowser.Panel2Collapsed = False
                scSecondaryBrowser.Panel1Collapsed = False
            End If

            addNewTabSide()

            settings.Load(settingsXml)
            My.Settings.SelectedTabControl = "Side"
        Catch

        End Try

    End Sub


End Class
