''' <summary>
''' Opens the page currently shown in the browser kept in settings in a new Gecko browser at half
''' zoom inside a panel, and adds the host to the title. Load sets the UI culture, applies
''' translated text, captures the URL and host, builds the browser and then attaches its handlers.
''' The button is enabled once a document finishes loading. Closing disposes the browser and reopens
''' the main form's collapsed side panel.
''' </summary>
Public Class frmYoutube
    Friend wID As String
    Friend hUrl As String
    Friend hHost As String
    Friend wB As Gecko.GeckoWebBrowser
    Friend gwb1 As Gecko.GeckoWebBrowser
    Dim targetFile As String = String.Empty
    Dim t1 As String = "Size:"
    Dim t2 As String = "Length:"
#Region " Translation "
    ''' <summary>
    ''' Must run after the UI culture is set so that lookups return the chosen language.
    ''' </summary>
    Private Sub translation()
        Dim File As New Resources.ResourceManager("Bellanex.Youtube", GetType(frmYoutube).Assembly)
        Dim c As String ' get translated to option
        c = File.GetString("Back to gallery")
        btnDownload.Text = c
        c = File.GetString("Video from")
        Me.Text = c
        t1 = File.GetString("Size:")
        t2 = File.GetString("Length:")
    End Sub
#End Region
#Region " Form_Closing "
    ''' <summary>
    ''' Escape and the button both end here.
    ''' </summary>
    Private Sub frmYoutube_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        gwb1.Dispose()
        If frmMain.scBellanexBrowser.Panel1Collapsed Then
            frmMain.scBellanexBrowser.Panel1Collapsed = False
        End If

        If Me IsNot Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub

    Private Sub frmYoutube_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
#End Region

    Private Sub frmYoutube_Load(sender As Object, e As EventArgs) Handles Me.Load

        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        Call translation()

        ' hUrl and hHost come from the settings browser's page at load time.
        wB = My.Settings.CurrentGecko
        hUrl = wB.Url.ToString
        hHost = wB.Url.Host

        gwb1 = New Gecko.GeckoWebBrowser
        gwb1.Navigate(hUrl)
        gwb1.Dock = DockStyle.Fill
        ' 0.5 matches trackbar position 50.
        gwb1.GetMarkupDocumentViewer.SetFullZoomAttribute(0.5)
        pn1.Controls.Add(gwb1)

        Me.Text = Me.Text & " " & hHost
        ' Handlers are added in code because gwb1 is created at run time.
        Call all_handler()

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As EventArgs)
        btnDownload.Enabled = True
    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As Gecko.GeckoCreateWindow2EventArgs)
        ' Cancelling blocks pop-ups, so all pages load in this one view.
        e.Cancel = True
    End Sub

    Private Sub all_handler()
        AddHandler gwb1.DocumentCompleted, AddressOf WebBrowser1_DocumentCompleted
        AddHandler gwb1.CreateWindow2, AddressOf WebBrowser1_NewWindow

    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Try
            gwb1.Dispose()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub

    Private Sub tb1_Scroll(sender As Object, e As EventArgs) Handles tb1.Scroll
        ' Only these five positions change the zoom, so 150 gives 1.25 while 75 keeps the current
        ' zoom.
        Select Case tb1.Value
            Case 100
                gwb1.GetMarkupDocumentViewer.SetFullZoomAttribute(1)
            Case 50
                gwb1.GetMarkupDocumentViewer.SetFullZoomAttribute(0.5)
            Case 0
                gwb1.GetMarkupDocumentViewer.SetFullZoomAttribute(0.25)
            Case 150
                gwb1.GetMarkupDocumentViewer.SetFullZoomAttribute(1.25)
            Case 200
                gwb1.GetMarkupDocumentViewer.SetFullZoomAttribute(1.5)
        End Select
    End Sub
End Class
