''' <summary>
''' Collects picture URLs from the page loaded in a Gecko browser and shows them six at a time in
''' pb1 to pb6, with buttons that page forward and back. atLoad must run first: it refills list and
''' shows the first page. cTour holds the current page, and both button handlers and
''' getTotalImagesFoward change it. Each page change downloads all six pictures synchronously
''' through GetWebImage, which falls back to My.Resources.empty. A double click on a box opens the
''' picture in frmPictureBox, and the top panel paints a gradient and drags the borderless form.
''' </summary>
Public Class frmSearchImages
#Region "Classes"
    ''' <summary>
    ''' Holds one found picture; getImagesLinks sets only DownloadUrl and Title.
    ''' </summary>
    Public Class sImg
        Private m_Title As String
        Public Property Title() As String
            Get
                Return m_Title
            End Get
            Set(ByVal value As String)
                m_Title = value
            End Set
        End Property
        Private m_Extention As System.Drawing.Size
        Public Property Dimension() As System.Drawing.Size
            Get
                Return m_Extention
            End Get
            Set(ByVal value As System.Drawing.Size)
                m_Extention = value
            End Set
        End Property
        Private m_DownloadUrl As String
        Public Property DownloadUrl() As String
            Get
                Return m_DownloadUrl
            End Get
            Set(ByVal value As String)
                m_DownloadUrl = value
            End Set
        End Property

    End Class
#End Region
    ''' <summary>
    ''' Entries keep document order, with links before images; nothing removes duplicates, so a
    ''' picture that is both linked and embedded appears twice.
    ''' </summary>
    Dim list As New List(Of sImg)
    Dim gwb As Gecko.GeckoWebBrowser
    ''' <summary>
    ''' Zero-based page index, where page p covers entries p*6 to p*6+5.
    ''' </summary>
    Dim cTour As Integer = 0
#Region "Form moving"
    ''' <summary>
    ''' A non-client left-button-down on the caption makes Windows run its own title-bar drag loop
    ''' for the form.
    ''' </summary>
    Const WM_NCLBUTTONDOWN As Integer = 161
    Const HTCAPTION As Integer = 2
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    ''' <summary>
    ''' Mouse capture is released first so that the window manager can take over the drag the moment
    ''' the message arrives.
    ''' </summary>
    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
