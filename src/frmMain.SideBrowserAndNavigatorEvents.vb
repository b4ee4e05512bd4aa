' Handles events from the side-panel Gecko browsers and from the navigation toolbar shared with
' the centre panel. Navigation, title, status and security events of the browser in tcSide200's
' selected tab update the address bar, tab text and icon, tooltip, history and lock indicator.
' Toolbar buttons and the address bar act on either the centre or the side browser, chosen per
' handler by getSelectedBrowser() or by whether My.Settings.SelectedTabControl equals "Center";
' tsClose sets it back to "Center". Scroll and key events hide or restore the form border and
' favorites bar based on a flag in the settings XML. Video menu items cut an id out of a watch?v=
' URL and pass it to the download or tab code.
Imports System.IO
Imports System.Web
Imports System.Web.HttpUtility

Imports System.Xml

Imports System.Net
Imports System.Security.AccessControl
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports System.Text
Imports System.Collections.Specialized

Imports System.Runtime.InteropServices
Imports Gecko
Imports Gecko.Events
Imports Gecko.DOM

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub GeckoWbSide_CanGoBack(sender As Object, e As EventArgs)
        ' Keeps the Back button in step with the history of the browser in the selected side tab.
        Me.tsNavigatorBack.Enabled = Me.getCurrentBrowserSide.CanGoBack
    End Sub


    Public Sub webBrowserSide_Loading(sender As Object, e As GeckoProgressEventArgs)
    End Sub
    Public Sub wbSide_Navigating(sender As Object, e As GeckoNavigatingEventArgs)

    End Sub

    Public Sub wbSide_Navigated(sender As Object, e As GeckoNavigatedEventArgs)

        Try
            ' The address bar always shows the side browser's full URL after a navigation, before
            ' history is considered.
            Me.tsNavigatorCboBar.Text = getCurrentBrowserSide.Url.ToString
            If My.Settings.CurrentUser = "sys" Then
                ' The "sys" user reads settingsXml; every other user reads a file in pathUser
                ' named after the user, e.g. user "guest" reads pathUser & "\guestLoad.xml".
                settings.Load(settingsXml)
                ' The value read is the first attribute of the sixth child element; a page whose
                ' full URL contains it is left out of history.
                Dim hostLoad As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
                If Not getCurrentBrowserSide().Url.ToString.Contains(hostLoad) Then
                    addHistory(getCurrentBrowserSide().DocumentTitle, getCurrentBrowserSide().Url.ToString, Date.Now)
                Else

                End If

            Else
                settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                Dim HostLoad As String = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
                ' For users other than "sys" only the URL's host is tested against the stored
                ' value, not the whole URL.
                If Not getCurrentBrowserSide().Url.Host.Contains(HostLoad) Then
                    addHistory(getCurrentBrowserSide().DocumentTitle, getCurrentBrowserSide().Url.ToString, Date.Now)
                Else

                End If
            End If

        Catch ex As Exception
            ' Any failure while loading the XML or reading the node is reported with the
            ' exception's source as the caption; the rest of the handler still runs.
            MessageBox.Show(ex.Message, ex.Source)
        End Try

        Try
            ' The site icon is appended to imgList and the tab points at the last index, which is
            ' the image just added; if the icon cannot be fetched the failure is ignored.
            imgList.Images.Add(showIcon_Img(getCurrentBrowserSide().Url.ToString))
            Me.tcSide200.SelectedTab.ImageIndex = imgList.Images.Count - 1
        Catch ex As Exception

        Finally
            ' Runs whether or not the icon step failed, so the loading timer never keeps running
            ' and the progress bar is always hidden after a navigation.
            tmLoading.Stop()
            pbCenter.Visible = False
        End Try
        ' Shows the Stop button and hides Refresh after each navigation; btnStop_Click swaps them
        ' back.
        Me.tsNavigatorStop.Visible = True
        Me.tsNavigatorRefresh.Visible = False
        Me.tcSide200.ShowToolTips = True
        ' ShowToolTips must be on for the tab's ToolTipText to appear; the tooltip carries the
        ' full URL.
        Me.tcSide200.SelectedTab.ToolTipText = getCurrentBrowserSide().Url.ToString
        Me.Text = getCurrentBrowser.DocumentTitle & " - " & My.Application.Info.Title

        Me.pbCenter.Value = 85

    End Sub
    Private Sub WbSide_NewWindow(sender As Object, e As GeckoCreateWindowEventArgs)
        ' Opens a requested new window in a fresh side tab instead of a separate window.
        Dim tabPage As New TabPage()

        tabPage.BorderStyle = BorderStyle.None
        wbrAdd = New GeckoWebBrowser()
        ' Handing the new control to e.WebBrowser makes the engine load the new window into it.
        e.WebBrowser = wbrAdd
        wbrAdd.Dock = DockStyle.Fill
        wbrAdd.ContextMenuStrip = menuInsideWbSide

        wbrAdd.NoDefaultContextMenu = False
        tabPage.Controls.Add(wbrAdd)
        ' The tab is inserted before the last tab, so the last tab stays last; with 3 tabs the new
        ' one goes to index 2.
        tcSide200.TabPages.Insert(tcSide200.TabCount - 1, tabPage)
        Me.tcSide200.SelectedTab = tabPage

        ' The new browser is passed to handlerSide, so it receives the same side-browser handling
        ' as the others.
        handlerSide(wbrAdd)

    End Sub
    Private Sub WbSide_NewWindow2(sender As Object, e As GeckoCreateWindow2EventArgs)
        ' The host of the page that opened the popup is compared against the allowed sites.
        Dim host As String = getCurrentBrowserSide.Url.Host

        If Not e.Uri.Equals(String.Empty) Then


            For Each site As String In My.Settings.popUpSiteCol
                If site.Contains(host) Then
                    e.Cancel = False
                    Return
                End If
            Next
            ' Otherwise the popup is blocked and the tsPopUp bar is added and shown.
            e.Cancel = True

            Me.pnMajor1.Controls.Add(tsPopUp)
            tsPopUp.Visible = True
            ' The label shows countPopUp before it is incremented, so each block displays the
            ' previous count.
            tslbl1.Text = t21 & " (" & countPopUp & ")"
            countPopUp += 1

            ' The blocked URI and host are kept in settings so a later action can open it once or
            ' allow the site.
            My.Settings.popUpOnce = e.Uri
            My.Settings.popUpSiteName = host

        End If
    End Sub

