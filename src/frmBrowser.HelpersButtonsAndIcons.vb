' Supports the browser form with tab refreshing, toolbar and menu handlers, and favicon lookup,
' all acting on the shared browser g1 and on tab controls owned by frmMain. refreshTabs sets each
' tab's icon, tooltip and text from what the tab holds, and the address box from its browser
' pages. The button handlers open helper forms positioned at the cursor, and most end with
' refreshControls. Icons flow from sharedIconIndex through showIcon_Img, which checks the icon
' index file at urlIConXml and the imgList16 cache before calling getFavicon. GetWebImage
' downloads through the default proxy and falls back to getFaviconFromGoogle, which saves the icon
' under the user's Data\Icons folder and records it with AddUrlIcon.
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Gecko
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Web

Partial Public Class frmBrowser
    Inherits System.Windows.Forms.Form

#Region "Others"

    ''' <summary>
    ''' Tab kind is decided by the key of a contained control: "gwb" for a browser, "pnBrowser" for
    ''' the settings panel and "dcb" for downloads. Any exception ends the refresh silently through
    ''' the empty Catch.
    ''' </summary>
    Friend Sub refreshTabs(ByVal tc As TabControl)
        Try
            ' If no tab is selected this is -1, so no page matches it and every visited page takes
            ' the Else branch.
            Dim img As Integer = tc.TabPages.IndexOf(tc.SelectedTab)
            ' The upper bound TabCount - 2 leaves the last page out, e.g. with 4 pages only
            ' indexes 0 to 2 are visited.
            For index As Integer = 0 To tc.TabCount - 2
                If img = index Then
                    If tc.TabPages(index).Controls.ContainsKey("gwb") Then
                        ' Takes the first control on the page as the browser; if it is another
                        ' type the DirectCast throws and the Catch ends the refresh.
                        Dim m_browser As GeckoWebBrowser = DirectCast(tc.TabPages(index).Controls(0), GeckoWebBrowser)
                        If Not (m_browser) Is Nothing Then
                            ' A page containing an element with id fav47 gets the home icon and
                            ' t20 as address and tooltip, and Return ends the whole loop at that
                            ' page.
                            If Not DirectCast(m_browser.Document, GeckoDomDocument).GetElementById("fav47") Is Nothing Then
                                ' Each time this runs one more image is appended to the list, and
                                ' the index points at that newest entry.
                                tc.ImageList.Images.Add(My.Resources.iHomePage)
                                tc.TabPages(index).ImageIndex = tc.ImageList.Images.Count - 1
                                txtUrl.Text = t20
                                tc.TabPages(index).ToolTipText = t20
                                Return
                            End If
                            ' Only the selected tab sets the main window title, as page title
                            ' followed by the product name.
                            frmMain.Text = m_browser.DocumentTitle & " - " & Application.ProductName
                            urlLength(m_browser, tc.TabPages(index))
                            txtUrl.Text = m_browser.Url.ToString()
                            tc.TabPages(index).ToolTipText = m_browser.Url.ToString()
                            ' The icon index comes from frmMain.faviconIndex for the page's full
                            ' URL.
                            tc.TabPages(index).ImageIndex = frmMain.faviconIndex(m_browser.Url.ToString())
                        End If
                    ElseIf tc.TabPages(index).Controls.ContainsKey("pnBrowser") Then
                        ' The pnBrowser panel is the one btnSettings_Click names and inserts, so
                        ' that tab gets the home icon and the fixed settings text.
                        tc.ImageList.Images.Add(My.Resources.iHomePage)
                        tc.TabPages(index).ImageIndex = tc.ImageList.Images.Count - 1
                        tc.TabPages(index).Text = "bellanex:settings"
                    ElseIf tc.TabPages(index).Controls.ContainsKey("dcb") Then
                        tc.ImageList.Images.Add(My.Resources.iHomePage)
                        tc.TabPages(index).ImageIndex = tc.ImageList.Images.Count - 1
                        tc.TabPages(index).Text = "bellanex:downloads"
                    End If
                Else
                    If tc.TabPages(index).Controls.ContainsKey("gwb") Then
                        Dim m_browser As GeckoWebBrowser = DirectCast(tc.TabPages(index).Controls(0), GeckoWebBrowser)
                        If Not (m_browser) Is Nothing Then
                            If Not DirectCast(m_browser.Document, GeckoDomDocument).GetElementById("fav47") Is Nothing Then
                                tc.ImageList.Images.Add(My.Resources.iHomePage)
                                tc.TabPages(index).ImageIndex = tc.ImageList.Images.Count - 1
                                txtUrl.Text = t20
                                tc.TabPages(index).ToolTipText = t20
                                Return
                            End If
                            txtUrl.Text = m_browser.Url.ToString()
                            urlLength(m_browser, tc.TabPages(index))
                            tc.TabPages(index).ImageIndex = frmMain.faviconIndex(m_browser.Url.ToString())
                            tc.TabPages(index).ToolTipText = m_browser.Url.ToString()
                        End If
                    ElseIf tc.TabPages(index).Controls.ContainsKey("pnBrowser") Then
                        tc.ImageList.Images.Add(My.Resources.iHomePage)
                        tc.TabPages(index).ImageIndex = tc.ImageList.Images.Count - 1
                        tc.TabPages(index).Text = "bellanex:settings"
                    ElseIf tc.TabPages(index).Controls.ContainsKey("dcb") Then
                        tc.ImageList.Images.Add(My.Resources.iHomePage)
                        tc.TabPages(index).ImageIndex = tc.ImageList.Images.Count - 1
                        tc.TabPages(index).Text = "bellanex:downloads"

                    End If
                End If
            Next index
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' When IsMenuBarTrue returns False the favorites bar is hidden; otherwise its visibility is
    ''' left as it is.
    ''' </summary>
    Friend Sub loadBookmarkBar()
        If IsMenuBarTrue() Then
            Dim f As Boolean = msBarFav.Visible
        Else
            msBarFav.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Other forms read and replace g1 through this property, and every button handler here acts on
    ''' whatever browser it holds.
    ''' </summary>
    Friend Property gwb() As GeckoWebBrowser

        Get
            Return g1
        End Get
        Set(ByVal value As GeckoWebBrowser)
            g1 = value
        End Set
    End Property
    ''' <summary>
    ''' True when the SelectedTabControl setting is "Center"; callers use it to pick tcCenter200
    ''' over tcSide200 and addNewTabUrl over addNewTabUrlSide.
    ''' </summary>
    Friend Function getSelectedBrowser() As Boolean
        If My.Settings.SelectedTabControl = "Center" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True only when the CurrentUser setting is exactly "sys".
    ''' </summary>
    Friend Function getCurrentuser() As Boolean
        If My.Settings.CurrentUser = "sys" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the selected tab's first control as a browser; with no selected tab, no controls or
    ''' another control type, it calls MyGCCollect.smallObject and returns Nothing.
    ''' </summary>
    Public Function getCurrentBrowser(ByVal tc As TabControl) As GeckoWebBrowser
        Try
            Return DirectCast(tc.SelectedTab.Controls(0), GeckoWebBrowser)
        Catch
            MyGCCollect.smallObject()
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns 0 unless a control on the selected tab equals elementAt, in which case that
    ''' control's TabIndex is returned.
    ''' </summary>
    Private Function getCurrentControl(ByVal tc As TabControl) As Integer
        Dim index As Integer = 0
        Dim elementAt As TextBox = Nothing
        For Each c As Control In tc.SelectedTab.Controls

            If c.Equals(elementAt) Then
                index = c.TabIndex
                Return index
            End If
        Next
        Return index
    End Function
    ''' <summary>
    ''' Expects the RichTextBox to be the third control (index 2) of the selected tab; anything else
    ''' yields Nothing.
    ''' </summary>
    Public Function getCurrentTextBox(ByVal tc As TabControl) As RichTextBox
        Try

            Return DirectCast(tc.SelectedTab.Controls(2), RichTextBox)
        Catch

            MyGCCollect.smallObject()
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' True returns the home resource; False reloads settings from settingsXml and reads the first
    ''' attribute of the root's sixth child (ChildNodes index 5), which throws if the root has fewer
    ''' than six children.
    ''' </summary>
    Private Function startHomePage(ByVal hp As Boolean) As String
        Dim b As Boolean = True
        Select Case hp
            Case b
                Return My.Resources.home

            Case Else
                settings.Load(settingsXml)
                Return settings.DocumentElement.ChildNodes.Item(5).Attributes(0).Value

        End Select
        Return String.Empty
    End Function
    Public Shared Function IsValidUrl(ByVal url As String) As Boolean
        Try
            Return Regex.IsMatch(url, "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function IsValidIP(ByVal ipAddress As String) As Boolean
        Return Regex.IsMatch(ipAddress, "^(25[0-5]|2[0-4]\d|[0-1]?\d?\d)(\.(25[0-5]|2[0-4]\d|[0-1]?\d?\d)){3}$")
    End Function

    ''' <summary>
    ''' Broken and Insecure pages get light red; Secure and every other state get light green.
    ''' </summary>
    Public Function getSecurityBrowser(ByVal wb As GeckoWebBrowser) As Color
        Select Case wb.SecurityState
            Case GeckoSecurityState.Secure
                Return Color.FromArgb(192, 255, 192) 'light green
            Case GeckoSecurityState.Broken
                Return Color.FromArgb(255, 192, 192) 'light red
            Case GeckoSecurityState.Insecure
                Return Color.FromArgb(255, 192, 192)  'light red
            Case Else
                Return Color.FromArgb(192, 255, 192) 'light green
        End Select
    End Function
    ''' <summary>
    ''' Keeps one history entry per URL and user, with a visit counter, most recent first. If an
    ''' entry exists, its times value plus one goes to the new item and the old node is removed;
    ''' e.g. times="3" becomes a new first item with times="4". Without a match count stays 1.
    ''' </summary>
    Private Sub addHistory(ByVal name As String, ByVal url As String, ByVal data As String)
        Dim doc As New XmlDocument
        Dim history As XmlElement = doc.CreateElement("history")
        Dim count As Integer = 1 ' for default value 1
        Dim item As XmlElement = doc.CreateElement("item")
        item.SetAttribute("url", url)
        item.SetAttribute("lastVisited", data)
        item.SetAttribute("friendlyName", name)
        ' User names are stored through eUserNameXml and compared after dUserNameXml, so the two
        ' have to stay inverse for matching to work.
        item.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))

        ' First visit ever creates the file with a history root holding this single item.
        If Not File.Exists(historyXml) Then
            doc.AppendChild(history)
            item.SetAttribute("times", "1") ' this is first time...
            history.AppendChild(item)
            doc.Save(historyXml)
            Return
        End If

        doc.Load(historyXml)
        For Each s As XmlElement In doc.DocumentElement.ChildNodes()
            If s.GetAttribute("url").Equals(url.ToString) AndAlso dUserNameXml(s.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                ' Integer.Parse throws on a missing or non-numeric times attribute, and nothing
                ' here catches it.
                count = Integer.Parse(s.GetAttribute("times")) + 1
                ' now delete this node...
                doc.DocumentElement.RemoveChild(s)
                ' Leaving the loop right after RemoveChild avoids continuing to enumerate the
                ' child list that was just changed.
                Exit For
            End If
            item.SetAttribute("url", url.ToString)
            item.SetAttribute("times", "1")
            history.AppendChild(item)
        Next
        ' insert new item in your list...
        item.SetAttribute("times", count.ToString())
        ' insert in first node in visited list 
        doc.DocumentElement.InsertBefore(item, doc.DocumentElement.FirstChild)
        ' The whole document is rewritten on every call.
        doc.Save(historyXml)
    End Sub

    ''' <summary>
    ''' The ProgressBarColor value is cast to its integer and passed as the message parameter to the
    ''' bar's window handle.
    ''' </summary>
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As ProgressBar, ByVal ProgressBar_Color As ProgressBarColor)
        Const PBM_SETSTATE As Integer = 1040

        SendMessage(ProgressBar_Name.Handle, PBM_SETSTATE, CInt(ProgressBar_Color), 0)
    End Sub


#End Region

#Region "Buttons Click"
    ''' <summary>
    ''' Gets fresh print settings from the XPCOM print-settings service and switches g1's content
    ''' viewer into page mode with them; g1.WebBrowserFocus has to be queryable as a doc shell.
    ''' </summary>
    Private Sub documentView()
        Dim ps As nsIPrintSettings
        Dim pss As nsIPrintSettingsService
        pss = Xpcom.GetService(Of nsIPrintSettingsService)("@mozilla.org/gfx/printsettings-service;1")
        ps = pss.GetNewPrintSettingsAttribute()
        Dim ds As nsIDocShell = Xpcom.QueryInterface(Of nsIDocShell)(g1.WebBrowserFocus)
        ds.GetContentViewerAttribute() _
            .SetPageMode(True, ps)
    End Sub

    ''' <summary>
    ''' Tag works as a toggle: any value other than 1 enters page mode and stores 1, and the next
    ''' click stores 0 and reloads the page to leave it.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        If btnRead.Tag <> 1 Then
            btnRead.Tag = 1
            documentView()
        Else
            btnRead.Tag = 0
            g1.Reload()
        End If
    End Sub

    ''' <summary>
    ''' The share dialog opens modally with its right edge at the cursor, e.g. cursor X 900 and
    ''' width 300 place it at X 600.
    ''' </summary>
    Private Sub btnShare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShare.Click
        frmShareOnline.wb = g1
        frmShareOnline.StartPosition = FormStartPosition.Manual
        frmShareOnline.Location = New Point(MousePosition.X - frmShareOnline.Width, MousePosition.Y)
        frmShareOnline.ShowDialog()
        refreshControls()
    End Sub
    ''' <summary>
    ''' Nothing happens when the history has no earlier page.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If g1.CanGoBack = True Then
            btnBack.Enabled = g1.CanGoBack
            g1.GoBack()
            refreshControls()
        End If
    End Sub
    ''' <summary>
    ''' Nothing happens when there is no forward page.
    ''' </summary>
    Private Sub btnFoward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFoward.Click
        If g1.CanGoForward = True Then
            btnBack.Enabled = g1.CanGoForward
            g1.GoForward()
            refreshControls()
        End If
    End Sub
    ''' <summary>
    ''' CurrentGecko is set before LoadCookies and getSecurityInfo run, and the viewer opens
    ''' modeless at the cursor.
    ''' </summary>
    Private Sub btnSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurity.Click

        frmCookieViewer.StartPosition = FormStartPosition.Manual
        frmCookieViewer.Location = MousePosition
        My.Settings.CurrentGecko = g1
        frmCookieViewer.LoadCookies()
        frmCookieViewer.getSecurityInfo(g1)
        frmCookieViewer.Show()
        refreshControls()

    End Sub
    ''' <summary>
    ''' Stopping swaps the Stop button back to Refresh and halts the tmLoading timer.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        g1.Stop()
        btnStop.Visible = False
        btnRefresh.Visible = True
        tmLoading.Stop()
        refreshControls()
    End Sub
    ''' <summary>
    ''' No reload is issued while the browser is at about:blank.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If g1.Url.Equals("about:blank") = False Then
            g1.Reload()
            refreshControls()
        End If
    End Sub
    ''' <summary>
    ''' The tab's image key is set to its own text, the address box shows the document title, and
    ''' the security button shows parseHost applied to the host.
    ''' </summary>
    Private Sub getStatus(ByVal tc As TabControl)

        tc.SelectedTab.ImageKey = tc.SelectedTab.Text
        urlLength(g1, tc.SelectedTab)
        txtUrl.Text = g1.DocumentTitle
        btnSecurity.Text = parseHost(g1.Url.Host)
    End Sub

    ''' <summary>
    ''' The favorites form receives the full URL and host and opens modeless, right edge at the
    ''' cursor.
    ''' </summary>
    Private Sub btnFav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFav.Click
        frmAddFavorites.StartPosition = FormStartPosition.Manual
        frmAddFavorites.Location = New Point(MousePosition.X - frmAddFavorites.Width, MousePosition.Y)
        frmAddFavorites.url = g1.Url.ToString()
        frmAddFavorites.urlHost = g1.Url.Host
        frmAddFavorites.Show()
        refreshControls()
    End Sub
    ''' <summary>
    ''' If checkTab reports a settings tab on the active tab control, the handler stops there;
    ''' otherwise it builds a new settings tab.
    ''' </summary>
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        If getSelectedBrowser() Then
            If checkTab("bellanex:settings", frmMain.tcCenter200) Then
                Return
            End If
        Else
            If checkTab("bellanex:settings", frmMain.tcSide200) Then
                Return
            End If
        End If
        ' RunSynchronously runs this body on the current thread, so the new controls are created
        ' on the UI thread; the later Wait(200) then finds the task already done.
        Dim task As New Task(Sub()
                                 My.Settings.CurrentGecko = g1
                                 Dim frmInterOption As New frmInternetOption()
                                 frmInterOption.translation()
                                 frmInterOption.pnMajor.Dock = DockStyle.Fill
                                 ' The name pnBrowser is how refreshTabs later recognises this
                                 ' page as the settings tab.
                                 frmInterOption.pnMajor.Name = "pnBrowser"

                                 Dim tp As New TabPage
                                 tp.Controls.Add(frmInterOption.pnMajor)
                                 tp.BorderStyle = BorderStyle.None

                                 If My.Settings.SelectedTabControl = "Center" Then
                                     ' Inserting at TabCount - 1 keeps the existing last page
                                     ' last, e.g. with 3 pages the new one lands at index 2, the
                                     ' page refreshTabs skips stays at the end.
                                     frmMain.tcCenter200.TabPages.Insert(frmMain.tcCenter200.TabCount - 1, tp)
                                     frmMain.tcCenter200.SelectedTab = tp
                                     frmMain.tcCenter200.SelectedTab.Text = "bellanex:settings"
                                     frmMain.tcCenter200.SelectedTab.ImageIndex = 9
                                 Else
                                     frmMain.tcSide200.TabPages.Insert(frmMain.tcSide200.TabCount - 1, tp)
                                     frmMain.tcSide200.SelectedTab = tp
                                     frmMain.tcSide200.SelectedTab.Text = "bellanex:settings"
                                     frmMain.tcSide200.SelectedTab.ImageIndex = 9
                                 End If
                                 refreshControls()
                             End Sub)
        task.RunSynchronously()
        task.Wait(200)
        ' The task is disposed only once it has finished or been cancelled.
        If task.IsCompleted Or task.IsCanceled Then
            task.Dispose()
        End If
        task = Nothing
    End Sub
    ''' <summary>
    ''' Only controls of NewTab that currently have focus are repainted.
    ''' </summary>
    Private Sub refreshControls()
        For Each XX As Control In NewTab.Controls
            If XX.Focused = True Then
                XX.Refresh()
            End If
        Next
    End Sub

    ''' <summary>
    ''' A visible frm2 is closed; otherwise it is sized to the browser's client area and placed over
    ''' it. In side mode it shifts right by the form width minus Panel2 width plus 4, e.g. width
    ''' 1200 and Panel2 500 give X = frmMain.X + 704.
    ''' </summary>
    Private Sub btnLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLight.Click
        If frm2.Visible = True Then
            frm2.Close()
        Else
            If getSelectedBrowser() = True Then
                frm2.StartPosition = FormStartPosition.Manual
                frm2.Location = New Point(frmMain.Location.X + 8, frmMain.Location.Y + 83)
                frm2.Size = g1.ClientSize
                frm2.Show()
            Else
                Dim w As Integer = (frmMain.Width - frmMain.scAllBrowser.Panel2.Width)
                frm2.StartPosition = FormStartPosition.Manual
                frm2.Location = New Point(frmMain.Location.X + (w + 4), frmMain.Location.Y + 83)
                frm2.Size = g1.ClientSize
                frm2.Show()
            End If
        End If
        refreshControls()
    End Sub
    ''' <summary>
    ''' The downloader gets youtubeUrl; if building or showing it throws, the handler returns
    ''' without refreshControls.
    ''' </summary>
    Private Sub btnYoutubeDownloader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYoutubeDownloader.Click
        Try
            Dim frmYo As New frmYoutubeDownloader(youtubeUrl)
            frmYo.StartPosition = FormStartPosition.Manual
            frmYo.Location = New Point(MousePosition.X - frmYo.Width, MousePosition.Y)
            frmYo.ShowDialog()
        Catch
            Return
        End Try
        refreshControls()
    End Sub

    ''' <summary>
    ''' Both branches hide the button and set countPopUp to 1; an invalid popUpOnce URL only shows
    ''' the t26 message instead of opening frmPopUp.
    ''' </summary>
    Private Sub btnPopUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPopUp.Click
        If IsValidUrl(My.Settings.popUpOnce) = False Then
            MessageBox.Show(t26 & " " & My.Settings.popUpOnce, My.Settings.popUpSiteName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnPopUp.Visible = False
            countPopUp = 1
        Else
            frmPopUp.host = My.Settings.popUpSiteName
            frmPopUp.url = My.Settings.popUpOnce
            frmPopUp.StartPosition = FormStartPosition.Manual
            frmPopUp.Location = New Point(MousePosition.X - frmPopUp.Width, MousePosition.Y)
            btnPopUp.Visible = False
            countPopUp = 1
            frmPopUp.Show()
        End If
    End Sub

#End Region

#Region " Brower menus "
    ''' <summary>
    ''' The stored adress is navigated only if it passes IsValidUrl.
    ''' </summary>
    Private Sub openToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openToolStripMenuItem2.Click
        If IsValidUrl(adress) Then
            g1.Navigate(adress)
        End If
    End Sub
    ''' <summary>
    ''' A valid adress opens in a new tab on whichever tab control getSelectedBrowser selects.
    ''' </summary>
    Private Sub openInNewWindowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openInNewWindowToolStripMenuItem1.Click
        If IsValidUrl(adress) Then
            If getSelectedBrowser() Then
                frmMain.addNewTabUrl(adress)
            Else
                frmMain.addNewTabUrlSide(adress)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts bellanex.exe from Environment.CurrentDirectory, which is the process working folder
    ''' and not necessarily the program's own folder.
    ''' </summary>
    Private Sub AbrirEnVentanaAbajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnVentanaAbajoToolStripMenuItem.Click
        Dim currentDir As String = Environment.CurrentDirectory
        System.Diagnostics.Process.Start(Path.Combine(currentDir, "bellanex.exe"))
    End Sub
    Private Sub AbrirEnVentanaArribaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnVentanaArribaToolStripMenuItem.Click
        frmMain.AbrirVentanaLado()
    End Sub

    ''' <summary>
    ''' Delete and rename both open the same favorites organiser modally.
    ''' </summary>
    Private Sub deleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteToolStripMenuItem1.Click
        Dim f As New frmOrgFav()
        f.ShowDialog()
    End Sub
    Private Sub renameToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renameToolStripMenuItem1.Click
        Dim f As New frmOrgFav()
        f.ShowDialog()
    End Sub


    ''' <summary>
    ''' Items from index 3 onward change style and the first three keep theirs; the three menu
    ''' checks are set so that only one is checked.
    ''' </summary>
    Private Sub OnlyImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlyImageToolStripMenuItem.Click
        For i As Integer = 3 To msBarFav.Items.Count - 1
            msBarFav.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Image
        Next
        OnlyImageToolStripMenuItem.CheckState = CheckState.Checked
        OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        ImageAndTextToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub
    Private Sub OnlyTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlyTextToolStripMenuItem.Click
        For i As Integer = 3 To msBarFav.Items.Count - 1
            msBarFav.Items(i).DisplayStyle = ToolStripItemDisplayStyle.Text
        Next
        OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        OnlyTextToolStripMenuItem.CheckState = CheckState.Checked
        ImageAndTextToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub ImageAndTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageAndTextToolStripMenuItem.Click
        For i As Integer = 3 To msBarFav.Items.Count - 1
            msBarFav.Items(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Next
        OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        ImageAndTextToolStripMenuItem.CheckState = CheckState.Checked
    End Sub

#End Region
#Region "Icon save"
    ''' <summary>
    ''' The shared image list keeps one icon per host (per address when there is no host);
    ''' Navigated and DocumentCompleted both point the tab at it.
    ''' </summary>
    Private Function sharedIconIndex() As Integer
        ' Hosts share one icon key; URLs without a host, such as about:blank, use the full URL. An
        ' icon is fetched only when the key is new, and IndexOfKey returns its position.
        Dim iconKey As String = If(g1.Url.Host = String.Empty, g1.Url.ToString, g1.Url.Host)
        If frmMain.imgList.Images.ContainsKey(iconKey) = False Then
            frmMain.imgList.Images.Add(iconKey, showIcon_Img(g1.Url.ToString))
        End If
        Return frmMain.imgList.Images.IndexOfKey(iconKey)
    End Function
    Private Function showIcon_Img(ByVal hostName As String) As Image
        If Not File.Exists(urlIConXml) Then
            Return getFavicon(hostName)
        End If
        ' New Uri throws on a relative or malformed string, and nothing here catches it.
        Dim uriHost As Uri = New Uri(hostName)
        Dim doc As New XmlDocument

        doc.Load(urlIConXml)

        For Each s As XmlElement In doc.DocumentElement.ChildNodes()
            If s.GetAttribute("name").Contains(uriHost.Host) Then
                ' Image.FromFile throws if the recorded path no longer exists.
                If Not imgList16.Images.ContainsKey(uriHost.Host) Then imgList16.Images.Add(uriHost.Host, System.Drawing.Image.FromFile(osPath(s.GetAttribute("path"))))
                Return imgList16.Images.Item(uriHost.Host)
            End If
        Next
        Return getFavicon(hostName)
    End Function
    ''' <summary>
    ''' Same lookup as showIcon_Img but returns the imgList16 index, with faviconIndex as the
    ''' fallback.
    ''' </summary>
    Private Function showIcon_Int(ByVal hostName As String) As Integer
        If Not File.Exists(urlIConXml) Then
            Return faviconIndex(hostName)
        End If
        Dim uriHost As Uri = New Uri(hostName)
        Dim doc As New XmlDocument

        doc.Load(urlIConXml)

        For Each s As XmlElement In doc.DocumentElement.ChildNodes()
            If s.GetAttribute("name").Contains(uriHost.Host) Then
                If Not imgList16.Images.ContainsKey(uriHost.Host) Then imgList16.Images.Add(uriHost.Host, System.Drawing.Image.FromFile(osPath(s.GetAttribute("path"))))
                Return imgList16.Images.IndexOfKey(uriHost.Host)
            End If
        Next
        Return faviconIndex(hostName)
    End Function
    ''' <summary>
    ''' Invalid URLs give the empty resource; otherwise the image is read through the default proxy
    ''' with the default credentials, and any exception switches to the Google lookup under the same
    ''' file name.
    ''' </summary>
    Private Function GetWebImage(ByVal ImageURL As String, ByVal file As String) As Image
        If IsValidUrl(ImageURL) = False Then
            Return My.Resources.empty
        End If
        Dim imageUrlX As String = Trim(ImageURL)
        Try
            Dim objImage As System.Net.WebRequest = System.Net.WebRequest.Create(imageUrlX)
            Dim objProxy As System.Net.IWebProxy = System.Net.WebRequest.DefaultWebProxy
            objProxy.Credentials = CredentialCache.DefaultCredentials
            objImage.Proxy = objProxy
            Return readPicture(objImage)
        Catch ex As Exception
            Return getFaviconFromGoogle(ImageURL, file)
        End Try
    End Function
    ''' <summary>
    ''' Unlike GetWebImage, a failure here returns the empty resource with no further fallback, so
    ''' getFaviconFromGoogle calling it cannot loop back into itself.
    ''' </summary>
    Private Function getImageGoogle(ByVal ImageURL As String) As Image
        If IsValidUrl(ImageURL) = False Then
            Return My.Resources.empty
        End If

        Dim imageUrlX As String = Trim(ImageURL)
        Try
            Dim objImage As System.Net.WebRequest = System.Net.WebRequest.Create(imageUrlX)
            Dim objProxy As System.Net.IWebProxy = System.Net.WebRequest.DefaultWebProxy
            objProxy.Credentials = CredentialCache.DefaultCredentials
            objImage.Proxy = objProxy
            Return readPicture(objImage)
        Catch ex As Exception
            Return My.Resources.empty
        End Try
    End Function

    ''' <summary>
    ''' Requests the Google s2 favicon for the URL's host. It saves the image under the given file
    ''' name and registers it with AddUrlIcon only when DirSearch finds no such file, and it returns
    ''' the image whether or not the save succeeds.
    ''' </summary>
    Private Function getFaviconFromGoogle(ByVal uri As String, ByVal file As String) As Image
        Dim uriHost As Uri = New Uri(uri)
        Dim image As Image = Nothing

        Dim folder As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Dim href As String = "http://www.google.com/s2/favicons?domain_url=" & uriHost.Host

        image = getImageGoogle(href)

        Try
            If Not Directory.Exists(folder) Then
                Directory.CreateDirectory(folder)
            End If

            If DirSearch(file) = False Then
                If image IsNot Nothing Then
                    image.Save(osPath(folder & "\" & file))
                End If

                AddUrlIcon(folder & "\" & file, href)
                Return image
            End If
        Catch e As System.Exception
            Return image
        End Try
        Return image


    End Function

    ''' <summary>
    ''' The name is passed to Directory.GetFiles as a search pattern, so wildcards in it apply; a
    ''' missing folder throws and yields False.
    ''' </summary>
    Private Function DirSearch(ByVal sWord As String) As Boolean
        Dim folder As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Try
            For Each d As String In Directory.GetFiles(folder, sWord)
                If (d.Contains(sWord)) Then
                    Return True
                End If
            Next

        Catch excpt As System.Exception
            Return False
        End Try
        Return False
    End Function

    ''' <summary>
    ''' href is built as the host's favicon.ico, but getFaviconFromGoogle uses only its host, so the
    ''' image comes from the Google lookup. That call has usually saved the file already, so
    ''' DirSearch then finds it and the second save is skipped.
    ''' </summary>
    Private Function favicon(ByVal uri As String, ByVal file As String) As Image
        Dim uriHost As Uri = New Uri(uri)
        Dim image As Image = Nothing

        Dim folder As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Dim href As String = "http://" & uriHost.Host & "/favicon.ico"

        image = getFaviconFromGoogle(href, file)

        Try
            If Not Directory.Exists(folder) Then
                Directory.CreateDirectory(folder)
            End If

            If DirSearch(file) = False Then
                If image IsNot Nothing Then
                    image.Save(osPath(folder & "\" & file))
                End If

                AddUrlIcon(folder & "\" & file, href)
                Return image
            End If
        Catch
            Return image
        End Try
        Return image

    End Function


#End Region

End Class
