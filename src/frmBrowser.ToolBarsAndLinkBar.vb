Imports System.IO
Imports System.Text
Imports System.Linq
Imports System.Windows.Forms
Imports System.Globalization
Imports Gecko
Imports Gecko.DOM
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D

Partial Public Class frmBrowser
    Inherits System.Windows.Forms.Form


#Region "Side Scroll"
    ''' <summary>
    ''' Reads the settings file again on every call and checks the boolean in the first attribute of
    ''' child node 13 of the root. If that flag is set, it runs showControlSide through a Task.
    ''' RunSynchronously makes the work finish before the next line, so the side controls are
    ''' already shown when this returns. If the file is missing or the flag is false, nothing
    ''' happens.
    ''' </summary>
    Private Sub showScrollSide()
        If File.Exists(settingsXml) Then
            settings.Load(settingsXml)
            If CBool(settings.DocumentElement.ChildNodes(13).Attributes(0).Value) = True Then
                Dim t30 As New Task(AddressOf showControlSide)
                Dim runTask = t30
                runTask.RunSynchronously()
                ' Task.Dispose throws unless the task has reached a final state, so disposal is
                ' limited to a completed or cancelled task. A task that is still running is simply
                ' released.
                runTask.Wait(100)

                If runTask.IsCompleted Or runTask.IsCanceled Then
                    runTask.Dispose()
                    MyGCCollect.collectMe(t30)
                End If
                runTask = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' In the DOM key code table, 33 is Page Up and 34 is Page Down. Paging up reveals the side
    ''' scroll controls and paging down hides them. Every other key is ignored.
    ''' </summary>
    Private Sub gwBrowserSide_KeyDown(ByVal sender As Object, ByVal e As Gecko.DomKeyEventArgs)
        If e.KeyCode = 33 Then
            showScrollSide()
        ElseIf e.KeyCode = 34 Then
            hideScrollSide()
        End If
    End Sub

    ''' <summary>
    ''' A positive Detail means the wheel moved down, which hides the side controls. A negative or
    ''' zero Detail shows them again, so a zero-length scroll event counts as scrolling up.
    ''' </summary>
    Private Sub gwBrowserSide_MouseScroll(ByVal sender As Object, ByVal e As Gecko.DomMouseEventArgs)
        If e.Detail > 0 Then
            hideScrollSide()
        Else
            showScrollSide()
        End If
    End Sub

    ''' <summary>
    ''' Only certificate errors on loopback hosts are recovered. The failing URI must be accepted
    ''' into the recent-bad-certificate list before anything else happens. Then the page is reloaded
    ''' in g1, not in the browser that raised the event. Handled is set so Gecko does not show its
    ''' own error page.
    ''' </summary>
    Private Sub gwBrowserSide_NSSError(ByVal sender As Object, ByVal e As Gecko.Events.GeckoNSSErrorEventArgs)
        If e.Message.Contains("certificate") Then
            If e.Uri.IsLoopback AndAlso CertOverrideService.RememberRecentBadCert(e.Uri) Then
                g1.Navigate(e.Uri.AbsoluteUri)
                e.Handled = True
            End If
        End If
    End Sub
#End Region


#Region "Password Hash"
    ''' <summary>
    ''' Text is turned into bytes with ASCII encoding, so any character outside ASCII becomes '?'
    ''' before hashing. Two keys that differ only in such characters therefore give the same digest.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' The key is derived fresh from the MD5 digest of Keys on every call, and ECB mode is set each
    ''' time, so no state from an earlier call carries over. The input is UTF-8 encoded, encrypted
    ''' in one TransformFinalBlock call, and returned as Base64. Decrypt must be given the same key
    ''' string to reverse it.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Mirrors Encrypt step for step: the same key derivation and mode, then Base64 decode,
    ''' decrypt, and UTF-8 decode. Input that is not valid Base64, or was encrypted under a
    ''' different key, makes FromBase64String or TransformFinalBlock throw.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' UserName attributes in the favorites XML are stored through this pair, which uses a fixed
    ''' key string. showFavOnLinkBar relies on dUserNameXml to match stored entries against
    ''' My.Settings.CurrentUser.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function

    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function
#End Region


#Region "Top5Sites"
    Private Sub btnSearchImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchImages.Click
        ' Setting X to the cursor position minus the form width places the form's right edge at
        ' the pointer, so it opens down and to the left. atLoad receives g1 before Show so the
        ' form starts from the current browser.
        frmSearchImages.Location = New Point(MousePosition.X - frmSearchImages.Width, MousePosition.Y)
        frmSearchImages.atLoad(g1)
        frmSearchImages.Show()
    End Sub

    Private Sub btnPartialPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartialPic.Click
        ' This form is hidden and a new frm1 is shown in its place. Then frmMain's splitters are
        ' adjusted so the secondary browser area becomes visible.
        Dim frm = New frm1
        Me.Hide()
        frm.Show()
        If getSelectedBrowser() = True Then
            ' When the whole secondary area was collapsed, Panel1 of scSecondaryBrowser is
            ' collapsed first, so that only Panel2 appears once the outer panel is expanded.
            If frmMain.scAllBrowser.Panel2Collapsed = True Then
                frmMain.scSecondaryBrowser.Panel1Collapsed = True
            End If
            frmMain.scAllBrowser.Panel2Collapsed = False
            frmMain.scSecondaryBrowser.Panel2Collapsed = False
        Else
            If frmMain.scAllBrowser.Panel2Collapsed = True Then
                frmMain.scSecondaryBrowser.Panel1Collapsed = True
            End If
            frmMain.scAllBrowser.Panel2Collapsed = False
            frmMain.scSecondaryBrowser.Panel2Collapsed = False
        End If
    End Sub

    Private Sub btnTop5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop5.Click
        ' History values are reloaded before the form is shown, so the list reflects the latest
        ' history each time it opens. As with image search, the form opens to the left of the
        ' cursor.
        frmTop5.getHistoryValues()
        frmTop5.Location = New Point(MousePosition.X - frmTop5.Width, MousePosition.Y)
        frmTop5.Show()
    End Sub

    Private Sub btnTabManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTabManager.Click
        Dim tm As New frmTabManager
        tm.ShowDialog()
    End Sub
#End Region


#Region "Tool Bars Management"
    ''' <summary>
    ''' Reads the flag in child node 2 of the root, the same slot that the links-bar toggle writes.
    ''' When getCurrentuser is true, the shared settings file is used. Otherwise the per-user
    ''' "&lt;CurrentUser&gt;Load.xml" file under pathUser is read. A missing per-user file yields
    ''' False, but a file whose node 2 or its attributes are missing throws.
    ''' </summary>
    Private Function IsMenuBarTrue() As Boolean
        If getCurrentuser() = True Then
            settings.Load(settingsXml)
            Return CBool(settings.DocumentElement.ChildNodes(2).Attributes(0).Value)
        Else
            Dim document = New XmlDocument
            If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                document.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                Return CBool(document.DocumentElement.ChildNodes(2).Attributes(0).Value)
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Shows or hides the video downloader button. The menu check mark always mirrors the button's
    ''' visibility, and that state is stored in My.Settings.youtubeDownloader.
    ''' </summary>
    Private Sub menuBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles videoDownloader.Click
        btnYoutubeDownloader.Visible = Not btnYoutubeDownloader.Visible
        videoDownloader.Checked = btnYoutubeDownloader.Visible
        My.Settings.youtubeDownloader = videoDownloader.Checked
    End Sub

    ''' <summary>
    ''' Flips the links bar and persists the new state into child node 2 of the relevant XML file.
    ''' Which file depends on getCurrentuser, using the same choice as IsMenuBarTrue. If the
    ''' per-user file does not exist, nothing changes, not even the bar's visibility. A change in
    ''' visibility raises msBarFav.VisibleChanged, which rebuilds the bar when it becomes visible.
    ''' </summary>
    Private Sub linksBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linksBarToolStripMenuItem.Click
        If getCurrentuser() = True Then
            settings.Load(settingsXml)
            msBarFav.Visible = Not msBarFav.Visible
            linksBarToolStripMenuItem.Checked = msBarFav.Visible
            settings.DocumentElement.ChildNodes(2).Attributes(0).Value = msBarFav.Visible.ToString
            settings.Save(settingsXml)
        Else
            Dim xd As XmlDocument = New XmlDocument
            If File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
                xd.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                msBarFav.Visible = Not msBarFav.Visible
                linksBarToolStripMenuItem.Checked = msBarFav.Visible
                xd.DocumentElement.ChildNodes(2).Attributes(0).Value = msBarFav.Visible.ToString
                xd.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes into the shared GeckoPreferences.Default store rather than into one browser control.
    ''' Compared with turboOff, exactly seven values differ. Turbo mode uses fewer pipelined
    ''' requests (8 against 16) and fewer total and per-server connections (48 and 12 against 256
    ''' and 32). It paints with no initial delay instead of 250. It uses longer content notify and
    ''' tokenizing times, and it disables geolocation. Every other preference is written with the
    ''' same value by both methods.
    ''' </summary>
    Friend Sub turboOn()
        GeckoPreferences.[Default]("network.http.pipelining") = True
        GeckoPreferences.[Default]("network.http.pipelining.aggressive") = True
        GeckoPreferences.[Default]("network.http.pipelining.maxrequests") = 8
        GeckoPreferences.[Default]("network.http.pipelining.ssl") = True
        GeckoPreferences.[Default]("network.http.max-connections") = 48
        GeckoPreferences.[Default]("network.http.max-connections-per-server") = 12
        GeckoPreferences.[Default]("nglayout.initialpaint.delay") = 0

        GeckoPreferences.[Default]("content.notify.backoffcount") = 0
        GeckoPreferences.[Default]("content.notify.ontimer") = True
        GeckoPreferences.[Default]("content.notify.interval") = 500000
        GeckoPreferences.[Default]("content.max.tokenizing.time") = 1000000
        GeckoPreferences.[Default]("content.interrupt.parsing") = True

        GeckoPreferences.[Default]("browser.blink_allowed") = True

        GeckoPreferences.[Default]("ui.submenuDelay") = 0
        GeckoPreferences.[Default]("security.dialog_enable_delay") = 2000

        GeckoPreferences.[Default]("plugins.click_to_play") = True
        GeckoPreferences.[Default]("browser.display.show_image_placeholders") = False
        GeckoPreferences.[Default]("image.animation_mode") = "none"
        GeckoPreferences.[Default]("permissions.default.image") = 1

        GeckoPreferences.[Default]("browser.fullscreen.animateUp") = 0
        GeckoPreferences.[Default]("browser.fullscreen.autohide") = True

        GeckoPreferences.[Default]("geo.enabled") = False

        GeckoPreferences.[Default]("full-screen-api.enabled") = True

        GeckoPreferences.[Default]("gfx.font_rendering.graphite.enabled") = True

        GeckoPreferences.[Default]("extensions.blocklist.enabled") = False

        GeckoPreferences.[Default]("browser.cache.disk.enabled") = True
        GeckoPreferences.[Default]("browser.xul.error_pages.enabled") = True
    End Sub

    ''' <summary>
    ''' Sets the non-turbo values for the same preference keys that turboOn writes. Switching modes
    ''' therefore overwrites every key either method touches.
    ''' </summary>
    Friend Sub turboOff()
        GeckoPreferences.[Default]("network.http.pipelining") = True
        GeckoPreferences.[Default]("network.http.pipelining.aggressive") = True
        GeckoPreferences.[Default]("network.http.pipelining.maxrequests") = 16
        GeckoPreferences.[Default]("network.http.pipelining.ssl") = True
        GeckoPreferences.[Default]("network.http.max-connections") = 256
        GeckoPreferences.[Default]("network.http.max-connections-per-server") = 32
        GeckoPreferences.[Default]("nglayout.initialpaint.delay") = 250

        GeckoPreferences.[Default]("content.notify.backoffcount") = 0
        GeckoPreferences.[Default]("content.notify.ontimer") = True
        GeckoPreferences.[Default]("content.notify.interval") = 120000
        GeckoPreferences.[Default]("content.max.tokenizing.time") = 360000
        GeckoPreferences.[Default]("content.interrupt.parsing") = True

        GeckoPreferences.[Default]("browser.blink_allowed") = True

        GeckoPreferences.[Default]("ui.submenuDelay") = 0
        GeckoPreferences.[Default]("security.dialog_enable_delay") = 2000

        GeckoPreferences.[Default]("plugins.click_to_play") = True
        GeckoPreferences.[Default]("browser.display.show_image_placeholders") = False
        GeckoPreferences.[Default]("image.animation_mode") = "none"
        GeckoPreferences.[Default]("permissions.default.image") = 1

        GeckoPreferences.[Default]("browser.fullscreen.animateUp") = 0
        GeckoPreferences.[Default]("browser.fullscreen.autohide") = True

        GeckoPreferences.[Default]("geo.enabled") = True

        GeckoPreferences.[Default]("full-screen-api.enabled") = True

        GeckoPreferences.[Default]("gfx.font_rendering.graphite.enabled") = True

        GeckoPreferences.[Default]("extensions.blocklist.enabled") = False

        GeckoPreferences.[Default]("browser.cache.disk.enabled") = True
        GeckoPreferences.[Default]("browser.xul.error_pages.enabled") = True
    End Sub

    ''' <summary>
    ''' The turbo button's visibility is the source of truth. The check mark and
    ''' My.Settings.turboMode copy it, and the matching preference set is applied right away.
    ''' </summary>
    Private Sub commandBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles turboMode.Click
        btnTurboMode.Visible = Not btnTurboMode.Visible
        turboMode.Checked = btnTurboMode.Visible
        My.Settings.turboMode = turboMode.Checked
        If turboMode.Checked = True Then
            Me.turboOn()
        Else
            Me.turboOff()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the links bar from favXml on each call. The three fixed items are re-added first so
    ''' they stay leftmost. If the file is missing, the bar is left as it was. Each root child with
    ''' a folderName becomes a folder menu, using image 41 of imgList16 and holding its entries. A
    ''' root child without a folderName contributes its entries directly to the bar. The encrypted
    ''' UserName on both the group and each entry must decrypt to CurrentUser, so other users'
    ''' favorites are skipped.
    ''' </summary>
    Public Sub showFavOnLinkBar()
        Dim x = New XmlDocument
        If File.Exists(favXml) Then
            x.Load(favXml)
            msBarFav.Items.Clear()
            msBarFav.Items.Add(tsBarFavorites)
            msBarFav.Items.Add(tsBarAddFav)
            msBarFav.Items.Add(ToolStripSeparator4)

            For Each nd As XmlElement In x.DocumentElement.ChildNodes
                If Not nd.GetAttribute("folderName").Equals(String.Empty) Then
                    If dUserNameXml(nd.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        Dim tr = New ToolStripMenuItem(nd.GetAttribute("folderName"), imgList16.Images(41))
                        tr.ForeColor = My.Settings.foreColor
                        msBarFav.Items.Add(tr)

                        For Each itms As XmlElement In nd.ChildNodes
                            If dUserNameXml(itms.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                ' Each entry carries its URL as the item's Name and as its
                                ' tooltip. items_Click and b_MouseUp both read the URL back from
                                ' ToolTipText.
                                Dim t4 = New ToolStripMenuItem(itms.GetAttribute("name"), showIcon_Img(itms.GetAttribute("url")), New EventHandler(AddressOf items_Click), itms.GetAttribute("url"))
                                t4.ToolTipText = itms.GetAttribute("url")
                                t4.ForeColor = Color.Black
                                tr.DropDownItems.Add(t4)
                                AddHandler t4.MouseUp, AddressOf b_MouseUp
                            End If
                        Next
                    End If
                ElseIf nd.GetAttribute("folderName").Equals(String.Empty) Then

                    If dUserNameXml(nd.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        For Each itms As XmlElement In nd.ChildNodes
                            If dUserNameXml(itms.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                Dim t4 = New ToolStripMenuItem(itms.GetAttribute("name"), showIcon_Img(itms.GetAttribute("url")), New EventHandler(AddressOf items_Click), itms.GetAttribute("url"))
                                t4.ToolTipText = itms.GetAttribute("url")
                                t4.ForeColor = My.Settings.foreColor
                                msBarFav.Items.Add(t4)
                                AddHandler t4.MouseUp, AddressOf b_MouseUp
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Records the clicked favorite before any context-menu command runs. The URL goes into adress
    ''' and the item text into the form's own Name. Only a right button release opens
    ''' favContextMenu. Any exception is swallowed, for example when the sender is not a
    ''' ToolStripMenuItem.
    ''' </summary>
    Private Sub b_MouseUp(sender As Object, e As MouseEventArgs)
        Try
            Dim e1 As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
            adress = e1.ToolTipText
            Me.Name = e1.Text

            If e.Button = MouseButtons.Right Then
                favContextMenu.Show(MousePosition)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub items_Click(sender As Object, e As EventArgs)
        Dim i As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        g1.Navigate(i.ToolTipText)
    End Sub

    ''' <summary>
    ''' Only the transition to visible triggers a rebuild, so a hidden bar is never populated.
    ''' </summary>
    Private Sub linkBar_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msBarFav.VisibleChanged
        If msBarFav.Visible = True Then
            showFavOnLinkBar()
        End If
    End Sub

    ''' <summary>
    ''' A favorite is added only when getSelectedBrowser is true and g1 has a non-empty URL, using
    ''' the page title as its name. The bar is rebuilt in every case, and the favorites tree in
    ''' frmMain is refreshed only while it is visible.
    ''' </summary>
    Private Sub tsBarAddFav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBarAddFav.Click
        If getSelectedBrowser() = True Then
            If g1.Url.ToString <> String.Empty Then
                frmMain.addFavorit(g1.Url.ToString, g1.DocumentTitle, "")
            End If
        End If
        showFavOnLinkBar()
        If frmMain.favTreeView.Visible = True Then
            frmMain.showFavorites()
        End If
    End Sub

    Private Sub tsBarFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBarFavorites.Click
        ' Toggles frmMain's side panel. Opening it also starts tmOpenFav with a 300 ms interval,
        ' which defers that timer's work until the panel has been expanded. Closing it only
        ' collapses the panel.
        If frmMain.scMainBrowser.Panel2Collapsed = True Then
            frmMain.scMainBrowser.Panel2Collapsed = False
            frmMain.tmOpenFav.Interval = 300
            frmMain.tmOpenFav.Start()
        Else
            frmMain.scMainBrowser.Panel2Collapsed = True
        End If
    End Sub
#End Region


    ''' <summary>
    ''' At 90 degrees the gradient runs from top to bottom. It stays white for the first 90 percent
    ''' of the height, then blends into the user's theme color at the bottom edge. The try block
    ''' matters because LinearGradientBrush throws on a rectangle with zero width or height, which
    ''' can happen with an empty clip region.
    ''' </summary>
    Private Sub pnTop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
          Handles pnTop.Paint
        Try
            Dim rect As Rectangle = e.ClipRectangle
            Dim colorBlend As ColorBlend = New ColorBlend()
            colorBlend.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
            colorBlend.Positions = New Single() {0.0F, 0.9F, 1.0F}
            Dim linear As LinearGradientBrush = New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linear.InterpolationColors = colorBlend
            e.Graphics.FillRectangle(linear, rect)
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cycles through five pastel colors using the shared ipaint counter. The color at the current
    ''' index is returned, then the counter is incremented. Example: with ipaint = 4, index 4 is
    ''' returned and ipaint becomes 5. The next call resets it to 0 and returns index 0. A negative
    ''' ipaint matches no case, so the default Color is returned and the counter is left unchanged.
    ''' </summary>
    Public Function getColor() As Color
        Dim gColor As Color
        Dim thecolor As Color() = New Color() {Color.FromArgb(192, 255, 192), Color.FromArgb(255, 224, 192), _
                                               Color.FromArgb(255, 192, 192), Color.FromArgb(255, 255, 192), _
                                               Color.FromArgb(224, 224, 224)}
        If ipaint > 4 Then
            ipaint = 0
        End If

        Select Case ipaint
            Case 0
                ipaint += 1
                gColor = thecolor(0)
                Exit Select
            Case 1
                ipaint += 1
                gColor = thecolor(1)
                Exit Select
            Case 2
                ipaint += 1
                gColor = thecolor(2)
                Exit Select
            Case 3
                ipaint += 1
                gColor = thecolor(3)
                Exit Select
            Case 4
                ipaint += 1
                gColor = thecolor(4)
                Exit Select
        End Select
        Return gColor
    End Function

    ''' <summary>
    ''' Same top-to-bottom scheme as pnTop, but the theme color starts at 80 percent of the height.
    ''' It is painted over the whole client area rather than the clip rectangle, and the brush is
    ''' disposed after use.
    ''' </summary>
    Private Sub msBarFav_Paint(sender As Object, e As PaintEventArgs) Handles msBarFav.Paint
        Dim rect As Rectangle = msBarFav.ClientRectangle
        Dim colorBlend As ColorBlend = New ColorBlend()
        colorBlend.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        colorBlend.Positions = New Single() {0.0F, 0.8F, 1.0F}
        Dim linear As LinearGradientBrush = New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        linear.InterpolationColors = colorBlend
        e.Graphics.FillRectangle(linear, rect)
        linear.Dispose()
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Reverses the pnTop gradient. The theme color sits at the top edge and fades to white by 10
    ''' percent of the height, and the rest of the panel stays white. The try block guards against
    ''' the same empty-rectangle exception.
    ''' </summary>
    Private Sub pnBar_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles pnBar.Paint
        Try
            Dim rect As Rectangle = e.ClipRectangle
            Dim colorBlend As ColorBlend = New ColorBlend()
            Dim topPath = New GraphicsPath()

            colorBlend.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            colorBlend.Positions = New Single() {0.0F, 0.1F, 1.0F}

            Dim linear As LinearGradientBrush = New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linear.InterpolationColors = colorBlend
            e.Graphics.FillRectangle(linear, rect)

            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends a tab outline to the given path and returns that same path object. The outline runs
    ''' up the left edge to 10 pixels below the top, turns through a 10x10 rounded top-left corner,
    ''' and turns through a 2x2 arc at the top-right. It then runs down the right edge and back
    ''' along the bottom to the start.
    ''' </summary>
    Public Function addTabBorder(ByVal path As GraphicsPath, ByVal tabBounds As Rectangle) As GraphicsPath
        path.AddLine(tabBounds.X, tabBounds.Bottom, tabBounds.X, tabBounds.Y + 10)
        path.AddArc(tabBounds.X, tabBounds.Y, 10, 10, 180, 90)
        path.AddArc(tabBounds.Right - 2, tabBounds.Y, 2, 2, 270, 90)
        path.AddLine(tabBounds.Right, tabBounds.Y + 10, tabBounds.Right, tabBounds.Bottom)
        path.AddLine(tabBounds.Right, tabBounds.Bottom, tabBounds.X, tabBounds.Bottom)
        Return path
    End Function

    Private Sub colorRichTextBox(ByVal rtb As RichTextBox)
        If rtb.Text.StartsWith("https://") Then
            rtb.Select(0, 8)
            rtb.SelectionColor = Color.FromArgb(192, 255, 192)
            rtb.SelectionFont = New Font("Segoe UI", 11.25, FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' Owner-draw handler for the URL combo. An Index of -1 means there is no item to draw, so
    ''' nothing is painted. The background is chosen by selection state. The site icon is drawn at
    ''' the left edge and the text is drawn 20 pixels to the right of it.
    ''' </summary>
    Private Sub txtUrl_DrawItem(sender As Object, e As DrawItemEventArgs)
        If e.Index <> -1 Then
            If ((e.State And DrawItemState.Selected) = DrawItemState.Selected) Then
                e.Graphics.FillRectangle(Brushes.WhiteSmoke, e.Bounds)
            Else
                e.Graphics.FillRectangle(Brushes.White, e.Bounds)
            End If

            Dim itemText As String = DirectCast(sender, ComboBox).Items(e.Index).ToString
            Dim fnt As New Font("Segoe UI", 9.75, FontStyle.Regular)
            e.Graphics.DrawImage(showIcon_Img(itemText), e.Bounds.Left, e.Bounds.Top)
            e.Graphics.DrawString(itemText, fnt, Brushes.Black, e.Bounds.X + 20, e.Bounds.Top)
        End If
    End Sub


    ''' <summary>
    ''' Inline completion. FindString finds the first item whose text starts with what was typed,
    ''' ignoring case. The untyped remainder of that item is appended and left selected, so the next
    ''' keystroke replaces it. Example: typing "goo" with the item "google.com" gives the suggestion
    ''' "gle.com", so the text becomes "google.com" with selection start 3 and length 7.
    ''' </summary>
    Sub AutoCompleteCombo_KeyUp(cbo As ComboBox)
        Dim strText As String = cbo.Text
        Dim intIndex As Integer = cbo.FindString(strText)

        If intIndex >= 0 Then
            Dim objItem = cbo.Items(intIndex)
            Dim strSuggest As String = cbo.GetItemText(objItem).Substring(strText.Length)
            cbo.Text = strText & strSuggest
            cbo.SelectionStart = strText.Length
            cbo.SelectionLength = strSuggest.Length
        End If
    End Sub

    ''' <summary>
    ''' FindString returns -1 when nothing matches. Assigning that clears the selection instead of
    ''' keeping a stale item.
    ''' </summary>
    Sub AutoCompleteCombo_Leave(cbo As ComboBox)
        Dim intIndex As Integer = cbo.FindString(cbo.Text)
        cbo.SelectedIndex = intIndex
    End Sub

    Private Sub txtUrl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUrl.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is ignored for empty text and for the values held in t20 and t22.
            ' String.Format with "{0}" returns the text unchanged, and the extra arguments are not
            ' used.
            If Not txtUrl.Text = String.Empty AndAlso Not txtUrl.Text.Equals(t20) AndAlso Not txtUrl.Text.Equals(t22) Then
                Try
                    If txtUrl.Text.StartsWith("http") Or txtUrl.Text.StartsWith("www") Then
                        g1.Stop()
                        g1.Navigate(String.Format("{0}", txtUrl.Text, CultureInfo.InvariantCulture, System.Text.Encoding.UTF8))
                    ElseIf txtUrl.Text.EndsWith(".com") Or txtUrl.Text.EndsWith(".net") Or txtUrl.Text.EndsWith(".org") Or txtUrl.Text.EndsWith(".biz") Then
                        g1.Stop()
                        g1.Navigate(String.Format("http://www.{0}", txtUrl.Text, CultureInfo.InvariantCulture, System.Text.Encoding.UTF8))
                    Else
                        g1.Stop()
                        g1.Navigate(frmMain.tsNavigatorSearchButton.ToolTipText + Uri.EscapeDataString(String.Format("{0}", txtUrl.Text, CultureInfo.InvariantCulture, System.Text.Encoding.UTF8)))
                    End If
                    ' Marking the key handled and suppressing it keeps Enter from reaching the
                    ' combo box after navigation has started.
                    e.Handled = True
                    e.SuppressKeyPress = True

                    If frmOnlineSearch.Visible = True Then
                        frmOnlineSearch.Close()
                    End If
                Catch ex As Exception
                    If frmOnlineSearch.Visible = True Then
                        frmOnlineSearch.Close()
                    End If
                End Try
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            txtUrl.Text = String.Empty
        ElseIf e.KeyCode = Keys.Down Then
            If frmOnlineSearch.lv1.Items.Count > 0 Then
                frmOnlineSearch.lv1.Items(0).Selected = True
                frmOnlineSearch.lv1.Items(0).Focused = True
            End If
        End If
    End Sub

    Private Function avoidThat(ByVal url As String) As Boolean
        If url.StartsWith("http:") OrElse url.StartsWith("www.") OrElse url.StartsWith("https:") Then
            If frmOnlineSearch.Visible = True Then
                frmOnlineSearch.Close()
            End If
            Return True
        ElseIf url.EndsWith(".com") OrElse url.EndsWith(".net") OrElse url.EndsWith(".org") Then
            If frmOnlineSearch.Visible = True Then
                frmOnlineSearch.Close()
            End If
            Return True
        End If
        Return False
    End Function


End Class
