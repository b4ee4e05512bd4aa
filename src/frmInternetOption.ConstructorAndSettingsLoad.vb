' Builds the options dialog. The constructor turns on double-buffered painting and then fills the
' form in a fixed order: the download-history panel, the UI culture, the translated captions, the
' stored option values, then the language, security, theme, panel and extension setup. Option
' values come from an XML document read by child-node position. The shared file is used when the
' current user is "sys", and a per-user "<name>Load.xml" file is used otherwise. The pop-up alert
' handler makes the same choice when it writes a value back. One class-level XmlDocument is
' reused, so each Load replaces what it held.
Imports System.Resources
Imports System.Xml
Imports System.IO

Partial Public Class frmInternetOption
    Inherits System.Windows.Forms.Form

#Region "Load Colors"
    ''' <summary>
    ''' Maps the stored theme index 0–3 to a pastel color. Any other index leaves the result at its
    ''' default Color.Empty, which matches no radio button in getCurrentColor.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                getNumberColor = Color.FromArgb(224, 224, 224)
            Case 1
                getNumberColor = Color.FromArgb(255, 224, 192)
            Case 2
                getNumberColor = Color.FromArgb(192, 255, 192)
            Case 3
                getNumberColor = Color.FromArgb(192, 224, 255)
        End Select
    End Function
#End Region

    ''' <summary>
    ''' Returns True only when the stored selected tab control equals "Center".
    ''' </summary>
    Friend Function getSelectedBrowser() As Boolean
        If My.Settings.SelectedTabControl = "Center" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True only for the "sys" user. This is the same test loadSettings and the pop-up
    ''' alert handler use to choose the shared settings file.
    ''' </summary>
    Friend Function getCurrentuser() As Boolean
        If My.Settings.CurrentUser = "sys" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Shared by loadSettings and the pop-up alert handler. Each Load call overwrites its contents.
    ''' </summary>
    Dim settings As New XmlDocument
    Dim settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    ''' <summary>
    ''' Ends with a backslash so that the user name plus "Load.xml" can be appended. For example,
    ''' user "ana" gives ...\Data\Users\anaLoad.xml.
    ''' </summary>
    Dim path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users\"
    Dim pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    ''' <summary>
    ''' Read once when the form is created. loadHistory reads its Url, so a browser must already be
    ''' stored in the settings before the constructor runs.
    ''' </summary>
    Dim wB As Gecko.GeckoWebBrowser = My.Settings.CurrentGecko
    ''' <summary>
    ''' English defaults. translation replaces t4 and t7–t15 with localized text, while t1–t3, t5
    ''' and t6 keep these values.
    ''' </summary>
    Dim t1 As String = "To apply some changes the program should be restarted"
    Dim t2 As String = "Do you want to restart now?"
    Dim t3 As String = "Internet Options"
    Dim t4 As String = "Program version:"
    Dim t5 As String = "Proxy is set"
    Dim t6 As String = "Proxy configuration"
    Dim InitialZoom As Single = 1.0F
    Dim t7 As String = "Decrease load page time for low connections with Turbo Mode"
    Dim t8 As String = "Download your favorites videos from Youtube easily and faster"
    Dim t9 As String = "Turn off the lights to hide a website content"
    Dim t10 As String = "While browsing a website, search and download its pictures easily"
    Dim t11 As String = "Chart ranking of the five most visited website"
    Dim t12 As String = "Tab manager helps you to get a quick overview of all tabs open, also in dual mode"
    Dim t13 As String = "Take customizable pictures when browsing a website"
    Dim t14 As String = "Share online all website content when you wish"
    Dim t15 As String = "Get a document view from a website"

    ''' <summary>
    ''' Order matters. The culture is set before translation so the resource lookups follow it.
    ''' translation runs before loadSettings so t4 is localized before the version label is built.
    ''' loadSettings runs after loadHistory so the stored home page replaces the browser URL in
    ''' txtUrlHome.
    ''' </summary>
    Public Sub New()

        'Esta llamada es exigida por el diseñador.
        InitializeComponent()

        'Habilita optimizaciones para el control
        Me.SetStyle((((ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint) _
               Or ControlStyles.ResizeRedraw) _
               Or ControlStyles.DoubleBuffer), True)
        Me.DoubleBuffered = True


        tcSettings.SizeMode = TabSizeMode.Fixed
        loadHistory()
        ' Must come before translation, because GetString resolves strings against the current UI
        ' culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        loadSettings()
        refreshLg(My.Settings.CurrentCulture)
        getSecurityControl()
        ' Example: numberColor 2 gives FromArgb(192,255,192), which checks rbGreen.
        getCurrentColor(getNumberColor(My.Settings.numberColor))
        lblSaved.Visible = False
        paintPanels()
        loadExtension()
    End Sub

    ''' <summary>
    ''' Cancels the window the browser would create and shows its URL in a separate pop-up form
    ''' instead.
    ''' </summary>
    Private Sub GeckoWb_NewWindow2(ByVal sender As Object, ByVal e As Gecko.GeckoCreateWindow2EventArgs)
        loadWebBrowser(e.Uri.ToString)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Sets the caption, url and translated text before navigating, and only then shows the form.
    ''' </summary>
    Private Sub loadWebBrowser(ByVal url As String)
        Dim frmWB As New frmLoadPopUp
        frmWB.Text = url
        frmWB.url = url
        frmWB.translation()
        frmWB.g1.Navigate(url)
        frmWB.Show()
    End Sub

    ''' <summary>
    ''' Dock is set on the form instance, but only its pnMajor panel is hosted inside pnSecurity.
    ''' </summary>
    Private Sub getSecurityControl()
        Dim vla As New frmSecurityCenter
        vla.Dock = DockStyle.Fill
        pnSecurity.Controls.Add(vla.pnMajor)
    End Sub

    ''' <summary>
    ''' Select Case compares by Color equality. Colors built by getNumberColor match one case, and
    ''' any other color leaves all four radio buttons as they were.
    ''' </summary>
    Private Sub getCurrentColor(ByVal cc As Color)
        Select Case cc
            Case Color.FromArgb(255, 224, 192)
                rbOrange.Checked = True
            Case Color.FromArgb(192, 255, 192)
                rbGreen.Checked = True
            Case Color.FromArgb(224, 224, 224)
                rbGray.Checked = True
            Case Color.FromArgb(192, 224, 255)
                rbBlue.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Tab page index 3 hosts the download-history panel, so tcSettings needs at least four pages.
    ''' The browser URL put in txtUrlHome here is later overwritten by loadSettings.
    ''' </summary>
    Private Sub loadHistory()
        Dim vla As New frmDLHistory
        vla.loadList()
        vla.translation()
        tcSettings.TabPages(3).Controls.Add(vla.pnMain)
        txtUrlHome.Text = wB.Url.ToString
    End Sub

    ''' <summary>
    ''' Reads by child position, always taking the first attribute. Node 4 is delete history, 5 the
    ''' home page, 7 close tabs, 8 the dropdown count, 12 pop-up, 13 scroll and 14 the home-page
    ''' checkbox. The document therefore needs at least 15 child nodes. CBool needs text such as
    ''' "True" or "False". A count outside nud1's range throws.
    ''' </summary>
    Private Sub loadSettings()
        If My.Settings.CurrentUser = "sys" Then
            settings.Load(settingsXml)
            Dim nn As XmlElement = settings.DocumentElement
            txtUrlHome.Text = nn.ChildNodes(5).Attributes(0).Value
            cbDeleteHistory.Checked = CBool(nn.ChildNodes(4).Attributes(0).Value)
            cbCloseAllTab.Checked = CBool(nn.ChildNodes(7).Attributes(0).Value)
            nud1.Value = CInt(nn.ChildNodes(8).Attributes(0).Value)
            cbPopUp.Checked = CBool(nn.ChildNodes(12).Attributes(0).Value)
            cbScroll.Checked = CBool(nn.ChildNodes(13).Attributes(0).Value)
            cbBellanexHP.Checked = CBool(nn.ChildNodes(14).Attributes(0).Value)
        Else
            settings.Load(path & My.Settings.CurrentUser & "Load.xml")
            Dim nn As XmlElement = settings.DocumentElement
            txtUrlHome.Text = nn.ChildNodes(5).Attributes(0).Value
            cbDeleteHistory.Checked = CBool(nn.ChildNodes(4).Attributes(0).Value)
            cbCloseAllTab.Checked = CBool(nn.ChildNodes(7).Attributes(0).Value)
            nud1.Value = CInt(nn.ChildNodes(8).Attributes(0).Value)
            cbPopUp.Checked = CBool(nn.ChildNodes(12).Attributes(0).Value)
            cbScroll.Checked = CBool(nn.ChildNodes(13).Attributes(0).Value)
            cbBellanexHP.Checked = CBool(nn.ChildNodes(14).Attributes(0).Value)
        End If

        ' The stored default engine (node 6) checks the search provider of that name.
        For Each rb As RadioButton In {rbS1, rbS2, rbS3}
            ' Example: if node 6 holds "X", the radio button whose Text is "X" is checked and the
            ' other two are unchecked. If no text matches, none of them stays checked.
            rb.Checked = rb.Text.Equals(settings.DocumentElement.ChildNodes(6).Attributes(0).Value)
        Next
        lblVersion.Text = t4 & " " & Application.ProductVersion
        cbDualMode.Checked = My.Settings.dualModeOpen
        cbMultiTab.Checked = My.Settings.multiTab
        ' An alignment of 0 leaves the box unchecked, and any other value checks it.
        cbTabAlignment.Checked = If(My.Settings.alignmentTab = 0, False, True)

        cbZoomedImage.Checked = My.Settings.zoomedImage

        ' Any value other than these three leaves rb1–rb3 unchanged.
        Select Case My.Settings.SearchUpdates
            Case "Startup"
                rb1.Checked = True
            Case "Week"
                rb2.Checked = True
            Case "Never"
                rb3.Checked = True
        End Select
        ' Lets the shortcut keys work while the tab control has focus. Each call adds another
        ' subscription, and the constructor calls this method only once.
        AddHandler tcSettings.KeyDown, AddressOf frmInternetOption_KeyDown
    End Sub

    Public Sub translation()
        ' Looks strings up by their English text as the key. GetString returns Nothing for a key
        ' the resources lack.
        Dim myRes As New ResourceManager("Bellanex.InternetOption", GetType(frmInternetOption).Assembly)
        cbMultiTab.Text = myRes.GetString("Show tab as multi-line")
        btnSearchNow.Text = myRes.GetString("Search updates")
        btnWholeScreen.Text = myRes.GetString("Capture Whole Screen")
        btnCapturePart.Text = myRes.GetString("Capture Part of Screen")
        btnCopySelection.Text = myRes.GetString("Copy Selection")
        btnTextEditor.Text = myRes.GetString("Text Editor")
        btnSource.Text = myRes.GetString("Source Code")
        gbHomePage.Text = myRes.GetString("Home Page")
        btnCurrentUrl.Text = myRes.GetString("Use Current")
        btnBlankUrl.Text = myRes.GetString("Use Blank")
        gbCleanHistory.Text = myRes.GetString("History")
        cbDeleteHistory.Text = myRes.GetString("Delete history when closing the program")
        btnDeleteHistory.Text = myRes.GetString("Delete more...")
        cbPopUp.Text = myRes.GetString("Disable pop-up")
        cbCloseAllTab.Text = myRes.GetString("Close all tabs when closing the program")
        lblDropDown.Text = myRes.GetString("Number of urls on dropdown bar (per day)")
        cbDualMode.Text = myRes.GetString("Open program In dual mode")
        btnProxy.Text = myRes.GetString("Proxy Server")
        cbZoomedImage.Text = myRes.GetString("Zoomed image (stay for 3 seconds over a image)")
        btnTabManager.Text = myRes.GetString("Tab Manager")
        btnGallery.Text = myRes.GetString("Floating Gallery")
        btnBookmarks.Text = myRes.GetString("Bookmarks")
        btnGroups.Text = myRes.GetString("Groups")
        btnDual.Text = myRes.GetString("Dual Mode")
        lblCreator.Text = myRes.GetString("Created by Jordan Mellow")
        gbUpdate.Text = myRes.GetString("Search updates")
        rb1.Text = myRes.GetString("On Startup")
        rb2.Text = myRes.GetString("Once a week")
        rb3.Text = myRes.GetString("Never")
        llDonate.Text = myRes.GetString("Discover what you can do with Bellanex")
        t4 = myRes.GetString("Program version:")
        cbScroll.Text = myRes.GetString("Show Scroll Effect")
        cbBellanexHP.Text = myRes.GetString("Bellanex home page")
        x4.Text = myRes.GetString("Downloads")
        x2.Text = myRes.GetString("Media")
        x3.Text = myRes.GetString("Extensions")
        x1.Text = myRes.GetString("Settings")
        x6.Text = myRes.GetString("About")
        lblSaved.Text = myRes.GetString("Your setting is saved!")
        cbTabAlignment.Text = myRes.GetString("Show tab as bottom tab")
        lblD.Text = myRes.GetString("If you appreciate all the hard work that we put into creating and developing Bellanex, please consider giving a small donation")
        Me.Text = myRes.GetString("Settings")
        gbSearch.Text = myRes.GetString("Search Provider")
        btnSearchProvider.Text = myRes.GetString("More...")
        gbLg.Text = myRes.GetString("Language")
        gbThemes.Text = myRes.GetString("Themes")
        lblExtensions.Text = myRes.GetString("Extensions")
        lblSecurity.Text = myRes.GetString("Security")
        cbTurbo.Text = myRes.GetString("Turbo Mode")
        cbYoutube.Text = myRes.GetString("Video Downloader")
        cbTurnOff.Text = myRes.GetString("Turn Off the lights")
        cbPicture.Text = myRes.GetString("Picture Viewer")
        cbTabManager.Text = myRes.GetString("Tab Manager")
        cbTakePic.Text = myRes.GetString("Take a pic")
        cbShare.Text = myRes.GetString("Share Online")
        cbReadMode.Text = myRes.GetString("Document View")
        t7 = myRes.GetString("Decrease load page time for low connections with Turbo Mode")
        t8 = myRes.GetString("Download your favorites videos from Youtube easily and faster")
        t9 = myRes.GetString("Turn off the lights to hide a website content")
        t10 = myRes.GetString("While browsing a website, search and download its pictures easily")
        t11 = myRes.GetString("Chart ranking of the five most visited website")
        t12 = myRes.GetString("Tab manager helps you to get a quick overview of all tabs open, also in dual mode")
        t13 = myRes.GetString("Take customizable pictures when browsing a website")
        t14 = myRes.GetString("Share online all website content when you wish")
        t15 = myRes.GetString("Get a document view from a webiste")

        ' Runs last, after t7–t15 have been refreshed.
        ToolTips()
    End Sub

    ''' <summary>
    ''' Escape closes the form. Alt+E, Alt+Q and Alt+F click the text editor, tab manager and
    ''' gallery buttons. This runs for the form itself and, through loadSettings, for tcSettings.
    ''' </summary>
    Private Sub frmInternetOption_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Alt AndAlso e.KeyCode = Keys.E Then
            btnTextEditor.PerformClick()
        ElseIf e.Alt AndAlso e.KeyCode = Keys.Q Then
            btnTabManager.PerformClick()
        ElseIf e.Alt AndAlso e.KeyCode = Keys.F Then
            btnGallery.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the file before writing so the other nodes stay as they are on disk. It then stores
    ''' "True" or "False" in node 12, the node loadSettings reads into cbPopUp, and saves back to
    ''' the same file it loaded.
    ''' </summary>
    Private Sub cbShowPopAlert_CheckedChanged(sender As Object, e As EventArgs) Handles cbShowPopAlert.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            settings.Load(settingsXml)
            Dim nn As XmlElement = settings.DocumentElement
            nn.ChildNodes(12).Attributes(0).Value = cbShowPopAlert.Checked.ToString
            settings.Save(settingsXml)
        Else
            settings.Load(path & My.Settings.CurrentUser & "Load.xml")
            Dim nn As XmlElement = settings.DocumentElement
            nn.ChildNodes(12).Attributes(0).Value = cbShowPopAlert.Checked.ToString
            settings.Save(path & My.Settings.CurrentUser & "Load.xml")
        End If
    End Sub
End Class
