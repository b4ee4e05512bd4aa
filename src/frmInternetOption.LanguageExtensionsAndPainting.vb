' Holds the options form's code for the interface language, the extension switches, the two sets
' of Gecko engine preferences and the gradient painting of panels, hover buttons and the tooltip.
' Each extension checkbox writes one Boolean in My.Settings and saves at once. loadExtension
' copies those settings back into the boxes; setting Checked to a different value raises
' CheckedChanged, so loading can run the handlers again, including turboOn or turboOff.
' paintPanels and ToolTips only attach handlers and set options, and pPaint, bMouseEnter and
' toolTip1_Draw do the drawing.
Imports System.IO
Imports System.Threading
Imports System.Globalization
Imports Gecko
Imports Bellanex.JSHelper

Partial Public Class frmInternetOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Persists the chosen culture and clears CultureSystem, then sets CurrentUICulture on the
    ''' current thread before either translation call, so resource lookups made during translation
    ''' resolve in the new language. The sign-in texts are written after frmMain.translation(), so
    ''' that call cannot overwrite them; a user other than "sys" keeps their name on tsTopSignIn,
    ''' and the menu item copies the close-session text. If no radio button is checked, nothing
    ''' changes.
    ''' </summary>
    Private Sub modifyLg()
        If rbSpanish.Checked Then
            My.Settings.CurrentCulture = "es-AR"
            My.Settings.CultureSystem = False
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("es-AR")
            frmMain.translation()
            translation()
            translation()
            If My.Settings.CurrentUser <> "sys" Then
                frmMain.tsTopSignIn.Text = My.Settings.CurrentUser
                frmMain.IniciarSesionToolStripMenuItem.Text = frmMain.tsTopCloseSession.Text
            End If
        ElseIf rbEnglish.Checked Then
            My.Settings.CurrentCulture = "en-US"
            My.Settings.CultureSystem = False
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
            frmMain.translation()
            translation()
            translation()
            If My.Settings.CurrentUser <> "sys" Then
                frmMain.tsTopSignIn.Text = My.Settings.CurrentUser
                frmMain.IniciarSesionToolStripMenuItem.Text = frmMain.tsTopCloseSession.Text
            End If
        ElseIf rbFrench.Checked Then
            My.Settings.CurrentCulture = "fr-FR"
            My.Settings.CultureSystem = False
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr-FR")
            frmMain.translation()
            translation()
            translation()
            If My.Settings.CurrentUser <> "sys" Then
                frmMain.tsTopSignIn.Text = My.Settings.CurrentUser
                frmMain.IniciarSesionToolStripMenuItem.Text = frmMain.tsTopCloseSession.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only on the transition to checked, because unchecking the previous button raises
    ''' CheckedChanged too. Without the guard the language would be applied twice for one click.
    ''' </summary>
    Private Sub rbEnglish_CheckedChanged(sender As Object, e As EventArgs) Handles rbEnglish.CheckedChanged
        'language
        If rbEnglish.Checked Then
            modifyLg()
        End If
    End Sub

    Private Sub rbFrench_CheckedChanged(sender As Object, e As EventArgs) Handles rbFrench.CheckedChanged
        'language
        If rbFrench.Checked Then
            modifyLg()
        End If
    End Sub

    ''' <summary>
    ''' Shows the saved label and starts tmShowHide with a 2000 ms interval, then writes every
    ''' pending My.Settings value to disk.
    ''' </summary>
    Private Sub savedShow()
        tmShowHide.Interval = 2000
        tmShowHide.Start()
        lblSaved.Visible = True
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Setting Checked to a value different from the current one raises that box's CheckedChanged
    ''' handler, which writes the same value back and saves. cbTurbo's handler also reapplies the
    ''' matching Gecko preference set.
    ''' </summary>
    Private Sub loadExtension()
        cbTurbo.Checked = My.Settings.turboMode
        cbYoutube.Checked = My.Settings.youtubeDownloader
        cbTurnOff.Checked = My.Settings.turnOff
        cbPicture.Checked = My.Settings.pictureManager
        cbTabManager.Checked = My.Settings.tabManager
        cbTakePic.Checked = My.Settings.takePartialPic
        cbTop5.Checked = My.Settings.top5
        cbShare.Checked = My.Settings.shareOnline
        cbReadMode.Checked = My.Settings.readMode
    End Sub

    ''' <summary>
    ''' Writes values into GeckoPreferences.Default that paint sooner and use fewer connections than
    ''' turboOff. The first paint delay is 0 instead of 250, the notify interval is 500000 instead
    ''' of 120000, tokenizing time is 1000000 instead of 360000, and there are 48 connections in
    ''' total with 12 per server instead of 256 and 32. Geolocation is turned off.
    ''' </summary>
    Friend Sub turboOn()
        ' Network
        GeckoPreferences.Default("network.http.pipelining") = True
        GeckoPreferences.Default("network.http.pipelining.aggressive") = True
        GeckoPreferences.Default("network.http.pipelining.maxrequests") = 8
        GeckoPreferences.Default("network.http.pipelining.ssl") = True
        GeckoPreferences.Default("network.http.max-connections") = 48
        GeckoPreferences.Default("network.http.max-connections-per-server") = 12
        ' UI
        GeckoPreferences.Default("nglayout.initialpaint.delay") = 0
        GeckoPreferences.Default("content.notify.backoffcount") = 0
        GeckoPreferences.Default("content.notify.ontimer") = True
        GeckoPreferences.Default("content.notify.interval") = 500000
        GeckoPreferences.Default("content.max.tokenizing.time") = 1000000
        GeckoPreferences.Default("content.interrupt.parsing") = True
        GeckoPreferences.Default("browser.blink_allowed") = True
        GeckoPreferences.Default("ui.submenuDelay") = 0
        GeckoPreferences.Default("security.dialog_enable_delay") = 2000
        'Config
        GeckoPreferences.Default("plugins.click_to_play") = True
        GeckoPreferences.Default("browser.display.show_image_placeholders") = False
        GeckoPreferences.Default("image.animation_mode") = "none"
        GeckoPreferences.Default("permissions.default.image") = 1
        GeckoPreferences.Default("browser.fullscreen.animateUp") = 0
        GeckoPreferences.Default("browser.fullscreen.autohide") = True
        'Otros 
        GeckoPreferences.Default("geo.enabled") = False
        GeckoPreferences.Default("full-screen-api.enabled") = True
        GeckoPreferences.Default("gfx.font_rendering.graphite.enabled") = True
        GeckoPreferences.Default("extensions.blocklist.enabled") = False
        GeckoPreferences.Default("browser.cache.disk.enabled") = True
        GeckoPreferences.Default("browser.xul.error_pages.enabled") = True
    End Sub

    ''' <summary>
    ''' Writes the same keys as turboOn, so switching between the two replaces every value the other
    ''' one set. The only differences are the pipelining, connection, paint and timing numbers, and
    ''' geo.enabled set to True.
    ''' </summary>
    Friend Sub turboOff()
        ' Network
        GeckoPreferences.Default("network.http.pipelining") = True
        GeckoPreferences.Default("network.http.pipelining.aggressive") = True
        GeckoPreferences.Default("network.http.pipelining.maxrequests") = 16
        GeckoPreferences.Default("network.http.pipelining.ssl") = True
        GeckoPreferences.Default("network.http.max-connections") = 256
        GeckoPreferences.Default("network.http.max-connections-per-server") = 32
        ' UI
        GeckoPreferences.Default("nglayout.initialpaint.delay") = 250
        GeckoPreferences.Default("content.notify.backoffcount") = 0
        GeckoPreferences.Default("content.notify.ontimer") = True
        GeckoPreferences.Default("content.notify.interval") = 120000
        GeckoPreferences.Default("content.max.tokenizing.time") = 360000
        GeckoPreferences.Default("content.interrupt.parsing") = True
        GeckoPreferences.Default("browser.blink_allowed") = True
        GeckoPreferences.Default("ui.submenuDelay") = 0
        GeckoPreferences.Default("security.dialog_enable_delay") = 2000
        'Config
        GeckoPreferences.Default("plugins.click_to_play") = True
        GeckoPreferences.Default("browser.display.show_image_placeholders") = False
        GeckoPreferences.Default("image.animation_mode") = "none"
        GeckoPreferences.Default("permissions.default.image") = 1
        GeckoPreferences.Default("browser.fullscreen.animateUp") = 0
        GeckoPreferences.Default("browser.fullscreen.autohide") = True
        'Otros 
        GeckoPreferences.Default("geo.enabled") = True
        GeckoPreferences.Default("full-screen-api.enabled") = True
        GeckoPreferences.Default("gfx.font_rendering.graphite.enabled") = True
        GeckoPreferences.Default("extensions.blocklist.enabled") = False
        GeckoPreferences.Default("browser.cache.disk.enabled") = True
        GeckoPreferences.Default("browser.xul.error_pages.enabled") = True
    End Sub

    ''' <summary>
    ''' The setting is stored first and the Gecko preferences are applied next, then everything is
    ''' saved, so the preference set in use always matches the persisted turboMode flag.
    ''' </summary>
    Private Sub cbTurbo_CheckedChanged(sender As Object, e As EventArgs) Handles cbTurbo.CheckedChanged
        If cbTurbo.Checked Then
            My.Settings.turboMode = True
            turboOn()
        Else
            My.Settings.turboMode = False
            turboOff()
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Stores the box state in its own setting and saves at once; each toggle writes the settings
    ''' file. The handlers below follow the same pattern.
    ''' </summary>
    Private Sub cbYoutube_CheckedChanged(sender As Object, e As EventArgs) Handles cbYoutube.CheckedChanged
        If cbYoutube.Checked Then
            My.Settings.youtubeDownloader = True
        Else
            My.Settings.youtubeDownloader = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub cbTurnOff_CheckedChanged(sender As Object, e As EventArgs) Handles cbTurnOff.CheckedChanged
        If cbTurnOff.Checked Then
            My.Settings.turnOff = True
        Else
            My.Settings.turnOff = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub cbPicture_CheckedChanged(sender As Object, e As EventArgs) Handles cbPicture.CheckedChanged
        If cbPicture.Checked Then
            My.Settings.pictureManager = True
        Else
            My.Settings.pictureManager = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub cbTakePic_CheckedChanged(sender As Object, e As EventArgs) Handles cbTakePic.CheckedChanged
        If cbTakePic.Checked Then
            My.Settings.takePartialPic = True
        Else
            My.Settings.takePartialPic = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub cbTop5_CheckedChanged(sender As Object, e As EventArgs) Handles cbTop5.CheckedChanged
        If cbTop5.Checked Then
            My.Settings.top5 = True
        Else
            My.Settings.top5 = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub cbTabManager_CheckedChanged(sender As Object, e As EventArgs) Handles cbTabManager.CheckedChanged
        If cbTabManager.Checked Then
            My.Settings.tabManager = True
        Else
            My.Settings.tabManager = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Returns the string resource named home from My.Resources.
    ''' </summary>
    Private Function loadSocialMedia() As String
        Dim sf = My.Resources.home
        Return My.Resources.home
    End Function

    ''' <summary>
    ''' Attaches hover handlers only, and each call adds another pair. Calling paintPanels more than
    ''' once would make every button run bMouseEnter and bMouseLeave several times per event.
    ''' </summary>
    Private Sub paintB(b As Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub

    ''' <summary>
    ''' Reads numberColor on every hover, so a colour change in settings shows on the next mouse
    ''' enter without attaching the handlers again.
    ''' </summary>
    Private Sub bMouseEnter(sender As Object, e As EventArgs)
        Dim bb As Button = DirectCast(sender, Button)
        bb.BackColor = getNumberColor(My.Settings.numberColor)
    End Sub

    ''' <summary>
    ''' Transparent lets the parent's painted gradient show through once the pointer leaves.
    ''' </summary>
    Private Sub bMouseLeave(sender As Object, e As EventArgs)
        Dim bb As Button = DirectCast(sender, Button)
        bb.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Connects the ten panels to pPaint and the ten buttons to the hover handlers. Like paintB, it
    ''' should run once per form instance.
    ''' </summary>
    Private Sub paintPanels()

        paintP(pn1)
        paintP(pn2)
        paintP(pn3)
        paintP(pn4)
        paintP(pn5)
        paintP(pn6)
        paintP(pn7)
        paintP(pn8)
        paintP(pn9)
        paintP(pn10)

        paintB(btnTabManager)
        paintB(btnCopySelection)
        paintB(btnDual)
        paintB(btnGallery)
        paintB(btnGroups)
        paintB(btnBookmarks)
        paintB(btnTextEditor)
        paintB(btnSource)
        paintB(btnCapturePart)
        paintB(btnWholeScreen)

    End Sub

    Private Sub paintP(p As Panel)
        AddHandler p.Paint, AddressOf pPaint
    End Sub

    ''' <summary>
    ''' When getSelectedBrowser returns True, the page opens through addNewTabMenuCenter, otherwise
    ''' through addNewTabMenuSide.
    ''' </summary>
    Private Sub pbDonate_Click(sender As Object, e As EventArgs) Handles pbDonate.Click
        If getSelectedBrowser() Then
            frmMain.addNewTabMenuCenter("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
        Else
            frmMain.addNewTabMenuSide("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
        End If
    End Sub

    ''' <summary>
    ''' At 90 degrees the gradient runs top to bottom. The two Gainsboro colours are replaced by
    ''' InterpolationColors, so for a 100 px tall rectangle rows 0 to 30 fade from the numberColor
    ''' colour to white, and the rest is plain white. Because the brush is built on ClipRectangle,
    ''' the gradient is laid over the area being repainted. Any exception, for example from a cast
    ''' or the brush, is caught and ignored, and the panel stays as drawn so far.
    ''' </summary>
    Private Sub pPaint(sender As Object, e As PaintEventArgs)
        Try
            Dim p As Panel = DirectCast(sender, Panel)
            Dim drawRectPanel As Rectangle = e.ClipRectangle
            Dim myBlend As New Drawing2D.ColorBlend()
            myBlend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            myBlend.Positions = {0.0F, 0.3F, 1.0F}
            Dim lgBrush As New Drawing2D.LinearGradientBrush(drawRectPanel, Color.Gainsboro, Color.Gainsboro, 90.0F)
            lgBrush.InterpolationColors = myBlend
            e.Graphics.FillRectangle(lgBrush, drawRectPanel)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raised only because ToolTips sets OwnerDraw to True. The blend is the reverse of pPaint:
    ''' white over the top 30 percent, then a fade to the numberColor colour at the bottom edge. A
    ''' light border follows, and the tip text is centred horizontally and vertically within
    ''' e.Bounds.
    ''' </summary>
    Private Sub toolTip1_Draw(sender As Object, e As DrawToolTipEventArgs) Handles tt1.Draw
        Dim drawRect As Rectangle = e.Bounds
        Dim myBlend As New Drawing2D.ColorBlend()
        myBlend.Colors = {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        myBlend.Positions = {0.0F, 0.3F, 1.0F}
        Dim lgBrush As New Drawing2D.LinearGradientBrush(drawRect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        lgBrush.InterpolationColors = myBlend
        e.Graphics.FillRectangle(lgBrush, drawRect)
        e.Graphics.DrawRectangle(New Pen(Color.FromArgb(170, 187, 204)), drawRect)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim txtFormat As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoFullWidthCharacterBreak Or TextFormatFlags.VerticalCenter
        e.DrawText(txtFormat)
    End Sub

    ''' <summary>
    ''' Same pattern as the other extension boxes: the setting mirrors Checked and is saved on each
    ''' change.
    ''' </summary>
    Private Sub cbShare_CheckedChanged(sender As Object, e As EventArgs) Handles cbShare.CheckedChanged
        If cbShare.Checked Then
            My.Settings.shareOnline = True
        Else
            My.Settings.shareOnline = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub cbReadMode_CheckedChanged(sender As Object, e As EventArgs) Handles cbReadMode.CheckedChanged
        If cbReadMode.Checked Then
            My.Settings.readMode = True
        Else
            My.Settings.readMode = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' zoomedImage follows the same mirror-and-save pattern.
    ''' </summary>
    Private Sub cbZoomedImage_CheckedChanged(sender As Object, e As EventArgs) Handles cbZoomedImage.CheckedChanged
        If cbZoomedImage.Checked Then
            My.Settings.zoomedImage = True
        Else
            My.Settings.zoomedImage = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Uses the same center or side tab choice as pbDonate_Click.
    ''' </summary>
    Private Sub llForum_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llForum.LinkClicked
        Dim url As String = "http://browserforum.example/"
        If getSelectedBrowser() Then
            frmMain.addNewTabMenuCenter(url)
        Else
            frmMain.addNewTabMenuSide(url)
        End If
    End Sub

    Private Sub txtUrlHome_TextChanged(sender As Object, e As EventArgs) Handles txtUrlHome.TextChanged
        ' Any non-empty home URL clears cbBellanexHP; emptying the box does not check it again.
        If txtUrlHome.Text.Length > 0 Then
            cbBellanexHP.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Delays are in milliseconds: 500 before a tip first shows, 800 when moving between controls,
    ''' and 8000 before it hides. ShowAlways shows tips even while the form is not active. Each
    ''' picture box and its checkbox get the same text, so hovering either one shows the same tip.
    ''' </summary>
    Public Sub ToolTips()
        'Config
        tt1.AutoPopDelay = 8000
        tt1.InitialDelay = 500
        tt1.ReshowDelay = 800
        tt1.ForeColor = Color.FromArgb(42, 42, 42)
        tt1.OwnerDraw = True
        tt1.ShowAlways = True

        tt1.SetToolTip(pbTurbo, t7)
        tt1.SetToolTip(pbY, t8)
        tt1.SetToolTip(pbL, t9)
        tt1.SetToolTip(pbM, t10)
        tt1.SetToolTip(pcTop5, t11)
        tt1.SetToolTip(pbTM, t12)
        tt1.SetToolTip(pbPic, t13)
        tt1.SetToolTip(pbShare, t14)
        tt1.SetToolTip(pbReadMode, t15)

        tt1.SetToolTip(cbTurbo, t7)
        tt1.SetToolTip(cbYoutube, t8)
        tt1.SetToolTip(cbTurnOff, t9)
        tt1.SetToolTip(cbPicture, t10)
        tt1.SetToolTip(cbTop5, t11)
        tt1.SetToolTip(cbTabManager, t12)
        tt1.SetToolTip(cbTakePic, t13)
        tt1.SetToolTip(cbShare, t14)
        tt1.SetToolTip(cbReadMode, t15)
    End Sub

End Class
