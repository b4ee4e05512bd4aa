' Sets up a browser tab form. The constructor builds the designer controls and links the tab page
' back to the form. It then colors a progress bar, applies the UI culture, loads translated texts,
' calls getList, and shows or hides optional toolbar buttons from My.Settings. Field initializers
' hold per-user data paths and English default texts. translation replaces those texts through a
' ResourceManager and then calls ToolTips, which attaches them to the buttons. The tooltip control
' is owner-drawn, so its Draw handler paints a gradient background and border before the text.
' downloadCheck toggles the download button from the downloader's state.
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Net.NetworkInformation
Imports System.Threading
Imports System.ComponentModel
Imports System.Web

Partial Public Class frmBrowser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each path is built from the per-user application data folder, so every Windows user gets a
    ''' separate Data\Sys and Data\Users tree; the parts are joined with a backslash and nothing
    ''' here checks that the files exist.
    ''' </summary>
    Dim settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    Dim urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
    Dim historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\history.xml"
    Dim pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    Dim favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\favorits.xml"
    Dim settings As New XmlDocument
    Dim DES As New TripleDESCryptoServiceProvider()
    Dim MD5 As New MD5CryptoServiceProvider()
    ''' <summary>
    ''' The t-prefixed strings start as English text and are overwritten by translation; ToolTips
    ''' reads several of them, so they must hold their final values before it runs.
    ''' </summary>
    Dim t20 As String = "Enter or search websites"
    Dim t21 As String = "A pop-up was blocked"
    Dim t22 As String = "Connecting..."
    Dim t23 As String = "seconds"
    ''' <summary>
    ''' WithEvents lets Handles clauses in the class subscribe to this downloader's events;
    ''' downloadCheck reads its IsBusy and IsPaused flags.
    ''' </summary>
    Friend WithEvents downloader As New FileDownloader(False)
    Dim youtubeUrl As String = String.Empty
    ''' <summary>
    ''' VB array sizes give the upper index, so New String(3) {} holds four slots (0 to 3),
    ''' encryptString three, filerString nine and messageString four.
    ''' </summary>
    Dim cboString() As String = New String(3) {}
    Dim encryptString() As String = New String(2) {}
    Dim filerString() As String = New String(8) {}
    Dim messageString() As String = New String(3) {}
    Dim t1 As String = "Website", t2 As String = "Name", t3 As String = "Bookmarks", t16 As String = "Sure do you want to delete this favorite?", t17 As String = "Delete bookmark", tm1 As String = "Load Time", tm2 As String = "Download Size"
    Dim t4 As String = "Website info", t5 As String = "Turbo Mode", t6 As String = "Reload", t7 As String = "Back", t8 As String = "Forward", t9 As String = "Turn off the light", t10 As String = "Bookmarks", t11 As String = "Settings", t12 As String = "Downloads", t13 As String = "Youtube Downloader", t14 As String = "Log in", t15 As String = "Tab Manager", t18 As String = "Take pic", t19 As String = "Stop pop-up"
    ''' <summary>
    ''' Field initializers like this one run before the constructor body, so startHomePage is called
    ''' before InitializeComponent has created any control.
    ''' </summary>
    Dim adress As String = startHomePage(False)
    Dim nWatch As New Stopwatch
    Dim j As Integer = 0
    Dim gUrl As String = String.Empty
    Dim countPopUp As Integer = 1
    Dim getLinkMenu As String = String.Empty
    Dim ipaint As Integer = 0
    Dim length As Integer = 0

    ''' <summary>
    ''' Order matters here: controls must exist before the handle and color calls, and the culture
    ''' must be set before translation reads any resource.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' frmMain.frmBrowsers() finds the form of a tab through its page.
        NewTab.Tag = Me
        ' The bar's handle is asked for below. Windows then makes the page's handle first; Mono does
        ' not, and leaves the bar out of the page's window (an X error once the bar is shown).
        Dim pageHandle As IntPtr = NewTab.Handle
        ChangeProgBarColor(pbCenter, frmBrowser.ProgressBarColor.Yellow)
        ' ResourceManager.GetString without a culture argument uses CurrentUICulture, so setting
        ' it here, before translation, decides which language every looked-up text comes from.
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(getCurrentCulture())
        translation()
        getList()
        showSelected()
    End Sub