#Region " Menus"
    Public Sub geckoWebBSide_ContextMenu(sender As Object, e As DomMouseEventArgs)


        ' The event is marked handled on every call, whatever the mouse button.
        e.Handled = True

        If (e.Button = GeckoMouseButton.Right) AndAlso sender IsNot Nothing Then

            ' The status text of the side browser holds the link under the pointer, so it decides
            ' which menu appears.
            Dim link As String = getCurrentBrowserSide.StatusText
            If parseLinkAlive(link) Then
                If parseImageStatus(link, getCurrentBrowserSide()) Then
                    ' A live link that parseImageStatus accepts gets the image menu; every other
                    ' right-click gets menuInsideWbSide. The form's ContextMenuStrip is replaced
                    ' each time.
                    ContextMenuStrip = menuImagesSide
                    ' ClientX and ClientY are taken as coordinates inside the sender control, so
                    ' the menu opens where the click happened.
                    ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
                Else
                    ContextMenuStrip = menuInsideWbSide
                    ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
                End If

            Else
                ContextMenuStrip = menuInsideWbSide
                ContextMenuStrip.Show(DirectCast(sender, Control), New Point(e.ClientX, e.ClientY))
            End If
        End If

    End Sub
#End Region

    Private Sub webBrowserSide_DocumentTitleChanged(sender As Object, e As EventArgs)
        ' The tab caption follows the page title; urlLength then receives the browser and tab.
        Me.tcSide200.SelectedTab.Text = getCurrentBrowserSide().DocumentTitle

        Me.tsNavigatorCboBar.Text = getCurrentBrowserSide().Url.ToString
        urlLength(getCurrentBrowserSide, tcSide200.SelectedTab)

    End Sub

    Public Sub GeckoWbSide_StatusTextChanged(sender As Object, e As EventArgs)

        ' The status strip always mirrors the status text; the floating lsShow label is used only
        ' while tsBottom is hidden.
        tsbStatusBar.Text = getCurrentBrowserSide().StatusText
        If getCurrentBrowserSide().StatusText <> String.Empty AndAlso Not Me.tsBottom.Visible Then

            lsShow.AutoSize = False
            ' The label is half the form's width and 20 pixels high; MaximumSize pins it there
            ' because AutoSize is off.
            lsShow.Size = New Size(CInt(Me.Width / 2), 20)
            lsShow.MaximumSize = lsShow.Size

            ' The vertical offset depends on the tab alignment and the border. For example, with
            ' Height 700, bottom tabs and a sizable border, the label sits at y = 700 - 96 = 604;
            ' without a border it sits at y = 638.
            If Me.tcSide200.Alignment = TabAlignment.Bottom Then
                If Me.FormBorderStyle = FormBorderStyle.None Then
                    lsShow.Location = New Point(2, Me.Height - 62)
                Else
                    lsShow.Location = New Point(2, Me.Height - 96)
                End If
            ElseIf Me.tcSide200.Alignment = TabAlignment.Top Then
                If Me.FormBorderStyle = FormBorderStyle.None Then
                    lsShow.Location = New Point(2, Me.Height - 32)
                Else
                    lsShow.Location = New Point(2, Me.Height - 62)
                End If

            End If

            lsShow.lblmsg.Text = getCurrentBrowserSide().StatusText
            lsShow.Visible = True
        Else
            ' An empty status text, or a visible tsBottom, hides the label.
            lsShow.Visible = False
        End If

    End Sub

    Private Sub AbrirPestañaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirPestañaToolStripMenuItem.Click
        Me.addNewTabSide()
    End Sub

    Public Sub GeckoWbSide_EncryptionLevelChanged(sender As Object, e As EventArgs)
        ' Only the Secure state shows the lock icon; every other state, including any value not
        ' listed, shows the unlocked icon.
        Select Case getCurrentBrowserSide().SecurityState
            Case GeckoSecurityState.Secure
                ' encryptString is indexed 0 for Secure, 2 for Broken and 1 for Insecure and any
                ' other state.
                Me.tsbtnEncryptationState.Text = Me.encryptString(0)
                Me.tsbtnEncryptationState.ToolTipText = "Encrypt: 128 bits"
                Me.tsNavigatorSiteIcon.Image = My.Resources.Lock__1_
            Case GeckoSecurityState.Broken
                Me.tsbtnEncryptationState.Text = Me.encryptString(2)
                Me.tsbtnEncryptationState.ToolTipText = "Encrypt: unkown"
                Me.tsNavigatorSiteIcon.Image = My.Resources.Unlocked
            Case GeckoSecurityState.Insecure
                Me.tsbtnEncryptationState.Text = Me.encryptString(1)
                Me.tsbtnEncryptationState.ToolTipText = "Encrypt: insecure"
                Me.tsNavigatorSiteIcon.Image = My.Resources.Unlocked
            Case Else
                Me.tsbtnEncryptationState.Text = Me.encryptString(1)
                Me.tsbtnEncryptationState.ToolTipText = "Encrypt: Secure"
                Me.tsNavigatorSiteIcon.Image = My.Resources.Unlocked
        End Select
    End Sub


    Public Sub GeckoWbSide_DocumentCompleted(sender As Object, e As EventArgs)

    End Sub

    Private Sub GeckoWbSide_MouseDown(sender As Object, e As DomEventArgs)

    End Sub

