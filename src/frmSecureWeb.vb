' Shows the links and the cookie string of the browser saved in My.Settings.CurrentGecko. On load
' it sets the UI culture from the saved culture, translates the labels, then runs loadInfo, so a
' browser must already be stored in that setting. The cookie link opens the cookie viewer at the
' cursor and first stores the center or side browser in the same setting.
Imports Gecko
Imports System.Globalization
Imports System.Threading
Imports System.Resources

Public Class frmSecureWeb
    Friend wBrowser As GeckoWebBrowser
    Friend Sub translation()
        Dim rm As New ResourceManager("Bellanex.SecureWeb", GetType(frmSecureWeb).Assembly)
        Me.gbCookieInfo.Text = rm.GetString("Cookie information")
        Me.btnClose.Text = rm.GetString("Close")
        Me.gbLinks.Text = rm.GetString("Links on this webpage")
        Me.lbCookies.Text = rm.GetString("Open cookies explorer")
        Me.Text = rm.GetString("Web security information")
    End Sub

    Private Sub frmSecureWeb_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Public Sub loadInfo()
        wBrowser = My.Settings.CurrentGecko
        ' Each link's HREF attribute becomes one list entry, in document order.
        For Each link As GeckoHtmlElement In wBrowser.Document.Links
            Me.lb1.Items.Add(link.GetAttribute("HREF"))
        Next
        Dim cookie As String = wBrowser.Document.Cookie.ToString()
        Me.txtCookie.Text = cookie
    End Sub

    Private Sub frmSecureWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        loadInfo()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lbCookies_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbCookies.LinkClicked
        With frmCookieViewer
            .StartPosition = FormStartPosition.Manual
            .Location = Cursor.Position
            ' "Center" selects the main browser; any other value uses the side browser. The chosen
            ' browser is stored before LoadCookies runs.
            If My.Settings.SelectedTabControl = "Center" Then
                My.Settings.CurrentGecko = frmMain.getCurrentBrowser()
                .LoadCookies()
                .getSecurityInfo(frmMain.getCurrentBrowser())
                .ShowDialog()
            Else
                My.Settings.CurrentGecko = frmMain.getCurrentBrowserSide()
                .LoadCookies()
                .getSecurityInfo(frmMain.getCurrentBrowserSide())
                .ShowDialog()
            End If
        End With

    End Sub
End Class