#Region "Show buttons from settings"
    ''' <summary>
    ''' The progress bar and pop-up button start hidden, and each optional toolbar button takes its
    ''' Visible value from one boolean setting, so a False setting keeps that button off the
    ''' toolbar.
    ''' </summary>
    Private Sub showSelected()
        pbCenter.Visible = False
        btnPopUp.Visible = False

        btnTurboMode.Visible = My.Settings.turboMode
        btnYoutubeDownloader.Visible = My.Settings.youtubeDownloader
        btnLight.Visible = My.Settings.turnOff
        btnPartialPic.Visible = My.Settings.takePartialPic
        btnTop5.Visible = My.Settings.top5
        btnTabManager.Visible = My.Settings.tabManager
        btnSearchImages.Visible = My.Settings.pictureManager
        btnShare.Visible = My.Settings.shareOnline
        btnRead.Visible = My.Settings.readMode
    End Sub
#End Region

#Region "Download verification"
    ''' <summary>
    ''' The download button stays visible while a download is running or paused, and is hidden once
    ''' the downloader is neither busy nor paused.
    ''' </summary>
    Private Sub downloadCheck()
        If downloader.IsBusy = True Or downloader.IsPaused Then
            btnDownload.Visible = True
        Else
            btnDownload.Visible = False
        End If
    End Sub
#End Region

#Region "Translate to be used"

    Friend Sub translation()

        ' The base name "Bellanex.Main" has to match the embedded resource name, or lookups throw
        ' MissingManifestResourceException.
        Dim rm As New Resources.ResourceManager("Bellanex.Main", GetType(Bellanex.frmBrowser).Assembly)

        ' Toolbar items get their tips through ToolTipText rather than tt1, because
        ' ToolTip.SetToolTip accepts only controls and a ToolStripItem is not one.
        tsBarFavorites.ToolTipText = rm.GetString("View Bookmarks and History")
        tsBarAddFav.ToolTipText = rm.GetString("Add to Bookmarks")


        cboString(0) = "Order by Site"
        cboString(1) = "Order by Date"
        cboString(2) = "Order by Visits"
        cboString(3) = "Order by Number of Visits"
        cboString(0) = rm.GetString("Order by Date")
        cboString(1) = rm.GetString("Order by Visits")
        cboString(2) = rm.GetString("Order by Site")
        cboString(3) = rm.GetString("Order by Number of Visits")

        filerString(0) = "Last time:"
        filerString(1) = "Times:"
        filerString(2) = "2 weeks ago"
        filerString(3) = "Last week"
        filerString(4) = "This week"
        filerString(5) = "Yesterday"
        filerString(6) = "Today"
        filerString(7) = "Less than"
        filerString(8) = "times"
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
        encryptString(0) = rm.GetString("Secure site")
        encryptString(1) = rm.GetString("Insecure site")
        encryptString(2) = rm.GetString("Unkown site")

        videoDownloader.Text = rm.GetString("Youtube Downloader")
        linksBarToolStripMenuItem.Text = rm.GetString("Bookmarks Bar")
        turboMode.Text = rm.GetString("Turbo Mode")

        messageString(0) = "You must go to youtube.com and select a video"
        messageString(1) = "You must select a video before converting it"
        messageString(2) = "You must select a video before downloading it"
        messageString(0) = rm.GetString("You must go to youtube.com and select a video")
        messageString(1) = rm.GetString("You must select a video before converting it")
        messageString(2) = rm.GetString("You must select a video before downloading it")

        moreString = "More..."
        moreString = rm.GetString("More...")
        searchOn = rm.GetString("Search website")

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
        DownloadImagesToolStripMenuItem.Text = rm.GetString("Download images")
        TranslateWebsiteToolStripMenuItem.Text = rm.GetString("Translate website")
        SaveLinkComoToolStripMenuItem.Text = rm.GetString("Save link as...")
        InspeccionarElementoToolStripMenuItem.Text = rm.GetString("Inspect element")
        PropiedadesToolStripMenuItem.Text = rm.GetString("Properties")

        tsmOpen.Text = rm.GetString("Open")
        tsmOpenNew.Text = rm.GetString("Open in new tab")
        tsmOpenWindow.Text = rm.GetString("Open in new window")
        tsmAddGroup.Text = rm.GetString("Add to My Groups")
        tsmAddBook.Text = rm.GetString("Add to Bookmarks")
        tsmSaveAs.Text = rm.GetString("Save link as...")
        tsmProperties.Text = rm.GetString("Properties")
        AddToMyGroupsToolStripMenuItem1.Text = rm.GetString("Add to My Groups")
        OpenInBackgroundToolStripMenuItem.Text = rm.GetString("Open in background")

        ' These texts are kept in fields instead of being set on a control, so code that shows
        ' them later gets the translated value only if it runs after this method.
        t1 = rm.GetString("Website")
        t2 = rm.GetString("Name")
        t3 = rm.GetString("Bookmarks")
        t16 = rm.GetString("Sure do you want to delete this favorite?")
        t17 = rm.GetString("Delete bookmark")
        t20 = rm.GetString("Enter or search websites")
        t21 = rm.GetString("A pop-up was blocked")
        t22 = rm.GetString("Connecting...")

        t4 = rm.GetString("Website info")
        t5 = rm.GetString("Turbo Mode")
        t6 = rm.GetString("Reload")
        t7 = rm.GetString("Back")
        t8 = rm.GetString("Forward")
        t9 = rm.GetString("Turn off the light")
        t10 = rm.GetString("Bookmarks")
        t11 = rm.GetString("Settings")
        t12 = rm.GetString("Downloads")
        t13 = rm.GetString("Youtube Downloader")
        t14 = rm.GetString("Log in")
        t15 = rm.GetString("Tab Manager")
        t18 = rm.GetString("Take Picture")
        t19 = rm.GetString("Stop pop-up")
        t24 = rm.GetString("Share Online")
        t25 = rm.GetString("Images Viewer")
        t27 = rm.GetString("Document View")

        copyPictureLink.Text = rm.GetString("Copy Picture Link")
        savePicture.Text = rm.GetString("Save Picture")
        openPicture.Text = rm.GetString("Open Picture")
        viewSource.Text = rm.GetString("View Source")
        CopyPictureContentToolStripMenuItem.Text = rm.GetString("Copy Picture Content")

        tm1 = rm.GetString("Load Time")
        tm2 = rm.GetString("Download Size")
        t23 = rm.GetString("second(s)")
        t26 = rm.GetString("Bad url:")

        CopySelected.Text = rm.GetString("Copy")
        CopyInEditor.Text = rm.GetString("Copy in editor")
        CopyAllToolStripMenuItem.Text = rm.GetString("Copy all")
        CopyInEditorToolStripMenuItem.Text = rm.GetString("Copy all in editor")

        ' txtUrl Context Menu
        miCopy.Text = rm.GetString("Copy")
        miCut.Text = rm.GetString("Cut")
        miUndo.Text = rm.GetString("Undo")
        miSelectAll.Text = rm.GetString("Select all")

        ' ToolTips is called last so it attaches the texts just translated; calling translation
        ' again reapplies both control texts and tooltips.
        ToolTips()
    End Sub

#End Region

#Region "ToolTips"
    ''' <summary>
    ''' Runs only because ToolTips sets tt1.OwnerDraw; it fills the whole tooltip bounds itself and
    ''' then lets DrawText place the text on top.
    ''' </summary>
    Private Sub toolTip1_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles tt1.Draw

        Dim rect As Rectangle = e.Bounds

        ' With positions 0, 0.3 and 1, the top 30 percent stays white and the rest fades into the
        ' color from the numberColor setting; on a 20-pixel-high tip, about the top 6 pixels are
        ' white and the full color is reached at the bottom edge.
        Dim myBlend As New ColorBlend With {.Colors = {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}, .Positions = {0.0F, 0.3F, 1.0F}}

        'Creating background
        Dim brush As New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F) With {.InterpolationColors = myBlend}

        ' InterpolationColors replaces the two Gainsboro colors given to the brush, and the
        ' 90-degree angle makes the blend run from top to bottom.
        e.Graphics.FillRectangle(brush, rect)
        brush.Dispose()

        'Creating border
        Using borderPen As New Pen(Color.FromArgb(170, 187, 204))
            e.Graphics.DrawRectangle(borderPen, rect)
        End Using

        'Rendering
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        'Creating text format
        Dim texture As TextFormatFlags = TextFormatFlags.HorizontalCenter Or
            TextFormatFlags.NoFullWidthCharacterBreak Or TextFormatFlags.VerticalCenter

        'Drawing text
        e.DrawText(texture)
    End Sub

    ''' <summary>
    ''' Delays are in milliseconds: a tip appears 0.5 seconds after the pointer rests on a control
    ''' and stays up to 8 seconds, and moving to another control shows the next tip after 0.8
    ''' seconds.
    ''' </summary>
    Public Sub ToolTips()
        tt1.AutoPopDelay = 8000
        tt1.InitialDelay = 500
        tt1.ReshowDelay = 800
        tt1.ForeColor = Color.FromArgb(42, 42, 42)
        ' OwnerDraw makes tt1 raise its Draw event, handled by toolTip1_Draw; without it the
        ' system draws a plain tip and the gradient is never painted. ShowAlways lets tips appear
        ' even when the form is not the active window.
        tt1.OwnerDraw = True
        tt1.ShowAlways = True

        ' SetToolTip keeps the string it is given, so these tips change language only when
        ' translation calls this method again after updating the t-fields.
        tt1.SetToolTip(btnSecurity, t4)
        tt1.SetToolTip(btnTurboMode, t5)
        tt1.SetToolTip(btnRefresh, t6)
        tt1.SetToolTip(btnBack, t7)
        tt1.SetToolTip(btnFoward, t8)
        tt1.SetToolTip(btnLight, t9)
        tt1.SetToolTip(btnFav, t10)
        tt1.SetToolTip(btnSettings, t11)
        tt1.SetToolTip(btnDownload, t12)
        tt1.SetToolTip(btnTabManager, t15)
        tt1.SetToolTip(btnPartialPic, t18)
        tt1.SetToolTip(btnPopUp, t19)
        tt1.SetToolTip(btnShare, t24)
        tt1.SetToolTip(btnSearchImages, t25)
        tt1.SetToolTip(btnRead, t27)
        tt1.SetToolTip(btnYoutubeDownloader, t13)
    End Sub
#End Region

End Class
