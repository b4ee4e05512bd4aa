' Shows the pictures of the page open in a shared Gecko browser, lets the user preview, copy and
' zoom them, and saves them as JPEG files into a chosen folder. On load the form reads the
' browser's image elements and keeps those whose src ends in one of four extensions. It fills the
' list box lb1 and the list links with the same absolute addresses in the same order. Later,
' loadAllImages downloads each link into imgList and adds one thumbnail per link to lv1, so an
' index means the same picture in lb1, links and lv1. Each preview, copy, zoom or save fetches its
' picture again from the network through GetWebImage or GetWebImageNew.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Globalization
Imports Gecko

Public Class frmImagesListView
    Friend hDoc As HtmlDocument
    Friend hUrl As String
    ''' <summary>
    ''' Host name of the browser's current page; it is set on load and appended to the window title
    ''' when the thumbnails are loaded.
    ''' </summary>
    Friend hUri As String
    ''' <summary>
    ''' Browser whose page is listed. It is taken from My.Settings.CurrentGecko on load, and its
    ''' image count bounds the double-click check in lv1_MouseDown.
    ''' </summary>
    Friend wB As GeckoWebBrowser

    ''' <summary>
    ''' Sets the form's texts from resources looked up by their English wording, under the UI
    ''' culture chosen in frmImagesListView_Load, which must run first. The message texts t1 to t4
    ''' are replaced too, so the defaults below only hold until this runs.
    ''' </summary>
    Private Sub translation()
        Dim rm As New System.Resources.ResourceManager("Bellanex.ImagesListView", GetType(frmImagesListView).Assembly)

        Me.btnPreview.Text = rm.GetString("Show all")
        Me.btnDownload.Text = rm.GetString("Download")
        Me.cbAll.Text = rm.GetString("Select all")
        Me.lblCountPic.Text = rm.GetString("Downloaded")
        Me.lblM.Text = rm.GetString("Show all images of the website")
        Me.Text = rm.GetString("Preview images website from")
        Me.CopyLinkToolStripMenuItem.Text = rm.GetString("Copy Link")
        Me.OpenImageToolStripMenuItem.Text = rm.GetString("Zoomed image")
        Me.tsmLink.Text = rm.GetString("Copy Link")
        Me.tsmImage.Text = rm.GetString("Copy Image")
        Me.tsmImgWindow.Text = rm.GetString("Zoomed image")
        t1 = rm.GetString("Select a path where downloading the selected images")
        t2 = rm.GetString("Do you want to open the donwload folder?")
        t3 = rm.GetString("Open folder")
        t4 = rm.GetString("Detected images in this website:")
        Me.DownloadToolStripMenuItem.Text = rm.GetString("Download")
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        loadAllImages()
    End Sub

    ''' <summary>
    ''' English defaults for the folder dialog, the open-folder question and its caption, and the
    ''' image count label.
    ''' </summary>
    Private t1 As String = "Select a path where downloading the selected images"
    Private t2 As String = "Do you want to open the donwload folder?"
    Private t3 As String = "Open folder"
    Private t4 As String = "Detected images in this website:"

    ''' <summary>
    ''' Saves either every listed link, when cbAll is checked, or only the checked thumbnails, each
    ''' as Image&lt;index&gt;.jpg in the chosen folder, then offers to open that folder. The form
    ''' closes at the end whether or not a folder was chosen.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Dim fBrowse As New FolderBrowserDialog
        fBrowse.Description = t1

        If fBrowse.ShowDialog = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor

            If cbAll.Checked Then
                pBar.Visible = True
                ' Here the bar follows the loop index, from 0 to links.Count - 1.
                pBar.Maximum = links.Count

                Dim i As Integer = 0
                Dim img As Image

                ' Index i runs over the listed pictures (links). The file is named after i, so an
                ' existing file with the same name in the chosen folder is overwritten, and every
                ' picture is re-encoded as JPEG whatever its source format.
                For i = 0 To (links.Count - 1)
                    img = GetWebImage(links(i), False)

                    If Not img Is Nothing Then
                        img.Save(osPath(fBrowse.SelectedPath & "\Image" & i & ".jpg"), Imaging.ImageFormat.Jpeg)
                        ' The percentage comes from the index and is rounded by the ## format:
                        ' index 3 of 10 links gives 30, shown as Downloaded 30%.
                        lblCountPic.Text = "Downloaded " & ((i * 100) / links.Count).ToString("##") & "%"
                    End If

                    pBar.Value = i
                    ' Lets the form repaint the bar and label between downloads, since the loop
                    ' runs on the UI thread.
                    Application.DoEvents()
                    img = Nothing
                Next

                Me.Cursor = Cursors.Default

                If MessageBox.Show(t2, t3, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If Directory.Exists(fBrowse.SelectedPath) Then
                        Process.Start(fBrowse.SelectedPath)
                    End If
                End If
            Else

                pBar.Visible = True
                ' Here the bar counts saved files, so its maximum is the number of checked
                ' thumbnails.
                pBar.Maximum = countItem()

                Dim i As Integer = 0
                Dim cnt As Integer = 0
                Dim itemIndex As Integer = 0

                Dim img As Image

                ' Only checked thumbnails are saved. Each item's position in lv1 is its position
                ' in links, and is used in the file name.
                For Each item As ListViewItem In Me.lv1.CheckedItems
                    If item.Checked Then
                        itemIndex = item.Index
                        ' Searches links for the item's index; a match exists only while lv1 and
                        ' links hold the same number of entries.
                        For i = 0 To (links.Count - 1)
                            If itemIndex = i Then
                                img = GetWebImage(links(i), False)

                                If Not img Is Nothing Then
                                    img.Save(osPath(fBrowse.SelectedPath & "\Image" & i & ".jpg"), Imaging.ImageFormat.Jpeg)
                                    cnt += 1
                                    ' Progress is measured over the checked count: the second of
                                    ' three saved pictures gives 66.67, shown as Downloaded 67%.
                                    lblCountPic.Text = "Downloaded " & ((cnt * 100) / countItem()).ToString("##") & "%"
                                    pBar.Value = cnt
                                    Application.DoEvents()
                                    img = Nothing
                                End If
                            End If
                        Next

                    End If
                Next

                Me.Cursor = Cursors.Default

                If MessageBox.Show(t2, t3, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If Directory.Exists(fBrowse.SelectedPath) Then
                        Process.Start(fBrowse.SelectedPath)
                    End If
                End If

            End If
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Counts lv1's checked items, returning 0 when none is checked. The checked-only download uses
    ''' it as the bar maximum and as the percentage base.
    ''' </summary>
    Private Function countItem() As Integer
        Dim cont As Integer = 0
        For Each item As ListViewItem In Me.lv1.CheckedItems
            If item.Checked Then
                cont = cont + 1
            End If
        Next
        Return cont
    End Function

    ''' <summary>
    ''' On a double-click, opens a zoom window for each selected thumbnail whose image index is
    ''' below the browser's image count, fetching the picture anew from the item's tooltip address.
    ''' </summary>
    Private Sub lv1_MouseDown(sender As Object, e As MouseEventArgs) Handles lv1.MouseDown
        For Each item As ListViewItem In Me.lv1.SelectedItems
            If item.Selected Then
                Dim index As Integer = item.ImageIndex
                If e.Clicks = 2 Then

                    Dim i As Integer
                    For i = 0 To (wB.Document.Images.Count - 1)
                        If index = i Then
                            Dim pbox As New frmPictureBox
                            pbox.img = GetWebImage(item.ToolTipText)
                            pbox.ShowDialog()
                        End If
                    Next

                End If
            End If

        Next


    End Sub

    Private Sub frmImagesListView_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Any failure (bad address, network error, data that is not an image) returns
    ''' My.Resources.empty instead of throwing, or Nothing when placeholder is False (saving).
    ''' Image.FromStream needs its stream to stay open for the life of the image.
    ''' </summary>
    Public Shared Function GetWebImage(ImageURL As String, Optional ByVal placeholder As Boolean = True) As Image
        ' Leading and trailing spaces are removed, so addresses taken from list text still
        ' download.
        Dim ImgURLtrimed As String = Trim(ImageURL)

        Try
            ' Read whole, so that the response is closed and its connection free for the next picture.
            Dim ResponseStream As Stream = New MemoryStream(New WebClient().DownloadData(ImgURLtrimed))

            Dim ImageTmp As Image = Image.FromStream(ResponseStream)

            Return ImageTmp
        Catch ex As Exception
            ' Callers that display or copy the result get the placeholder; the save paths pass
            ' False and skip the picture on Nothing.
            Return If(placeholder, My.Resources.empty, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' The UI culture must be set before translation() so the resource lookups return the chosen
    ''' language. Only the address list is filled here; thumbnails wait for btnPreview or lblM, so
    ''' the select-all box stays hidden until then.
    ''' </summary>
    Private Sub frmImagesListView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ci As New CultureInfo(My.Settings.CurrentCulture)
        Thread.CurrentThread.CurrentUICulture = ci

        translation()

        Try

            wB = My.Settings.CurrentGecko
            getImagesLinks(wB)
            hUri = wB.Url.Host
            hUrl = wB.Url.ToString

            pBar.Visible = False
            cbAll.Visible = False
            ' This is set while lv1 is still empty, so by default the bulk download saves every
            ' link.
            cbAll.Checked = True

            ' Counts every image element of the page, including those the extension filter left
            ' out of the list.
            lblCountPic.Text = t4 & " " & wB.Document.Images.Count

        Catch exc As Exception
            MessageBox.Show(exc.Message, exc.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the box onto every thumbnail's check mark; the event is only raised when the box's
    ''' value actually changes.
    ''' </summary>
    Private Sub cbAll_CheckedChanged(sender As Object, e As EventArgs) Handles cbAll.CheckedChanged
        If cbAll.Checked Then
            For Each item As ListViewItem In Me.lv1.Items
                If item.Checked = False Then
                    item.Checked = True
                End If
            Next
        ElseIf cbAll.Checked = False Then
            For Each item As ListViewItem In Me.lv1.Items
                If item.Checked Then
                    item.Checked = False
                End If
            Next
        End If
    End Sub

    Private Sub lv1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv1.SelectedIndexChanged
        Try
            ' Selecting a thumbnail selects the entry with the same index in lb1, which in turn
            ' shows that picture in pbWeb through lb1_SelectedIndexChanged.
            For Each item As ListViewItem In Me.lv1.SelectedItems
                If item.Selected Then
                    If item.Index <= lb1.Items.Count Then
                        lb1.SelectedIndex = item.Index
                    End If
                End If
            Next
        Catch
            ' On any failure the first entry is selected instead.
            If lb1.Items.Count >= 0 Then
                lb1.SelectedIndex = 0
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the address selected in lb1; nothing happens when no entry is selected (-1).
    ''' </summary>
    Private Sub CopyLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyLinkToolStripMenuItem.Click
        Dim index As Integer = lb1.SelectedIndex
        If index <> -1 Then
            Clipboard.Clear()
            Clipboard.SetText(lb1.Items(index).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Opens the lb1-selected picture in a modal zoom window, showing the failure placeholder if
    ''' the download fails.
    ''' </summary>
    Private Sub OpenImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenImageToolStripMenuItem.Click
        Dim img As New frmPictureBox
        Dim index As Integer = lb1.SelectedIndex
        If index <> -1 Then
            img.img = GetWebImage(lb1.Items(index).ToString)
            img.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' The tsm items act on lv1's selection and take the picture's address from the item's tooltip,
    ''' which populateListView sets.
    ''' </summary>
    Private Sub tsmLink_Click(sender As Object, e As EventArgs) Handles tsmLink.Click
        For Each item As ListViewItem In Me.lv1.SelectedItems
            If item.Selected Then
                Clipboard.Clear()
                Clipboard.SetText(item.ToolTipText)
            End If
        Next
    End Sub

    Private Sub tsmImage_Click(sender As Object, e As EventArgs) Handles tsmImage.Click
        For Each item As ListViewItem In Me.lv1.SelectedItems
            If item.Selected Then
                Clipboard.Clear()
                ' Downloads the picture again rather than reusing the thumbnail; on failure the
                ' placeholder is copied.
                Clipboard.SetImage(GetWebImage(item.ToolTipText))
            End If
        Next
    End Sub

    Private Sub tsmImgWindow_Click(sender As Object, e As EventArgs) Handles tsmImgWindow.Click
        For Each item As ListViewItem In Me.lv1.SelectedItems
            If item.Selected Then
                Dim pbox As New frmPictureBox
                pbox.img = GetWebImage(item.ToolTipText)
                pbox.ShowDialog()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows a full-size preview of the selected address in pbWeb.
    ''' </summary>
    Private Sub lb1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lb1.SelectedIndexChanged
        If lb1.SelectedIndex <> -1 Then
            GetWebImageNew(lb1.SelectedItem.ToString)
        End If
    End Sub

    Private Function parseElm(ByVal st As String, ByVal gwb As GeckoWebBrowser) As String
        If Not st.StartsWith("http") Then
            st = New Uri(gwb.Url, st).AbsoluteUri
            Return st
        Else
            Return st
        End If
    End Function

    ''' <summary>
    ''' Absolute picture addresses in page order, kept in step with lb1's entries and, after
    ''' loading, with lv1's items.
    ''' </summary>
    Private links As New List(Of String)

    ''' <summary>
    ''' Only src values ending exactly in .png, .jpg, .bmp or .gif are kept, compared
    ''' case-sensitively. The same resolved address goes to lb1 and links so their indexes match.
    ''' Any exception while reading the elements is shown in a message box, and the lists keep what
    ''' was added so far.
    ''' </summary>
    Private Sub getImagesLinks(ByVal gwb As GeckoWebBrowser)
        links.Clear()
        Try
            For Each item As GeckoElement In gwb.Document.Images
                If item.GetAttribute("src").EndsWith(".png") OrElse _
                    item.GetAttribute("src").EndsWith(".jpg") OrElse _
                    item.GetAttribute("src").EndsWith(".bmp") OrElse _
                    item.GetAttribute("src").EndsWith(".gif") Then

                    lb1.Items.Add(parseElm(item.GetAttribute("src"), gwb))
                    links.Add(parseElm(item.GetAttribute("src"), gwb))

                End If
            Next
        Catch exc As Exception
            MessageBox.Show(exc.Message, exc.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Downloads each link synchronously into imgList, using the placeholder on failure so every
    ''' link gets a thumbnail. Each item's image index is the last added imgList position, and its
    ''' tooltip keeps the address used by the copy and zoom handlers.
    ''' </summary>
    Private Sub populateListView(ByVal lv As ListView)
        lv.Items.Clear()

        For Each link As String In links
            imgList.Images.Add(GetWebImage(link))
            Dim lvItem As New ListViewItem
            lvItem.ToolTipText = link
            lvItem.ImageIndex = imgList.Images.Count - 1
            lv.Items.Add(lvItem)
        Next
    End Sub

    ''' <summary>
    ''' Same download as GetWebImage, but puts the result or the placeholder straight into pbWeb.
    ''' </summary>
    Private Sub GetWebImageNew(ByVal ImageURL As String)
        Dim ImgURLtrimed As String = Trim(ImageURL)

        Try
            ' Read whole, so that the response is closed and its connection free for the next picture.
            Dim ResponseStream As Stream = New MemoryStream(New WebClient().DownloadData(ImgURLtrimed))

            Dim ImageTmp As Image = Image.FromStream(ResponseStream)
            pbWeb.Image = ImageTmp
        Catch ex As Exception
            pbWeb.Image = My.Resources.empty
        End Try
    End Sub

    ''' <summary>
    ''' Fills lv1 once. The button is disabled and lblM hidden afterwards, so neither can start it
    ''' again, and the host is appended to the title only once.
    ''' </summary>
    Private Sub loadAllImages()
        Me.Cursor = Cursors.WaitCursor
        lv1.BackColor = Color.White
        lblM.Visible = False
        Me.Text = Me.Text & " " & hUri.ToString
        btnPreview.Enabled = False

        populateListView(lv1)
        cbAll.Visible = True
        cbAll.Checked = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lblM_Click(sender As Object, e As EventArgs) Handles lblM.Click
        loadAllImages()
    End Sub

    ''' <summary>
    ''' Saves only the picture selected in lb1, named by its index like the bulk download, so a file
    ''' saved there for the same index is overwritten.
    ''' </summary>
    Private Sub DownloadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadToolStripMenuItem.Click
        Dim fBrowse As New FolderBrowserDialog
        fBrowse.Description = t1
        Dim img As Image = Nothing

        If fBrowse.ShowDialog = DialogResult.OK Then
            Dim index As Integer = lb1.SelectedIndex

            If index <> -1 Then
                img = GetWebImage(lb1.Items(index).ToString, False)
                If Not img Is Nothing Then
                    img.Save(osPath(fBrowse.SelectedPath & "\Image" & index & ".jpg"), Imaging.ImageFormat.Jpeg)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Disposes the form and passes it to MyGCCollect.collectMe while it closes.
    ''' </summary>
    Private Sub frmImagesListView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me IsNot Nothing Then
            MyBase.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub

    ''' <summary>
    ''' Paints the panel with a top-to-bottom gradient: white for the first fifth, then blending to
    ''' the settings colour at the bottom. The blend replaces the Gainsboro colours passed to the
    ''' brush, and the gradient spans only the repainted area.
    ''' </summary>
    Private Sub pnB_Paint(sender As Object, e As PaintEventArgs) Handles pnB.Paint
        Dim drect As Rectangle = e.ClipRectangle
        Dim clrBlend As New Drawing2D.ColorBlend()
        Dim pth As New Drawing2D.GraphicsPath()
        clrBlend.Colors = New Color() {Color.White, Color.White, _
                                         getNumberColor(My.Settings.numberColor)}
        clrBlend.Positions = New Single() {0.0F, 0.2F, 1.0F}

        Dim lgBrush As New Drawing2D.LinearGradientBrush(drect, Color.Gainsboro, Color.Gainsboro, 90.0F)

        lgBrush.InterpolationColors = clrBlend
        e.Graphics.FillRectangle(lgBrush, drect)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Values 0 to 3 each select a fixed light colour for the numberColor setting; any other value
    ''' leaves r as the default, empty Color.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Dim r As Color
        Select Case i
            Case 0
                r = Color.FromArgb(&HE0, &HE0, &HE0)
            Case 1
                r = Color.FromArgb(&HFF, &HE0, &HC0)
            Case 2
                r = Color.FromArgb(&HC0, &HFF, &HC0)
            Case 3
                r = Color.FromArgb(&HC0, &HE0, &HFF)
        End Select
        Return r
    End Function
End Class