#Region "Métodos de Auto-Hide Control Menu and Bookmark Side"

    Private Sub hideControlSide()
        ' Hiding the favorites bar and the border gives the page more room while scrolling.
        Me.msBarFav.Visible = False
        Me.FormBorderStyle = FormBorderStyle.None
    End Sub
    Private Sub hideScrollSide()
        ' Nothing happens when the settings file is missing; it is reloaded on every call, so
        ' edits to it take effect at once.
        If IO.File.Exists(settingsXml) Then
            settings.Load(settingsXml)

            ' Hiding needs both the settings flag and My.Settings.scrollOnce; scrollOnce is set to
            ' True only by showControlSide.
            If CType(settings.DocumentElement.ChildNodes(HTTOPLEFT).Attributes(0).Value, Boolean) = True AndAlso My.Settings.scrollOnce Then

                ' RunSynchronously runs hideControlSide on the calling UI thread before returning,
                ' so Wait(100) returns at once and the task is always complete when disposed.
                Dim wait As Task = New Task(AddressOf hideControlSide)
                With wait
                    .RunSynchronously()
                    .Wait(100)
                    If .IsCompleted Or .IsCanceled Then
                        .Dispose()
                        MyGCCollect.collectMe(wait)
                    End If

                End With
            End If

        End If
    End Sub

    Private Sub showControlSide()
        Me.FormBorderStyle = FormBorderStyle.Sizable
        ' This reads settings without loading it, so it relies on showScrollSide having just
        ' loaded settingsXml. The third child element decides whether the favorites bar comes
        ' back.
        Me.msBarFav.Visible = CType(settings.DocumentElement.ChildNodes(2).Attributes(0).Value, Boolean)
        ' Setting scrollOnce again lets the next downward scroll or key hide the controls.
        My.Settings.scrollOnce = True
    End Sub

    Private Sub showScrollSide()
        If IO.File.Exists(settingsXml) Then
            settings.Load(settingsXml)

            ' Restoring depends on the same settings flag as hiding but not on scrollOnce.
            If CType(settings.DocumentElement.ChildNodes(HTTOPLEFT).Attributes(0).Value, Boolean) = True Then

                Dim wait As Task = New Task(AddressOf showControlSide)
                With wait
                    .RunSynchronously()
                    .Wait(100)
                    If .IsCompleted Or .IsCanceled Then
                        .Dispose()
                        MyGCCollect.collectMe(wait)
                    End If

                End With
            End If
        End If

    End Sub

