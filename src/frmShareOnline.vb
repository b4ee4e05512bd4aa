' Builds share links for the page shown in the browser held in wb and opens each one in a modal
' frmLoadPopUp window, titled with the page's host and, when one is found, given a favicon from a
' local XML index. Each share icon's click handler hides this form, asks a loadPage function for
' the link, passes it to loadWebBrowser, and closes the form only after the popup's dialog
' returns. The close button's hover color and the gradients behind the panel and tooltips all come
' from getNumberColor, keyed by the numberColor setting.
Imports Gecko

Public Class frmShareOnline
    ''' <summary>
    ''' The caller must set wb before any share icon is clicked, since every link reads its Url and
    ''' DocumentTitle, escaped as query values.
    ''' </summary>
    Friend wb As Gecko.GeckoWebBrowser

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hide, show and then Close is the pattern every share handler repeats, so this form stays out
    ''' of sight while the popup runs modally.
    ''' </summary>
    Private Sub pbTwitter_Click(sender As Object, e As EventArgs) Handles pbTwitter.Click
        Me.Hide()
        loadWebBrowser(loadPageTwitter(wb))
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each loadPage function reads wb.Url and, except the Google Plus and Reddit ones,
    ''' wb.DocumentTitle. Any exception, such as a page with no Url yet, is shown in a message box,
    ''' and String.Empty is handed on to loadWebBrowser.
    ''' </summary>
    Private Function loadPageTwitter(wb As Gecko.GeckoWebBrowser) As String
        Try
            Return String.Format("https://twitter.com/intent/tweet?text={0} {1} via {2}", Uri.EscapeDataString(wb.DocumentTitle), Uri.EscapeDataString(wb.Url.ToString), "@exampleshare")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try

    End Function
    Private Function loadPageFacebook(wb As Gecko.GeckoWebBrowser) As String

        Try
            ' The page URL goes first and the title goes second here, the reverse of the tweet
            ' link's order.
            Return String.Format("https://www.facebook.com/sharer/sharer.php?u={0}#sthash.u7LjGA4u.gbpl&t={1}", Uri.EscapeDataString(wb.Url.ToString), Uri.EscapeDataString(wb.DocumentTitle))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try


    End Function
    Private Function loadPageGooglePlus(wb As Gecko.GeckoWebBrowser) As String
        Try
            Return String.Format("https://accounts.google.com/ServiceLogin?service=oz&passive=1209600&continue=https://plus.google.com/share?url={0}&gpsrc=gplp0&btmpl=popup#identifier", Uri.EscapeDataString(wb.Url.ToString))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try


    End Function
    ''' <summary>
    ''' The url parameter receives wb.Url.Host without escaping, while caption and content both
    ''' receive the full escaped page URL.
    ''' </summary>
    Private Function loadPageTumblr(wb As Gecko.GeckoWebBrowser) As String
        Try
            Return String.Format("https://www.tumblr.com/widgets/share/tool/preview?shareSource=legacy&canonicalUrl=&url={0}&posttype=link&title={1}&caption={2}&content={3}", wb.Url.Host, Uri.EscapeDataString(wb.DocumentTitle), Uri.EscapeDataString(wb.Url.ToString), Uri.EscapeDataString(wb.Url.ToString))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try

    End Function
    Private Function loadPageGmail(wb As Gecko.GeckoWebBrowser) As String
        Try
            Return String.Format("https://mail.google.com/mail/u/0/?view=cm&fs=1&to&su={0}&body={1}&ui=2&tf=1&shva=1", Uri.EscapeDataString(wb.DocumentTitle), Uri.EscapeDataString(wb.Url.ToString))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try

    End Function
    Private Function loadPagePinterest(wb As Gecko.GeckoWebBrowser) As String
        Try

            ' The escaped page URL fills both url and media.
            Return String.Format("https://www.pinterest.com/join/?next=/pin/create/bookmarklet/?url={0}&title={1}&media={2}", Uri.EscapeDataString(wb.Url.ToString), Uri.EscapeDataString(wb.DocumentTitle), Uri.EscapeDataString(wb.Url.ToString))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try

    End Function
    Private Function loadPageReddit(wb As Gecko.GeckoWebBrowser) As String
        Try
            Return String.Format("http://reddit.com/submit?url={0}", Uri.EscapeDataString(wb.Url.ToString))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try


    End Function

    ''' <summary>
    ''' The popup is built before the visibility check, but it is set up and shown only when the
    ''' default frmLoadPopUp instance is not visible. The wait cursor covers only the setup steps,
    ''' and it is restored before the blocking ShowDialog call.
    ''' </summary>
    Private Sub loadWebBrowser(url As String)
        Dim pp As New frmLoadPopUp
        If Not frmLoadPopUp.Visible Then

            Me.Cursor = Cursors.WaitCursor
            pp.url = url
            ' translation runs before navigation, so the popup is set up before the page loads.
            pp.translation()
            pp.Icon = getIcon(Me.wb)
            pp.Text = wb.Url.Host
            pp.g1.Navigate(url)
            pp.cb1.Visible = False
            Me.Cursor = Cursors.Default
            pp.ShowDialog()

        End If

    End Sub
    ''' <summary>
    ''' Despite its name, hostName must be a full absolute URL, because it is parsed with New Uri.
    ''' Passing a bare host such as "example.com" throws a UriFormatException.
    ''' </summary>
    Private Function showIcon_bmp(hostName As String) As Bitmap
        Dim XmlFavIcon = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
        If Not IO.File.Exists(XmlFavIcon) Then
            Return Nothing
        End If
        Dim uriHost As Uri = New Uri(hostName)
        Dim xmlDoc As New Xml.XmlDocument
        xmlDoc.Load(XmlFavIcon)
        ' The loop casts each child node to XmlElement, so every child of the root must be an
        ' element. The first element whose name attribute contains the host wins, so for host
        ' "a.com", a name of "data.com" also matches.
        For Each node As Xml.XmlElement In xmlDoc.DocumentElement.ChildNodes
            If node.GetAttribute("name").Contains(uriHost.Host) Then

                ' Bitmap.FromFile keeps the image file open for as long as the bitmap exists.
                Return Bitmap.FromFile(osPath(node.GetAttribute("path")))
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns Nothing when the index file is missing or has no match, and loadWebBrowser assigns
    ''' that Nothing to the popup's Icon.
    ''' </summary>
    Private Function getIcon(gwb As GeckoWebBrowser) As Icon
        Dim bmp0 As Bitmap = showIcon_bmp(gwb.Url.ToString)
        If bmp0 Is Nothing Then
            Return Nothing
        End If
        ' Scales the favicon to 16 by 16 pixels, the small-icon size. MakeTransparent with no
        ' argument then treats the color of the bottom-left pixel as transparent.
        Dim bmp1 As Bitmap = bmp0.GetThumbnailImage(16, 16, Nothing, Nothing)
        bmp1.MakeTransparent()
        Return Icon.FromHandle(bmp1.GetHicon)
    End Function

    Private Sub pnB_Paint(sender As Object, e As PaintEventArgs) Handles pnB.Paint
        Try
            Dim rect = e.ClipRectangle
            Dim blend As New Drawing2D.ColorBlend()
            Dim gp As New Drawing2D.GraphicsPath
            ' At an angle of 90 degrees, the gradient runs top to bottom, with the theme color at
            ' the top fading to white by 30 percent of the height. The brush spans only
            ' e.ClipRectangle, so a partial repaint fits the gradient to that smaller area. Any
            ' drawing error is swallowed.
            blend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            blend.Positions = {0.0F, 0.3F, 1.0F}
            Dim lb As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90)
            lb.InterpolationColors = blend
            e.Graphics.FillRectangle(lb, rect)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Maps setting values 0 to 3 to light gray, peach, green and blue. For example, 2 gives ARGB
    ''' 255,192,255,192. Any other value falls through and returns the default Color, which is
    ''' Color.Empty.
    ''' </summary>
    Private Function getNumberColor(i As Integer) As Color
        Select Case i
            Case Is = 0
                Return Color.FromArgb(224, 224, 224)
            Case Is = 1
                Return Color.FromArgb(255, 224, 192)
            Case Is = 2
                Return Color.FromArgb(192, 255, 192)
            Case Is = 3
                Return Color.FromArgb(192, 224, 255)
        End Select
    End Function

    Private Sub pbFacebook_Click(sender As Object, e As EventArgs) Handles pbFacebook.Click
        Me.Hide()
        loadWebBrowser(loadPageFacebook(wb))
        Me.Close()
    End Sub

    Private Sub pbGooglePlus_Click(sender As Object, e As EventArgs) Handles pbGooglePlus.Click
        Me.Hide()
        loadWebBrowser(loadPageGooglePlus(wb))
        Me.Close()
    End Sub

    Private Sub pbTurl_Click(sender As Object, e As EventArgs) Handles pbTurl.Click
        Me.Hide()
        loadWebBrowser(loadPageTumblr(wb))
        Me.Close()
    End Sub

    Private Sub pbGmail_Click(sender As Object, e As EventArgs) Handles pbGmail.Click
        Me.Hide()
        loadWebBrowser(loadPageGmail(wb))
        Me.Close()
    End Sub

    Private Sub pbPinterest_Click(sender As Object, e As EventArgs) Handles pbPinterest.Click
        Me.Hide()
        loadWebBrowser(loadPagePinterest(wb))
        Me.Close()
    End Sub

    Private Sub pbReddit_Click(sender As Object, e As EventArgs) Handles pbReddit.Click
        Me.Hide()
        loadWebBrowser(loadPageReddit(wb))
        Me.Close()
    End Sub

    Private Sub btnClose_MouseEnter(sender As Object, e As EventArgs) Handles btnClose.MouseEnter
        ' The hover color follows the same theme setting as the gradients, and MouseLeave restores
        ' a transparent background.
        btnClose.BackColor = getNumberColor(My.Settings.numberColor)
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackColor = Color.Transparent
    End Sub

    Private Sub tt1_Draw(sender As Object, e As DrawToolTipEventArgs) Handles tt1.Draw
        Try
            Dim rect = e.Bounds
            Dim blend As New Drawing2D.ColorBlend()
            ' This is the panel's blend reversed: white until 20 percent of the height, then
            ' fading to the theme color at the bottom edge.
            blend.Colors = {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
            blend.Positions = {0.0F, 0.2F, 1.0F}
            Dim lb As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90)
            lb.InterpolationColors = blend
            e.Graphics.FillRectangle(lb, rect)

            ' The border pen is never disposed, and errors in the method are swallowed just as in
            ' pnB_Paint.
            e.Graphics.DrawRectangle(New Pen(Color.FromArgb(170, 187, 204)), rect)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            ' The flags center the tooltip text both horizontally and vertically inside e.Bounds.
            Dim frmt = TextFormatFlags.HorizontalCenter
            frmt = frmt Or TextFormatFlags.NoFullWidthCharacterBreak
            frmt = frmt Or TextFormatFlags.VerticalCenter
            e.DrawText(frmt)

        Catch

        End Try
    End Sub
End Class
