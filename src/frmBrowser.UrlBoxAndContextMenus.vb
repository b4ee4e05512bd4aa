' Handles the address bar, the page, link and picture context menus, and the toolbar buttons of
' the browser form. Typing in txtUrl places frmOnlineSearch under the bar, and bw1 then runs
' boolData, whose result sets the popup's height when bw1 finishes. The mouse handlers switch the
' bar between t20, the document title and the full g1.Url, and they record the selection size in
' the shared field length, which later KeyUp events compare against. The link menu stores
' g1.StatusText in getLink when it opens, and the picture items act on valueKey. Other handlers
' open translation pages, load site icons from an XML list, build a single downloads tab and paint
' the toolbar's hover colours.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Xml

Partial Public Class frmBrowser
    Inherits System.Windows.Forms.Form

    Private Sub txtUrl_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtUrl.KeyUp
        Try
            ' An empty bar, either of the fields t20 and t22, or a true result from avoidThat
            ' stops the handler before any key is checked.
            If txtUrl.Text.Length = 0 OrElse txtUrl.Text.Equals(t20) OrElse txtUrl.Text.Equals(t22) Then Exit Sub

            If avoidThat(txtUrl.Text) Then Exit Sub

            Select Case e.KeyCode

                ' Navigation and deletion keys, Enter and Escape never start a search.
                Case Keys.Back, Keys.Left, Keys.Up, Keys.Delete, Keys.Right, Keys.Down, Keys.Enter, Keys.Escape

                    Exit Sub

            End Select

            ' No search runs when the text length still equals the value stored in length by a
            ' left click, or when it equals the length of the current g1.Url string. For example,
            ' after a click selects a 20-character URL, a key that leaves 20 characters in the bar
            ' starts nothing. A busy bw1 is not started a second time.
            If length = txtUrl.Text.Length OrElse txtUrl.Text.Length = g1.Url.ToString.Length Then Exit Sub
            If bw1.IsBusy Then Exit Sub

            ' The popup's X offset depends on the window width and the splitter panel widths. For
            ' example, with frmMain 1200 wide and Panel2 900 wide, standardX = 1200 - 900 + 108 =
            ' 408, so the popup goes to frmMain.X + 408, 83 pixels below the window's top.
            Dim standardX As Integer = frmMain.Width - frmMain.scAllBrowser.Panel2.Width + 108
            Dim sidebarX As Integer = frmMain.Width - frmMain.scAllBrowser.Panel1.Width + 111
            ' A true result from getSelectedBrowser places the popup at sidebarX when Panel1 of
            ' scBellanexBrowser is visible, and otherwise at a fixed 112 pixels from the window's
            ' left edge. A false result uses standardX.
            If getSelectedBrowser() Then
                If frmMain.scBellanexBrowser.Panel1.Visible Then
                    frmOnlineSearch.Location = New Point(frmMain.Location.X + sidebarX, frmMain.Location.Y + 83)
                Else
                    frmOnlineSearch.Location = New Point(frmMain.Location.X + 112, frmMain.Location.Y + 83)
                End If
            Else
                frmOnlineSearch.Location = New Point(frmMain.Location.X + standardX, frmMain.Location.Y + 83)
            End If

            ' The popup is kept as wide as pnBar.
            frmOnlineSearch.Width = pnBar.Width
            ' Showing the popup gives its list the focus: the bar takes it back at once, its caret
            ' where it was (a refocused bar whose text was set in code selects it all), so the
            ' next keys go on in the bar.
            Dim caret As Integer = txtUrl.SelectionStart
            frmOnlineSearch.Show()
            txtUrl.Focus()
            txtUrl.SelectionStart = caret
            ' Any exception raised in this handler, including one from RunWorkerAsync, ends it
            ' without a message.
            bw1.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Passes the bar's text to searchItem in lower case, so the search ignores the capitals typed.
    ''' Both bw1 handlers call this, so one keystroke runs searchItem twice.
    ''' </summary>
    Private Function boolData() As Boolean
        Return frmOnlineSearch.searchItem(Me.txtUrl.Text.ToLower)
    End Function

    Private Sub bw1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw1.DoWork
        boolData()
    End Sub
    ''' <summary>
    ''' Runs after DoWork. A true result from boolData makes the popup 250 pixels tall and a false
    ''' result makes it 150. The popup is kept on top either way, and the bar takes the focus back.
    ''' </summary>
    Private Sub bw1_RunCompleted(ByVal Sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw1.RunWorkerCompleted

        If boolData() Then
            frmOnlineSearch.Size = New Size(pnBar.Width, 250)
            frmOnlineSearch.TopMost = True
        Else
            frmOnlineSearch.Size = New Size(pnBar.Width, 150)
            frmOnlineSearch.TopMost = True
        End If
        txtUrl.Focus()

    End Sub
    Private Sub tmSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmSearch.Tick

        ' Stopping the timer first makes each Start produce a single tick. The position is then
        ' worked out in the same way as in txtUrl_KeyUp.
        tmSearch.Stop()
        Dim standardX As Integer = (frmMain.Width - frmMain.scAllBrowser.Panel2.Width) + 108
        Dim sidebarX As Integer = (frmMain.Width - frmMain.scAllBrowser.Panel1.Width) + 111

        frmOnlineSearch.Refresh()
        If getSelectedBrowser() Then
            If frmMain.scBellanexBrowser.Panel1.Visible Then
                frmOnlineSearch.Location = New Point(frmMain.Location.X + sidebarX, frmMain.Location.Y + 83)
            Else
                frmOnlineSearch.Location = New Point(frmMain.Location.X + 112, frmMain.Location.Y + 83)
            End If
        Else
            frmOnlineSearch.Location = New Point(frmMain.Location.X + standardX, frmMain.Location.Y + 83)
        End If

        If boolData() Then

            frmOnlineSearch.TopMost = True
            txtUrl.Focus()
        Else
            frmOnlineSearch.Size = New Size(pnBar.Width, 150)
            frmOnlineSearch.TopMost = True
            txtUrl.Focus()
        End If

        frmOnlineSearch.Size = New Size(pnBar.Width, 250)
        frmOnlineSearch.Show()
    End Sub
    Private Sub txtUrl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtUrl.MouseDown

        ' A left click clears t20 from the bar. When the bar shows g1.DocumentTitle, the click
        ' swaps in the full URL, empties btnSecurity's text, selects all of the text and records
        ' the selection length in length, which txtUrl_KeyUp compares against.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If txtUrl.Text.Equals(t20) Then
                txtUrl.Text = ""
            ElseIf Not txtUrl.Text.Equals(Me.g1.DocumentTitle) Then
                txtUrl.Focus()
            Else

                txtUrl.Text = g1.Url.ToString

                btnSecurity.Text = ""

                ' Select all only when the stored length differs from the current selection, so a
                ' repeated click on a bar that is already selected keeps its selection.
                If length <> txtUrl.SelectionLength Then txtUrl.SelectAll()

                length = txtUrl.SelectionLength

            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            ' A right click always puts the real URL in the bar, so the context menu acts on the
            ' address and not on the page title.
            txtUrl.Text = g1.Url.ToString
            btnSecurity.Text = ""

        End If

    End Sub
    Private Sub txtUrl_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUrl.MouseLeave
        ' Puts t20 back into a bar left empty. This is the value a left click clears and that
        ' txtUrl_KeyUp ignores.
        If txtUrl.Text.Equals(String.Empty) Then
            txtUrl.Text = t20
        End If
    End Sub
    Private Sub btnTurboMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTurboMode.Click

        frmTurboWindow.StartPosition = FormStartPosition.Manual
        ' Opens the window to the left of the pointer, with its right edge at the pointer's X, and
        ' fills it with the contentLoad and timeload values.
        frmTurboWindow.Location = New Point(Control.MousePosition.X - frmTurboWindow.Width, Control.MousePosition.Y)
        frmTurboWindow.lblSaving.Text = contentLoad
        frmTurboWindow.lblVelocity.Text = timeload
        frmTurboWindow.Show()

    End Sub
    ''' <summary>
    ''' Maps the numberColor setting to a hover and gradient colour for values 0 to 3. Any other
    ''' value returns Nothing, which for the Color structure is Color.Empty.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color

        Select Case i

            Case 0
                Return Color.FromArgb(224, 224, 224)
            Case 1
                Return Color.FromArgb(255, 224, 192)
            Case 2
                Return Color.FromArgb(192, 255, 192)
            Case 3
                Return Color.FromArgb(192, 224, 255)

        End Select
        Return Nothing
    End Function
    Private Sub BackwardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackwardToolStripMenuItem.Click
        If g1.CanGoBack Then g1.GoBack()
    End Sub
    Private Sub FowardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FowardToolStripMenuItem.Click
        If g1.CanGoForward Then g1.GoForward()
    End Sub
    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        g1.Reload()
    End Sub
    Private Sub DownloadImagesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownloadImagesToolStripMenuItem.Click
        ' The image list dialog reads the page from the CurrentGecko setting, so that setting is
        ' assigned before the modal dialog opens.
        My.Settings.CurrentGecko = g1

        Dim tetsi As New frmImagesListView
        tetsi.ShowDialog()
    End Sub
    Private Sub GoogleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GoogleToolStripMenuItem.Click
        Select Case getCurrentCulture()
            Case "es-AR"
                If getSelectedBrowser() = True Then
                    frmMain.addNewTabMenuCenter("http://translate.google.com/translate?sl=auto&tl=es&u=" & Uri.EscapeDataString(g1.Url.ToString))
                Else
                    frmMain.addNewTabMenuSide("http://translate.google.com/translate?sl=auto&tl=es&u=" & Uri.EscapeDataString(g1.Url.ToString))
                End If
            Case "en-US"
                If getSelectedBrowser() = True Then
                    frmMain.addNewTabMenuCenter("http://translate.google.com/translate?sl=auto&tl=en&u=" & Uri.EscapeDataString(g1.Url.ToString))
                Else
                    frmMain.addNewTabMenuSide("http://translate.google.com/translate?sl=auto&tl=en&u=" & Uri.EscapeDataString(g1.Url.ToString))
                End If
            Case "fr-FR"
                If getSelectedBrowser() = True Then
                    frmMain.addNewTabMenuCenter("http://translate.google.com/translate?sl=auto&tl=fr&u=" & Uri.EscapeDataString(g1.Url.ToString))
                Else
                    frmMain.addNewTabMenuSide("http://translate.google.com/translate?sl=auto&tl=fr&u=" & Uri.EscapeDataString(g1.Url.ToString))
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Uses the same culture choice as the Google item. Here the encoded URL goes into the a
    ''' parameter and from is left empty.
    ''' </summary>
    Private Sub BingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BingToolStripMenuItem.Click
        Select Case getCurrentCulture()
            Case "es-AR"
                If getSelectedBrowser() = True Then
                    frmMain.addNewTabMenuCenter("http://www.microsofttranslator.com/bv.aspx?from=&to=es&a=" & Uri.EscapeDataString(g1.Url.ToString))
                Else
                    frmMain.addNewTabMenuSide("http://www.microsofttranslator.com/bv.aspx?from=&to=es&a=" & Uri.EscapeDataString(g1.Url.ToString))
                End If
            Case "en-US"
                If getSelectedBrowser() = True Then
                    frmMain.addNewTabMenuCenter("http://www.microsofttranslator.com/bv.aspx?from=&to=en&a=" & Uri.EscapeDataString(g1.Url.ToString))

                Else
                    frmMain.addNewTabMenuSide("http://www.microsofttranslator.com/bv.aspx?from=&to=en&a=" & Uri.EscapeDataString(g1.Url.ToString))
                End If
            Case "fr-FR"
                If getSelectedBrowser() = True Then
                    frmMain.addNewTabMenuCenter("http://www.microsofttranslator.com/bv.aspx?from=&to=fr&a=" & Uri.EscapeDataString(g1.Url.ToString))
                Else
                    frmMain.addNewTabMenuSide("http://www.microsofttranslator.com/bv.aspx?from=&to=fr&a=" & Uri.EscapeDataString(g1.Url.ToString))
                End If
        End Select

    End Sub
    ''' <summary>
    ''' When CultureSystem is set, the thread culture is reduced by its language prefix to es-AR,
    ''' fr-FR or en-US and saved to CurrentCulture. For example, fr-CA gives fr-FR and de-DE falls
    ''' back to en-US. When CultureSystem is off, the saved value is returned unchanged.
    ''' </summary>
    Private Function getCurrentCulture() As String
        Dim c = Thread.CurrentThread.CurrentCulture.Name
        If My.Settings.CultureSystem Then
            If c.StartsWith("fr") Then
                c = "fr-FR"
                My.Settings.CurrentCulture = c
            ElseIf c.StartsWith("es") Then
                c = "es-AR"
                My.Settings.CurrentCulture = c
            ElseIf c.StartsWith("en") Then
                c = "en-US"
                My.Settings.CurrentCulture = c
            Else
                c = "en-US"
                My.Settings.CurrentCulture = c
            End If
        Else
            c = My.Settings.CurrentCulture
        End If
        Return c
    End Function

    Private Sub menNoLinksCenter_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles menNoLinksCenter.Opening
        ' The Back and Forward items are enabled from g1's history each time the menu opens.
        If Me.g1 IsNot Nothing Then
            BackwardToolStripMenuItem.Enabled = g1.CanGoBack
            FowardToolStripMenuItem.Enabled = g1.CanGoForward
        End If
    End Sub
    Private Sub AddToMyGroupsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToMyGroupsToolStripMenuItem1.Click
        Dim t As New frmAddSitesGroup
        If Me.g1 IsNot Nothing Then
            ' The URL and host are copied only when g1 exists, and the form opens with this window
            ' as its owner.
            t.url = g1.Url.ToString
        End If
        If Me.g1 IsNot Nothing Then
            t.nameSite = g1.Url.Host
        End If
        t.Show(Me)

    End Sub
    Private Sub tsAddToFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsAddToFavorites.Click

        ' The favourite is offered only when the URL string is not empty. The host is passed
        ' separately for the form's name field.
        If (g1.Url.ToString <> "") Then
            frmAddFavorites.url = g1.Url.ToString

            frmAddFavorites.urlHost = g1.Url.Host
            frmAddFavorites.StartPosition = FormStartPosition.CenterParent
            frmAddFavorites.Show()
        End If
    End Sub
    Private Sub InspeccionarElementoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InspeccionarElementoToolStripMenuItem.Click
        Dim j As New frmDocExplorer
        ' Checks IsValidUrl before loading the page. The dialog then receives the document, its
        ' text in rtbSource and the document object in the property grid, and its dock and close
        ' buttons are hidden.
        If Me.g1 IsNot Nothing AndAlso IsValidUrl(g1.Url.ToString) Then
            j.deWB.Navigate(g1.Url.ToString)
            j.sDoc = j.deWB.Document
            With j
                .deWB.AllowNavigation = False
                .rtbSource.Text = .deWB.DocumentText
                .pg.SelectedObject = .sDoc

                .btnDockParent.Visible = False
                .btnClose.Visible = False

            End With
            j.ShowDialog()
        End If
    End Sub
    Private Sub PropiedadesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropiedadesToolStripMenuItem.Click
        g1.ShowPageProperties()
    End Sub
    Private Sub CopyWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyWebsiteToolStripMenuItem.Click
        Dim dlg As New System.Windows.Forms.SaveFileDialog()

        'before saving the file give the user an opportunity 
        'to specify the name and location for the page
        dlg.Filter = "HTML Files (*.html)|*.html|HTM Files (*.htm)|*.htm"
        ' Display the dialog. 
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            g1.SaveDocument(dlg.FileName)
        End If
    End Sub
    Private Sub CopyLinkToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyLinkToolStripMenuItem1.Click
        ' In Visual Basic, comparing a string to Nothing with <> treats Nothing as an empty
        ' string, so this skips both a null and an empty status text.
        If g1.StatusText <> Nothing Then
            Clipboard.SetText(g1.StatusText)
        End If
    End Sub
    Private Sub menuLinksCenter_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles menuLinksCenter.Opening
        ' The status text is captured once, when the menu opens, so every link item acts on the
        ' value read at that moment.
        getLink = g1.StatusText
    End Sub
    Private Sub OpenInBackgroundToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenInBackgroundToolStripMenuItem.Click
        ' Each link item checks that getLink is not empty and that IsValidUrl accepts it before
        ' acting. A true result from getSelectedBrowser sends the link to the center tab control,
        ' and a false result sends it to the side.
        If Not getLink.Equals(String.Empty) AndAlso IsValidUrl(getLink) Then

            If getSelectedBrowser() Then
                frmMain.addNewSilentTab(getLink)
            Else
                frmMain.addNewSilentTabSide(getLink)
            End If
        End If
    End Sub
    Private Sub tsmOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOpen.Click
        If Not getLink.Equals(String.Empty) AndAlso IsValidUrl(getLink) Then

            g1.Navigate(getLink)

        End If

    End Sub
    Private Sub tsmOpenNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOpenNew.Click
        If Not getLink.Equals(String.Empty) AndAlso IsValidUrl(getLink) Then


            If getSelectedBrowser() Then
                frmMain.addNewTabMenuCenter(getLink)
            Else
                frmMain.addNewTabMenuSide(getLink)
            End If
        End If
    End Sub
    Private Sub tsmOpenWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOpenWindow.Click
        ' Starts a separate process of bellanex.exe from the current working directory, which can
        ' differ from the folder of the running executable.
        Process.Start(New ProcessStartInfo With {.FileName = Path.Combine(Environment.CurrentDirectory, "bellanex.exe"), .Arguments = """" & getLink & """"})

    End Sub
    Private Sub tsmAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAddGroup.Click
        If Not getLink.Equals(String.Empty) AndAlso IsValidUrl(getLink) Then


            Dim t As New frmAddSitesGroup
            If Me.g1 IsNot Nothing Then
                t.url = getLink
            End If
            Dim myUri As New Uri(getLink)
            If Me.g1 IsNot Nothing Then
                t.nameSite = myUri.Host
            End If
            t.Show()
        End If
    End Sub
    Private Sub tsmAddBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAddBook.Click
        ' Works like the page favourite, but takes the URL from the link captured when the menu
        ' opened and centres the form on the screen.
        If Not getLink.Equals(String.Empty) AndAlso IsValidUrl(getLink) Then
            frmAddFavorites.url = getLink
            Dim myUri As New Uri(getLink)
            frmAddFavorites.urlHost = myUri.Host
            frmAddFavorites.StartPosition = FormStartPosition.CenterScreen
            frmAddFavorites.Show()
        End If
    End Sub
    Private Sub tsmSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveAs.Click
        Dim dlg As New System.Windows.Forms.SaveFileDialog()
        dlg.Filter = "HTML Files (*.html)|*.html|HTM Files (*.htm)|*.htm"
        ' Display the dialog. 
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            g1.SaveDocument(dlg.FileName)
        End If
    End Sub
    Private Sub tsmProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmProperties.Click
        g1.ShowPageProperties()
    End Sub
    Private Sub copyPictureLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyPictureLink.Click
        ' Clearing the clipboard first removes any earlier content, so only the link text remains.
        If IsValidUrl(valueKey) Then
            Clipboard.Clear()

            Clipboard.SetText(valueKey)
        End If
    End Sub
    Private Sub CopyPictureContentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPictureContentToolStripMenuItem.Click
        If IsValidUrl(valueKey) Then
            Clipboard.Clear()
            Try
                ' Downloads the picture through the system default proxy, using the current user's
                ' credentials.
                Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(valueKey)
                Dim prx As IWebProxy = System.Net.WebRequest.DefaultWebProxy
                prx.Credentials = System.Net.CredentialCache.DefaultCredentials
                request.Proxy = prx
                Dim bmap As Image
                Using response As WebResponse = request.GetResponse
                    ' GDI+ needs the source stream to stay open for as long as an image from
                    ' FromStream is used. Copying the image into a new Bitmap before the Using
                    ' block closes the response keeps the result usable. Any network or decode
                    ' error leaves the clipboard empty.
                    bmap = New Bitmap(Image.FromStream(response.GetResponseStream))
                End Using
                If bmap IsNot Nothing Then
                    Clipboard.SetImage(bmap)

                End If

            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub savePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savePicture.Click
        If IsValidUrl(valueKey) Then
            Try
                Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(valueKey)
                Dim prx As IWebProxy = System.Net.WebRequest.DefaultWebProxy
                prx.Credentials = System.Net.CredentialCache.DefaultCredentials
                request.Proxy = prx
                Dim bmap As Image
                Using response As WebResponse = request.GetResponse
                    ' The picture is downloaded and copied in the same way as in the copy item,
                    ' before the save dialog opens.
                    bmap = New Bitmap(Image.FromStream(response.GetResponseStream))
                End Using
                If bmap IsNot Nothing Then

                    Dim dlg As New System.Windows.Forms.SaveFileDialog()
                    dlg.Filter = "PNG (*.png)|*.png | JPG (*.jpg)|*.jpg | BMP (*.bmp)|*.bmp"
                    ' RestoreDirectory returns the working directory to its earlier value after
                    ' the dialog closes. tsmOpenWindow builds the path to the executable from that
                    ' directory.
                    dlg.RestoreDirectory = True

                    If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The file format comes from imageFormatOf, which receives the chosen file
                        ' name with PNG as its second argument.
                        bmap.Save(dlg.FileName, imageFormatOf(dlg.FileName, System.Drawing.Imaging.ImageFormat.Png))
                    End If

                End If

            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub openPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openPicture.Click
        If IsValidUrl(valueKey) Then
            ' The picture address opens in a new tab on the center or side control, chosen by
            ' getSelectedBrowser.
            If getSelectedBrowser() Then
                frmMain.addNewTabMenuCenter(valueKey)
            Else
                frmMain.addNewTabMenuSide(valueKey)

            End If
        End If
    End Sub
    Private Sub viewSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles viewSource.Click
        Try
            ' The wait cursor is reset both after success and in the Catch, so a failed view does
            ' not leave it showing.
            Me.Cursor = Cursors.WaitCursor
            frmSourceUrl.Icon = getIcon(g1)
            frmSourceUrl.Text = g1.Url.Host
            frmSourceUrl.Show()
            frmSourceUrl.GeckoSource.ViewSource(g1.Url.ToString)
            Me.Cursor = Cursors.Default
        Catch
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Function showIcon_bmp(ByVal hostName As String) As System.Drawing.Bitmap

        ' Looks up icons in urlIcon.xml under the user's application data folder and returns
        ' Nothing when that file does not exist.
        Dim path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"

        If Not File.Exists(path) Then
            Return Nothing
        Else
            Dim u As New Uri(hostName)

            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(path)

            For Each xEL As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If xEL.GetAttribute("name").Contains(u.Host) Then
                    Return CType(Image.FromFile(osPath(xEL.GetAttribute("path"))), Bitmap)
                End If
            Next
            Return Nothing

        End If

    End Function
    Private Function getIcon(ByVal gwb As Gecko.GeckoWebBrowser) As System.Drawing.Icon
        ' Scaled to 16 by 16 for the window icon. MakeTransparent with no argument clears the
        ' colour of the lower-left pixel.
        ' Without an icon for the host the window keeps its default icon.
        Dim found As Bitmap = showIcon_bmp(gwb.Url.ToString())
        If found Is Nothing Then Return Nothing
        Dim iconLoad As Bitmap = CType(found.GetThumbnailImage(16, 16, Nothing, System.IntPtr.Zero), Bitmap)
        iconLoad.MakeTransparent()
        Return System.Drawing.Icon.FromHandle(iconLoad.GetHicon)
    End Function
    Private Function checkTab(ByVal name As String, ByVal tc As TabControl) As Boolean
        ' Tab texts are compared exactly and with case. The first match is selected and True is
        ' returned.
        For Each tp As TabPage In tc.TabPages
            If tp.Text.Equals(name) Then
                getTabIndex(tp, tc)
                Return True
            End If

        Next
        Return False
    End Function
    Private Sub getTabIndex(ByVal tp As TabPage, ByVal tc As TabControl)
        tc.SelectedTab = tp
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        If getSelectedBrowser() Then
            ' When a downloads tab already exists in the control picked by getSelectedBrowser, it
            ' is brought to the front and no second tab is built.
            If checkTab("bellanex:downloads", frmMain.tcCenter200) Then
                Exit Sub
            End If
        Else

            If checkTab("bellanex:downloads", frmMain.tcSide200) Then
                Exit Sub
            End If
        End If


        ' RunSynchronously runs this body on the calling thread, so every control is changed on
        ' the UI thread. Wait(100) then returns at once for the finished task.
        Dim p As New Task(New Action(Sub()

                                         My.Settings.CurrentGecko = g1
                                         frmDownloadContainer.pnMajor.Dock = DockStyle.Fill

                                         frmDownloadContainer.pnMajor.Name = "dcb"
                                         frmDownloadContainer.translation()

                                         Dim tp As New TabPage
                                         ' Adding pnMajor to the new page moves the panel out of
                                         ' frmDownloadContainer, because a control has only one
                                         ' parent.
                                         tp.Controls.Add(frmDownloadContainer.pnMajor)
                                         tp.BorderStyle = BorderStyle.None

                                         ' The tab control is chosen here from the
                                         ' SelectedTabControl setting, while the check above uses
                                         ' getSelectedBrowser.
                                         If My.Settings.SelectedTabControl = "Center" Then

                                             ' Inserting at TabCount - 1 puts the new page before
                                             ' the current last tab. For example, with 4 tabs it
                                             ' goes to index 3 and the old last tab moves to index
                                             ' 4.
                                             frmMain.tcCenter200.TabPages.Insert(frmMain.tcCenter200.TabCount - 1, tp)
                                             frmMain.tcCenter200.SelectedTab = tp

                                             ' This text is the name that checkTab looks for on
                                             ' the next click.
                                             frmMain.tcCenter200.SelectedTab.Text = "bellanex:downloads"
                                             frmMain.tcCenter200.SelectedTab.ImageIndex = 9

                                         Else

                                             frmMain.tcSide200.TabPages.Insert(frmMain.tcSide200.TabCount - 1, tp)
                                             frmMain.tcSide200.SelectedTab = tp

                                             frmMain.tcSide200.SelectedTab.Text = "bellanex:downloads"
                                             frmMain.tcSide200.SelectedTab.ImageIndex = 9
                                         End If

                                         refreshControls()

                                     End Sub))
        p.RunSynchronously()
        p.Wait(100)

        If (p.IsCompleted Or p.IsCanceled) Then
            p.Dispose()
        End If

        p = Nothing
    End Sub
    ''' <summary>
    ''' Gives each listed toolbar button the hover colour handlers. Each call to paintB adds another
    ''' pair of handlers.
    ''' </summary>
    Private Sub getList()

        paintB(btnFoward)
        paintB(btnBack)
        paintB(btnSecurity)
        paintB(btnRefresh)
        paintB(btnStop)
        paintB(btnTurboMode)
        paintB(btnLight)
        paintB(btnFav)
        paintB(btnSettings)
        paintB(btnDownload)

        paintB(btnYoutubeDownloader)

        paintB(btnPopUp)
        paintB(btnPartialPic)
        paintB(btnTabManager)
        paintB(btnTop5)
        paintB(btnSearchImages)
        paintB(btnShare)
        paintB(btnRead)
    End Sub
    Private Sub paintP(ByVal p As System.Windows.Forms.Panel)
        AddHandler p.Paint, AddressOf pPaint
    End Sub
    Private Sub pPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim pnl As System.Windows.Forms.Panel = CType(sender, System.Windows.Forms.Panel)
        ' The gradient uses the clip rectangle as its bounds, so it spans only the area being
        ' repainted. At 90 degrees it runs from top to bottom: white for the first 80 percent,
        ' then blending into the colour from numberColor at the bottom edge.
        Dim rect As System.Drawing.Rectangle = e.ClipRectangle
        Dim cBlend As New System.Drawing.Drawing2D.ColorBlend()
        cBlend.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        cBlend.Positions = New Single() {0.0F, 0.8F, 1.0F}
        Dim panelLGBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        panelLGBrush.InterpolationColors = cBlend
        e.Graphics.FillRectangle(panelLGBrush, rect)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
    End Sub
    Private Sub paintB(ByVal b As System.Windows.Forms.Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub
    Private Sub bMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The hover colour follows the current numberColor setting on each entry, and leaving sets
        ' the button's back colour to Transparent.
        DirectCast(sender, System.Windows.Forms.Button).BackColor = getNumberColor(My.Settings.numberColor)
    End Sub
    Private Sub bMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, System.Windows.Forms.Button).BackColor = Color.Transparent
    End Sub
    Private Sub btnSecurity_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecurity.MouseHover
        ' The security button's text turns white while the pointer hovers over it and dark grey
        ' when the pointer leaves.
        btnSecurity.ForeColor = Color.White
    End Sub
    Private Sub btnSecurity_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSecurity.MouseLeave
        btnSecurity.ForeColor = Color.DarkGray
    End Sub
End Class