#End Region

    Private Sub gwBrowserSide_KeyDown(sender As Object, e As DomKeyEventArgs)
        ' Key code 33 restores the border and favorites bar; key code 34 hides them.
        If e.KeyCode = 33 Then
            showScrollSide()

        End If
        If e.KeyCode = 34 Then
            hideScrollSide()

        End If
    End Sub

    Private Sub gwBrowserSide_MouseScroll(sender As Object, e As DomMouseEventArgs)

        ' A positive Detail hides the controls; zero or negative restores them.
        If e.Detail > 0 Then
            hideScrollSide()
        Else
            showScrollSide()
        End If
    End Sub

    Private Sub gwBrowserSide_NSSError(sender As Object, e As GeckoNSSErrorEventArgs)
        If e.Message.Contains("certificate") Then
            ' AndAlso means the bad certificate is remembered only after the user answers Yes. The
            ' page is reloaded and the error marked handled only if remembering succeeds.
            If MessageBox.Show(e.Message & Environment.NewLine & e.Uri.Host, "Certificate", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes AndAlso CertOverrideService.RememberRecentBadCert(e.Uri) Then
                getCurrentBrowserSide.Navigate(e.Uri.AbsoluteUri)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub CargarInicioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CargarInicioToolStripMenuItem.Click
        If getCurrentBrowserSide() IsNot Nothing Then

            ' The side browser loads whatever text the home page button shows.
            getCurrentBrowserSide().Navigate(Me.tsNavigatorHomePage.Text)

        End If
    End Sub
    Private Sub CerrarPestañaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CerrarPestañaToolStripMenuItem1.Click
        ' The index of the selected side tab is passed to closeTabSide.
        Me.closeTabSide(tcSide200.TabPages.IndexOf(Me.tcSide200.SelectedTab))
    End Sub
    Private Sub tsClose_Click(sender As Object, e As EventArgs) Handles tsClose.Click
        ' Collapsing Panel2 hides the side panel. Resetting SelectedTabControl to "Center" makes
        ' the toolbar handlers that check it act on the centre browser again.
        Me.scAllBrowser.Panel2Collapsed = True
        Me.rtb1.Clear()
        My.Settings.SelectedTabControl = "Center"
    End Sub
    Private Sub RecargarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RecargarToolStripMenuItem1.Click
        If getCurrentBrowserSide() IsNot Nothing Then

            getCurrentBrowserSide().Reload()

        End If
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles tsNavigatorRefresh.Click

        ' getSelectedBrowser() True means the centre browser is targeted; otherwise the side
        ' browser is.
        If getSelectedBrowser() = True Then
            If Not getCurrentBrowser().Url.Equals("about:blank") Then
                getCurrentBrowser().Reload()
            End If


        Else

            If Not getCurrentBrowserSide().Url.Equals("about:blank") Then
                getCurrentBrowserSide().Reload()
            End If

        End If

    End Sub

    Private Sub tsbtnHome_ButtonClick(sender As Object, e As EventArgs) Handles tsNavigatorHomePage.Click
        ' Home always loads in the centre browser, whichever panel is selected.
        getCurrentBrowser.Navigate(tsNavigatorHomePage.Text)


    End Sub
    Private Sub AgregarOCambiarPaginaDeInicioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsNavigatorHomeChange.Click
        ' The centre browser is stored in My.Settings.CurrentGecko before the modal home page
        ' dialog opens.
        My.Settings.CurrentGecko = getCurrentBrowser()
        Dim frm As New frmHomePage
        frm.ShowDialog(Me)
    End Sub
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles tsNavigatorStop.Click

        If getSelectedBrowser() = True Then
            getCurrentBrowser().Stop()

            ' After stopping, the image index is set to the last image, the Stop and Refresh
            ' buttons swap back, and the loading timer stops.
            Me.tcCenter200.SelectedTab.ImageIndex = Me.imgList.Images.Count - 1
            Me.tsNavigatorStop.Visible = False
            Me.tsNavigatorRefresh.Visible = True
            Me.tmLoading.Stop()

        Else
            getCurrentBrowserSide().Stop()

            Me.tcCenter200.SelectedTab.ImageIndex = Me.imgList.Images.Count - 1
            Me.tsNavigatorStop.Visible = False
            Me.tsNavigatorRefresh.Visible = True
            Me.tmLoading.Stop()

        End If
    End Sub

    Private Sub brnForward_Click(sender As Object, e As EventArgs) Handles tsNavigatorFoward.Click

        ' The selected panel comes from the SelectedTabControl string; any value other than
        ' "Center" targets the side browser.
        If My.Settings.SelectedTabControl = "Center" Then

            If getCurrentBrowser().CanGoForward Then getCurrentBrowser.GoForward()
        Else

            If getCurrentBrowserSide().CanGoForward Then getCurrentBrowserSide.GoForward()

        End If
    End Sub


    Private Sub btnBackward_Click(sender As Object, e As EventArgs) Handles tsNavigatorBack.Click
        If My.Settings.SelectedTabControl = "Center" Then
            If getCurrentBrowser().CanGoBack Then getCurrentBrowser.GoBack()
        Else
            If getCurrentBrowserSide().CanGoBack Then getCurrentBrowserSide.GoBack()

        End If
    End Sub

    Private Sub tsNavigatorCboBar_Click(sender As Object, e As EventArgs) Handles tsNavigatorCboBar.Click
        ' When the selection length equals the one stored at the previous click, the whole text is
        ' selected.
        If length = tsNavigatorCboBar.SelectionLength Then
            tsNavigatorCboBar.SelectAll()
        End If

        ' The stored lengths are used by the next click and by the KeyUp handler.
        length = tsNavigatorCboBar.SelectionLength
        getLengthOld = tsNavigatorCboBar.Text.Length
        showUrlCbo()
        DisplayStyle()


        ' Text equal to t20 is cleared so typing starts in an empty bar; the bar then takes a
        ' plain white-on-black look for editing.
        If tsNavigatorCboBar.Text.Equals(t20) Then
            tsNavigatorCboBar.Text = String.Empty
        End If
        tsNavigatorCboBar.Font = New Font("Segoe UI", 10, System.Drawing.FontStyle.Regular)
        tsNavigatorCboBar.BackColor = Color.White
        tsNavigatorCboBar.ForeColor = Color.Black
    End Sub


    Private Sub tsNavigatorCboBar_KeyUp(sender As Object, e As KeyEventArgs) Handles tsNavigatorCboBar.KeyUp
        Try
            ' Suggestions are looked up only when the text length differs from the stored length
            ' and from the length of the current page's URL.
            If Not length = tsNavigatorCboBar.Text.Length Then


                If My.Settings.SelectedTabControl = "Center" Then

                    If Not tsNavigatorCboBar.Text.Length = getCurrentBrowser.Url.ToString.Length Then
                        ' The task runs on the UI thread through RunSynchronously and only arms
                        ' tmSearch. The delay is 100 ms for the centre panel and 200 ms for the
                        ' side panel.
                        Dim wait As Task = New Task(Sub()
                                                        tmSearch.Interval = 100
                                                        tmSearch.Start()

                                                    End Sub)
                        With wait
                            .RunSynchronously()
                            .Wait(100)
                            If .IsCompleted Or .IsCanceled Then
                                .Dispose()

                            End If

                        End With
                    End If
                Else
                    If Not tsNavigatorCboBar.Text.Length = getCurrentBrowserSide.Url.ToString.Length Then
                        Dim wait As Task = New Task(Sub()
                                                        tmSearch.Interval = 200
                                                        tmSearch.Start()

                                                    End Sub)
                        With wait
                            .RunSynchronously()
                            .Wait(100)
                            If .IsCompleted Or .IsCanceled Then
                                .Dispose()

                            End If

                        End With
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub tmSearch_Tick(sender As Object, e As EventArgs) Handles tmSearch.Tick
        ' Stopping first makes each Start produce a single tick.
        tmSearch.Stop()
        ' cbo1 is a control of its own: it drops down under the address bar, over the page.
        If cbo1.Parent Is Nothing Then Me.Controls.Add(cbo1)
        ' The bar's lower-left corner is converted from the toolstrip to screen coordinates and
        ' then to the form's client coordinates, so cbo1 sits just under the bar.
        cbo1.Location = PointToClient(tsNavigatorMenu.PointToScreen(New Point(tsNavigatorCboBar.Bounds.Left, tsNavigatorCboBar.Bounds.Bottom)))
        cbo1.Width = tsNavigatorCboBar.Width
        cbo1.BringToFront()
        ' searchItem receives the lower-cased text. cbo1 is shown whatever it returns.
        If cbo1.searchItem(tsNavigatorCboBar.Text.ToLower) Then
            cbo1.Show()
        Else

            cbo1.Show()
        End If

    End Sub

    Private Sub tsNavigatorCboBar_keydown(sender As Object, e As KeyEventArgs) Handles tsNavigatorCboBar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter does nothing when the bar is empty or still shows the t20 text.
            If tsNavigatorCboBar.Text <> String.Empty AndAlso Not tsNavigatorCboBar.Text.Equals(t20) Then
                tsNavigatorCboBar.Font = New Font("Segoe UI", 10, System.Drawing.FontStyle.Regular)
                tsNavigatorCboBar.BackColor = My.Settings.backgroundColor
                tsNavigatorCboBar.ForeColor = My.Settings.foreColor


                Try
                    ' The target browser is chosen by SelectedTabControl and needs a selected tab
                    ' in that panel. Both parts of the And are always evaluated.
                    If tcCenter200.SelectedIndex <> -1 And My.Settings.SelectedTabControl = "Center" Then
                        ' Text starting with "http" or "www" is loaded as typed; String.Format
                        ' with only "{0}" ignores the extra arguments and returns the text itself.
                        If tsNavigatorCboBar.Text.StartsWith("http") Or tsNavigatorCboBar.Text.StartsWith("www") Then
                            getCurrentBrowser().Stop()
                            getCurrentBrowser().Navigate(String.Format("{0}", tsNavigatorCboBar.Text, System.Globalization.CultureInfo.InvariantCulture, Encoding.UTF8))

                        ElseIf tsNavigatorCboBar.Text.EndsWith(".com") Or tsNavigatorCboBar.Text.EndsWith(".net") Or tsNavigatorCboBar.Text.EndsWith(".org") Or tsNavigatorCboBar.Text.EndsWith(".biz") Then
                            getCurrentBrowser().Stop()
                            getCurrentBrowser().Navigate(String.Format("http://www.{0}", tsNavigatorCboBar.Text, System.Globalization.CultureInfo.InvariantCulture, Encoding.UTF8))
                        Else
                            getCurrentBrowser().Stop()
                            ' Any other text is a search: it is percent-escaped and appended to
                            ' the search button's ToolTipText, so "cats dogs" becomes ToolTipText
                            ' & "cats%20dogs".
                            getCurrentBrowser().Navigate(Me.tsNavigatorSearchButton.ToolTipText & Uri.EscapeDataString(String.Format("{0}", tsNavigatorCboBar.Text, System.Globalization.CultureInfo.InvariantCulture, Encoding.UTF8)))
                        End If

                    ElseIf tcSide200.SelectedIndex <> -1 And My.Settings.SelectedTabControl = "Side" Then

                        If tsNavigatorCboBar.Text.StartsWith("http") Or tsNavigatorCboBar.Text.StartsWith("www") Then
                            getCurrentBrowserSide().Stop()
                            getCurrentBrowserSide().Navigate(String.Format("{0}", tsNavigatorCboBar.Text, System.Globalization.CultureInfo.InvariantCulture, Encoding.UTF8))
                        ElseIf tsNavigatorCboBar.Text.Contains(".com") Or tsNavigatorCboBar.Text.Contains(".net") Or tsNavigatorCboBar.Text.Contains(".org") Or tsNavigatorCboBar.Text.Contains(".biz") Then
                            getCurrentBrowserSide().Stop()
                            getCurrentBrowserSide().Navigate(String.Format("http://www.{0}", tsNavigatorCboBar.Text, System.Globalization.CultureInfo.InvariantCulture, Encoding.UTF8))
                        Else
                            getCurrentBrowserSide().Stop()
                            getCurrentBrowserSide().Navigate(Me.tsNavigatorSearchButton.ToolTipText & Uri.EscapeDataString(String.Format("{0}", tsNavigatorCboBar.Text, System.Globalization.CultureInfo.InvariantCulture, Encoding.UTF8)))
                        End If
                    End If

                    ' Marking the key handled and suppressed stops the Enter from being processed
                    ' further by the combo box. If navigation throws, these lines are skipped.
                    e.Handled = True
                    e.SuppressKeyPress = True

                Catch ex As Exception

                    MessageBox.Show(ex.Message, ex.Source)
                End Try
            Else

            End If

        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape empties the bar without navigating.
            Me.tsNavigatorCboBar.Text = String.Empty
        ElseIf e.KeyCode = Keys.Delete Then
        End If

    End Sub

    Private Sub VideoPlaybackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoPlaybackToolStripMenuItem.Click
        If My.Settings.SelectedTabControl = "Center" Then
            ' Only URLs containing both "youtube.com" and "watch?v=" go on to getIdTab; anything
            ' else shows the tsAlert bar.
            If getCurrentBrowser.Url.ToString.Contains("youtube.com") Then
                If getCurrentBrowser.Url.ToString.Contains("watch?v=") Then
                    getIdTab()
                Else
                    Me.tsAlert.Visible = True
                End If

            Else
                Me.tsAlert.Visible = True
            End If


        Else
            If getCurrentBrowserSide.Url.ToString.Contains("youtube.com") Then
                If getCurrentBrowserSide.Url.ToString.Contains("watch?v=") Then
                    getIdTab()
                Else
                    Me.tsAlert.Visible = True
                End If

            Else
                Me.tsAlert.Visible = True
            End If
        End If
    End Sub

    Private Sub VerVideosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsNavigatorDownloadTv.Click
        ' Same URL test as above, here choosing the browser through getSelectedBrowser() and
        ' continuing with getId.
        If getSelectedBrowser() = True Then
            If getCurrentBrowser.Url.ToString.Contains("youtube.com") Then
                If getCurrentBrowser.Url.ToString.Contains("watch?v=") Then
                    getId()
                Else
                    Me.tsAlert.Visible = True
                End If

            Else
                Me.tsAlert.Visible = True
            End If


        Else
            If getCurrentBrowserSide.Url.ToString.Contains("youtube.com") Then
                If getCurrentBrowserSide.Url.ToString.Contains("watch?v=") Then
                    getId()
                Else
                    Me.tsAlert.Visible = True
                End If

            Else
                Me.tsAlert.Visible = True
            End If
        End If

    End Sub

    Private Sub DescargarAudioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescargarAudioToolStripMenuItem.Click

        If My.Settings.SelectedTabControl = "Center" Then
            If getCurrentBrowser.Url.ToString.Contains("youtube.com") Then
                If getCurrentBrowser().Url.ToString.Contains("watch?v=") Then

                    ' The browser is stored in CurrentGecko before frmConvertoToMP3 is shown, and
                    ' the form opens modeless.
                    My.Settings.CurrentGecko = getCurrentBrowser()
                    Dim r As New frmConvertoToMP3
                    r.Show(Me)
                Else
                    Me.tsAlert.Visible = True
                End If

            Else
                Me.tsAlert.Visible = True
            End If
        Else
            If getCurrentBrowserSide.Url.ToString.Contains("youtube.com") Then
                If getCurrentBrowserSide.Url.ToString.Contains("watch?v=") Then

                    My.Settings.CurrentGecko = getCurrentBrowserSide()
                    Dim r As New frmConvertoToMP3
                    r.Show(Me)
                Else
                    Me.tsAlert.Visible = True
                End If

            Else
                Me.tsAlert.Visible = True
            End If

        End If
    End Sub

    Private Sub tsbtnDownload_Click(sender As Object, e As EventArgs) Handles tsNavigatorDownloadHistory.Click
        ' The centre browser is stored in CurrentGecko whichever panel is active.
        My.Settings.CurrentGecko = getCurrentBrowser()
        Me.tsNavigatorDownloadHistory.Image = frmDownload.imgDownload.Images(2)
        ' While a download is busy or paused, the button toggles frmDownload between Normal and
        ' Minimized; any state other than Normal, including Maximized, becomes Normal.
        If frmDownload.downloader.IsBusy = True Or frmDownload.downloader.IsPaused = True Then
            Me.tsNavigatorDownloadHistory.ToolTipText = frmDownload.lblFileProgressDetails.Text
            If frmDownload.WindowState = FormWindowState.Normal Then
                frmDownload.WindowState = FormWindowState.Minimized

            Else

                frmDownload.WindowState = FormWindowState.Normal
            End If

        Else
            Me.tsNavigatorDownloadHistory.ToolTipText = "Downloads"
            Dim frm As New frmDLHistory
            ' The history form is prepared in order: culture, translated texts, then the list,
            ' before it opens modally.
            frm.CultureInfo()
            frm.translation()
            frm.loadList()
            frm.ShowDialog(Me)

        End If

    End Sub

    Private Sub DescargarImagenesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsNavigatorImagesTv.Click
        If getSelectedBrowser() = True Then
            ' The browser of the active panel is stored before the image list dialog opens; the
            ' dialog has no owner passed.
            My.Settings.CurrentGecko = getCurrentBrowser()
        Else
            My.Settings.CurrentGecko = getCurrentBrowserSide()
        End If

        Dim frm As New frmImagesListView()
        frm.ShowDialog()
    End Sub


    Private Sub tsbtnConfig_Click(sender As Object, e As EventArgs) Handles tsNavigatorCfg.Click
        Dim wait As Task = New Task(Sub()
                                    End Sub)
        With wait
            .RunSynchronously()
            .Wait(200)
            If .IsCompleted Or .IsCanceled Then
                .Dispose()

            End If

        End With
    End Sub

    Private Sub tsbtnClose_Click(sender As Object, e As EventArgs) Handles tsbtnClose.Click
        ' Closes the alert shown by the video menu items.
        Me.tsAlert.Visible = False
    End Sub

    Private Sub getId()
        Dim siteUrl As String
        Dim posic As Integer

        Dim mostrarMasTarde As String

        If My.Settings.SelectedTabControl = "Center" Then

            siteUrl = getCurrentBrowser().Url.ToString
            ' The id is whatever follows "watch?v=", which is 8 characters long. For
            ' ".../watch?v=abc123&t=5", posic + 8 points at "a", so mostrarMasTarde is
            ' "abc123&t=5", trailing parameters included.
            posic = siteUrl.IndexOf("watch?v=")
            mostrarMasTarde = siteUrl.ToString.Remove(0, posic + 8)

            GetInfoWeb(mostrarMasTarde)
        Else
            siteUrl = getCurrentBrowserSide().Url.ToString
            posic = siteUrl.IndexOf("watch?v=")
            mostrarMasTarde = siteUrl.ToString.Remove(0, posic + 8)

            GetInfoWeb(mostrarMasTarde)
        End If

    End Sub
    ''' <summary>
    ''' Downloads the video info synchronously and tries each comma-separated entry of
    ''' url_encoded_fmt_stream_map in order. The first entry that parses fills frmDownload and ends the
    ''' loop.
    ''' </summary>
    Private Sub GetInfoWeb(wID As String)

        ' The id is placed into the video_id parameter of the info request.
        Dim info As String = String.Format("http://www.youtube.com/get_video_info?&video_id={0}&el=detailpage&ps=default&eurl=&gl=US&hl=en", wID)

        ' The request is made with a new WebClient and blocks the UI thread until the answer
        ' arrives; the answer body is parsed as a query string.
        Dim collectionNameValue As NameValueCollection = ParseQueryString((New WebClient).DownloadString(info))
        Dim vTitle As String = collectionNameValue("title")                ' Video title
        Dim seconds As String = collectionNameValue("length_seconds")      ' Duration

        'Dynamic video link
        ' An answer with no streams (an error or a restricted video) offers nothing to download.
        If collectionNameValue("url_encoded_fmt_stream_map") Is Nothing Then Return
        ' Each comma-separated entry describes one stream and is parsed as its own query string.
        Dim vLink() As String = collectionNameValue("url_encoded_fmt_stream_map").Split(","c)

        For Each v As String In vLink
            Try
                Dim collectionNameValue_vLink As NameValueCollection = HttpUtility.ParseQueryString(v)

                Dim host As String = Uri.UnescapeDataString(collectionNameValue_vLink("fallback_host")) ' redirect URL
                ' A FormatException is shown and skips to the next entry. Other exceptions are not
                ' caught here.
                Dim sig As String = collectionNameValue_vLink("sig")                              ' Encryption Signature
                Dim iSig As String = collectionNameValue_vLink("signature")
                Dim sourceURL As String = Uri.UnescapeDataString(collectionNameValue_vLink("url")) & "&fallback_host=" & host

                ' The host name is taken from the centre browser even when the id came from the
                ' side browser.
                frmDownload.HostName = getCurrentBrowser.Url.Host
                frmDownload.sourceURL = sourceURL

                ' getName receives the title from the info answer before the download form is
                ' shown.
                frmDownload.titleVideo = getName(vTitle)

                frmDownload.Show()
                Exit For
            Catch ex As FormatException
                MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.None)
                Continue For

            End Try
        Next
    End Sub

    Private Sub getIdTab()
        Dim siteUrl As String
        Dim posic As Integer

        Dim mostrarMasTarde As String
        If My.Settings.SelectedTabControl = "Center" Then

            siteUrl = getCurrentBrowser().Url.ToString
            posic = siteUrl.IndexOf("watch?v=")
            ' Same id extraction as in getId; GetUrlInTab also receives the full page URL.
            mostrarMasTarde = siteUrl.ToString.Remove(0, posic + 8)

            GetUrlInTab(mostrarMasTarde, siteUrl)
        Else
            siteUrl = getCurrentBrowserSide().Url.ToString
            posic = siteUrl.IndexOf("watch?v=")
            mostrarMasTarde = siteUrl.ToString.Remove(0, posic + 8)

            GetUrlInTab(mostrarMasTarde, siteUrl)
        End If

    End Sub

End Class