#End Region


    ''' <summary>
    ''' The boxes and label are filled from the first pictures found; with none they stay as
    ''' designed. The list starts again for each page.
    ''' </summary>
    Friend Sub atLoad(ByVal g1 As Gecko.GeckoWebBrowser)
        list.Clear()
        getImagesLinks(g1)
        If list.Count > 0 Then
            ' Fills pb1 with list(0) and upward; with fewer than six entries the out-of-range
            ' index is caught, and the remaining boxes keep their earlier images.
            populatePictureboxBackward(0)
            ' The "of" figure is the number of pictures.
            Me.lblCount.Text = String.Format("0-6 of {0}", list.Count)

        End If
    End Sub
    Private Sub getImagesLinks(ByVal gwb As Gecko.GeckoWebBrowser)
        Try


            ' The extension test is case-sensitive and is made on the whole href, so ".JPG" or a
            ' URL ending in a query string is skipped.
            For Each ele As Gecko.GeckoHtmlElement In gwb.Document.Links
                If ele.GetAttribute("href").EndsWith(".png") Or ele.GetAttribute("href").EndsWith(".jpg") Or ele.GetAttribute("href").EndsWith(".gif") Or ele.GetAttribute("href").EndsWith(".bmp") Then
                    Dim s As New sImg()
                    ' Turns relative hrefs into absolute URLs so that GetWebImage can accept them.
                    s.DownloadUrl = parseElm(ele.GetAttribute("href"), gwb)
                    s.Title = ele.GetAttribute("title")
                    list.Add(s)

                End If

            Next
            ' A second pass over img elements, tested on src instead of href.
            For Each img As Gecko.GeckoHtmlElement In gwb.Document.Images
                If img.GetAttribute("src").EndsWith(".png") OrElse img.GetAttribute("src").EndsWith(".jpg") OrElse img.GetAttribute("src").EndsWith(".bmp") OrElse img.GetAttribute("src").EndsWith(".gif") Then
                    Dim s As New sImg()
                    s.DownloadUrl = parseElm(img.GetAttribute("src"), gwb)

                    s.Title = img.GetAttribute("title")

                    list.Add(s)
                End If
            Next
        Catch ex As Exception
            ' A failure stops the scan, but entries added before it stay in list.
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Anything not starting with "http" is resolved against the page URL, e.g. "img/a.png" on a
    ''' page at /dir/page.html becomes /dir/img/a.png on the same host; "https" URLs pass through
    ''' unchanged.
    ''' </summary>
    Private Function parseElm(ByVal st As String, ByVal gwb As Gecko.GeckoWebBrowser) As String

        If Not st.StartsWith("http") Then

            st = New Uri(gwb.Url, st).AbsoluteUri
            Return st
        Else

            Return st
        End If
    End Function
    Private Function IsValidUrl(url As String) As Boolean
        ' The pattern is unanchored and needs a host with at least one dot-terminated label, so a
        ' bare host name without a dot fails.
        Return System.Text.RegularExpressions.Regex.IsMatch(url, "(http|ftp|https)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
    End Function
    ''' <summary>
    ''' Never returns Nothing: a URL that fails IsValidUrl, a failed download or data that cannot be
    ''' decoded all give My.Resources.empty.
    ''' </summary>
    Private Function GetWebImage(ByVal ImageURL As String) As Image
        If Not IsValidUrl(ImageURL) Then
            Return My.Resources.empty

        Else
            Dim fetchURL As String = Trim(ImageURL)

            Try
                ' Read whole, so that the response is closed and its connection free for the next picture.
                Return System.Drawing.Image.FromStream(New IO.MemoryStream(New System.Net.WebClient().DownloadData(fetchURL)))


            Catch ex As Exception
                Return My.Resources.empty

            End Try
        End If

    End Function
    Private Sub btnFoward_Click(sender As Object, e As EventArgs) Handles btnFoward.Click
        ' The page is advanced before the range check; getTotalImagesFoward may take it back, and
        ' the label below is built afterwards so it uses the corrected value, e.g. cTour=1 gives
        ' "6-12 of N".
        cTour += 1
        populatePictureboxFoward(getTotalImagesFoward(cTour))
        lblCount.Text = String.Format("{0}-{1} of {2}", CStr(((cTour + 1) * 6) - 6), CStr((cTour + 1) * 6), list.Count)
    End Sub
    ''' <summary>
    ''' Returns the list index shown in pb6 for page i, which is i*6+5, or the last index on a last
    ''' page that is not full; pb1 then gets that index less 5. With 14 entries and i=1, pb6 shows
    ''' list(11) and pb1 list(6); with i=2, pb6 shows list(13) and pb1 list(8).
    ''' </summary>
    Private Function getTotalImagesFoward(ByVal i As Integer) As Integer

        Dim total As Integer = (list.Count - 1)
        Dim lTonext As Integer = i * 6
        Dim ltoBack As Integer = (i * 6) - 6
        If total >= lTonext Then
            Return Math.Min(lTonext + 5, total)

        Else
            ' Undoes the increment made by btnFoward_Click when page i would pass the last index.
            ' With 10 entries and i=2, cTour goes back to 1 and 9 is returned.
            cTour -= 1 'Impotant

            Return Math.Min(ltoBack + 5, total)


        End If
    End Function

    ''' <summary>
    ''' Callers pass cTour+1, so the result is cTour*6, the first index of the current page, e.g.
    ''' cTour=2 gives 12; 0 is the floor.
    ''' </summary>
    Private Function getTotalImagesBackward(ByVal i As Integer) As Integer

        Dim total As Integer = (list.Count - 1)


        Dim ltoBack As Integer = (i * 6) - 6
        If ltoBack >= 0 Then
            Return ltoBack

        Else
            Return 0
        End If
    End Function



    ''' <summary>
    ''' Fills from pb6 down to pb1; once the index drops below 0 the exception is swallowed, e.g.
    ''' with 4 entries i=3 fills pb6 to pb3 and leaves pb2 and pb1 unchanged.
    ''' </summary>
    Private Sub populatePictureboxFoward(ByVal i As Integer)
        Try
            pb6.Image = GetWebImage(list(i).DownloadUrl)
            i -= 1
            pb5.Image = GetWebImage(list(i).DownloadUrl)
            i -= 1
            pb4.Image = GetWebImage(list(i).DownloadUrl)
            i -= 1
            pb3.Image = GetWebImage(list(i).DownloadUrl)
            i -= 1
            pb2.Image = GetWebImage(list(i).DownloadUrl)
            i -= 1
            pb1.Image = GetWebImage(list(i).DownloadUrl)
        Catch
        End Try


    End Sub
    ''' <summary>
    ''' Fills from pb1 upward; past the end of list the exception is swallowed, e.g. with 14 entries
    ''' i=12 fills pb1 and pb2 and leaves pb3 to pb6 showing their old pictures.
    ''' </summary>
    Private Sub populatePictureboxBackward(ByVal i As Integer)
        Try
            pb1.Image = GetWebImage(list(i).DownloadUrl)
            i += 1
            pb2.Image = GetWebImage(list(i).DownloadUrl)
            i += 1
            pb3.Image = GetWebImage(list(i).DownloadUrl)
            i += 1
            pb4.Image = GetWebImage(list(i).DownloadUrl)
            i += 1
            pb5.Image = GetWebImage(list(i).DownloadUrl)
            i += 1
            pb6.Image = GetWebImage(list(i).DownloadUrl)
        Catch
        End Try


    End Sub

    Private Sub btnBackward_Click(sender As Object, e As EventArgs) Handles btnBackward.Click

        ' Clamped at 0 so repeated clicks on the first page keep reloading page 0, e.g. going back
        ' from cTour=2 sets 1, labels "6-12" and shows list(6) to list(11).
        cTour -= 1
        If cTour <= 0 Then
            cTour = 0
            lblCount.Text = String.Format("{0}-{1} of {2}", CStr(0), CStr(6), list.Count)

        Else
            lblCount.Text = String.Format("{0}-{1} of {2}", CStr(((cTour + 1) * 6) - 6), CStr((cTour + 1) * 6), list.Count)

        End If
        populatePictureboxBackward(getTotalImagesBackward(cTour + 1))


    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()

        ' After Dispose this instance cannot be shown again, so a new form is needed.
        Me.Dispose()


    End Sub

    Private Sub pnT_Paint(sender As Object, e As PaintEventArgs) Handles pnT.Paint
        ' The brush is built on the clip rectangle, so on a partial repaint the gradient spans
        ' only the invalidated area.
        Dim r As Rectangle = e.ClipRectangle
        Dim colorBlend As New System.Drawing.Drawing2D.ColorBlend()
        Dim gpath As New Drawing2D.GraphicsPath()
        ' With the 90-degree angle, the top fifth blends from the settings color to white and the
        ' rest stays white; the Gainsboro colors are overridden by InterpolationColors.
        colorBlend.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        colorBlend.Positions = New Single() {0.0F, 0.2F, 1.0F}
        Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.Gainsboro, Color.Gainsboro, 90.0F)
        brush.InterpolationColors = colorBlend
        e.Graphics.FillRectangle(brush, r)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality


    End Sub
    ''' <summary>
    ''' Maps setting values 0 to 3 to light tints; any other value falls through the Select, and the
    ''' function returns the default Color, which is Color.Empty.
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
    End Function
    Private Sub pnT_MouseDown(sender As Object, e As MouseEventArgs) Handles pnT.MouseDown
        MoveForm()
    End Sub
    ''' <summary>
    ''' Clicks is 2 on the second press of a double click; the viewer opens modally with the box's
    ''' current image, which may be the empty resource.
    ''' </summary>
    Private Sub pb1_MouseDown(sender As Object, e As MouseEventArgs) Handles pb1.MouseDown
        If e.Clicks = 2 Then
            Dim fp As New frmPictureBox
            fp.img = pb1.Image
            fp.ShowDialog()

        End If
    End Sub
    Private Sub pb2_MouseDown(sender As Object, e As MouseEventArgs) Handles pb2.MouseDown
        If e.Clicks = 2 Then
            Dim fp As New frmPictureBox
            fp.img = pb2.Image
            fp.ShowDialog()

        End If
    End Sub
    Private Sub pb3_MouseDown(sender As Object, e As MouseEventArgs) Handles pb3.MouseDown
        If e.Clicks = 2 Then
            Dim fp As New frmPictureBox
            fp.img = pb3.Image
            fp.ShowDialog()

        End If
    End Sub
    Private Sub pb4_MouseDown(sender As Object, e As MouseEventArgs) Handles pb4.MouseDown
        If e.Clicks = 2 Then
            Dim fp As New frmPictureBox
            fp.img = pb4.Image
            fp.ShowDialog()

        End If
    End Sub
    Private Sub pb5_MouseDown(sender As Object, e As MouseEventArgs) Handles pb5.MouseDown
        If e.Clicks = 2 Then
            Dim fp As New frmPictureBox
            fp.img = pb5.Image
            fp.ShowDialog()

        End If
    End Sub
    Private Sub pb6_MouseDown(sender As Object, e As MouseEventArgs) Handles pb6.MouseDown
        If e.Clicks = 2 Then
            Dim fp As New frmPictureBox
            fp.img = pb6.Image
            fp.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so only the newly checked one
    ''' applies its mode.
    ''' </summary>
    Private Sub rbNormal_CheckedChanged(sender As Object, e As EventArgs) Handles rbNormal.CheckedChanged
        If rbNormal.Checked Then
            pb1.SizeMode = PictureBoxSizeMode.Normal
            pb2.SizeMode = PictureBoxSizeMode.Normal
            pb3.SizeMode = PictureBoxSizeMode.Normal
            pb4.SizeMode = PictureBoxSizeMode.Normal
            pb5.SizeMode = PictureBoxSizeMode.Normal
            pb6.SizeMode = PictureBoxSizeMode.Normal

        End If
    End Sub

    ''' <summary>
    ''' StretchImage fills each box and ignores the picture's aspect ratio.
    ''' </summary>
    Private Sub rbStrech_CheckedChanged(sender As Object, e As EventArgs) Handles rbStrech.CheckedChanged
        If rbStrech.Checked Then
            pb1.SizeMode = PictureBoxSizeMode.StretchImage
            pb2.SizeMode = PictureBoxSizeMode.StretchImage
            pb3.SizeMode = PictureBoxSizeMode.StretchImage
            pb4.SizeMode = PictureBoxSizeMode.StretchImage
            pb5.SizeMode = PictureBoxSizeMode.StretchImage
            pb6.SizeMode = PictureBoxSizeMode.StretchImage


        End If
    End Sub

End Class
