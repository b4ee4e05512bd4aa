' Shows a zoomed image in a borderless window that closes when the image is clicked, and offers
' handlers that act on the image address in valueKey. Each handler first checks that address with
' IsValidUrl. It can be copied as text, downloaded through the default proxy and copied or saved,
' or opened in a new browser tab. Painting, the theme colour and the window icon read the same
' My.Settings values as the other forms. getIcon finds the site's icon by looking up the host in
' an XML list under the user's application data.
Imports System.Xml
Imports System.IO
Imports System.Net
Imports Gecko
Public Class frmOverImage
    Friend url As String
    ''' <summary>
    ''' The click handlers act on this address only when IsValidUrl accepts it, and otherwise do
    ''' nothing.
    ''' </summary>
    Private valueKey As String = String.Empty
    Friend Sub translation()
        ' Strings come from the Bellanex.PartialScreen resources, keyed by their English text.
        ' GetString returns Nothing for a missing key, which leaves the label blank.
        Dim recDescription As New Resources.ResourceManager("Bellanex.PartialScreen", GetType(frmLoadPopUp).Assembly)
        lblDesc.Text = recDescription.GetString("Bellanex zoomed image")
    End Sub
    Private Sub pnB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Try
            ' The brush angle of 90 degrees runs the blend top to bottom: white down to 80% of the
            ' height, then fading to the theme colour at the bottom edge.
            Dim rect As Rectangle = pnB.ClientRectangle
            Dim cb As New Drawing2D.ColorBlend
            Dim gp As New System.Drawing.Drawing2D.GraphicsPath

            cb.Colors = New Color() {Color.White, Color.White,
                                      getNumberColor(My.Settings.numberColor)}
            cb.Positions = New Single() {0.0F, 0.8F, 1.0F}
            Dim br As New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
            br.InterpolationColors = cb

            e.Graphics.FillRectangle(br, rect)
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
            br.Dispose()
            gp.Dispose()
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Maps the numberColor setting 0–3 to a light grey, orange, green or blue; any other value
    ''' falls through the Select and returns the default Color.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Dim number As Integer = i
        Select Case number
            Case 0
                getNumberColor = Color.FromArgb(224, 224, 224)

            Case 1
                getNumberColor = Color.FromArgb(255, 224, 192)

            Case 2
                getNumberColor = Color.FromArgb(192, 255, 192)

            Case 3
                getNumberColor = Color.FromArgb(192, 224, 255)
        End Select
        Return getNumberColor
    End Function
    Private Function IsValidUrl(ByVal url As String) As Boolean
        Try
            Return System.Text.RegularExpressions.Regex.IsMatch(url,
                                                                     "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub copyPictureLink_Click(sender As Object, e As EventArgs)
        If Me.IsValidUrl(valueKey) Then
            Clipboard.Clear()
            Clipboard.SetText(valueKey)
        End If
    End Sub
    Private Sub CopyPictureContentToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Me.IsValidUrl(valueKey) Then
            ' The clipboard is emptied before the download, so a failed request leaves it empty
            ' rather than holding the old content.
            Clipboard.Clear()
            Try
                Dim req As WebRequest = System.Net.WebRequest.Create(valueKey)
                Dim proxy As IWebProxy
                'Set the credential in order to be autherized on the
                'firewall
                proxy = System.Net.WebRequest.DefaultWebProxy
                ' The system proxy is used with the current Windows user's credentials.
                proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                req.Proxy = proxy
                Using resp As WebResponse = req.GetResponse
                    Using img As Image = Image.FromStream(resp.GetResponseStream)
                        If img IsNot Nothing Then
                            System.Windows.Forms.Clipboard.SetImage(img)
                        End If
                    End Using
                End Using
            Catch : End Try
        End If
    End Sub
    Private Sub savePicture_Click(sender As Object, e As EventArgs)
        If IsValidUrl(valueKey) Then
            Try
                Dim req As WebRequest = System.Net.WebRequest.Create(valueKey)
                Dim proxy As IWebProxy
                'Set the credential in order to be autherized on the
                'firewall
                proxy = System.Net.WebRequest.DefaultWebProxy
                proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                req.Proxy = proxy
                Using resp As WebResponse = req.GetResponse
                    ' The image is fully downloaded and decoded before the dialog opens, so a
                    ' failed download never shows the dialog.
                    Using img As Image = Image.FromStream(resp.GetResponseStream)
                        If img IsNot Nothing Then
                            Dim SaveFileDialog As New SaveFileDialog
                            SaveFileDialog.Filter = "PNG (*.png)|*.png | JPG (*.jpg)|*.jpg | BMP (*.bmp)|*.bmp"
                            SaveFileDialog.RestoreDirectory = True
                            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                img.Save(SaveFileDialog.FileName, imageFormatOf(SaveFileDialog.FileName, img.RawFormat))
                            End If
                        End If
                    End Using
                End Using
            Catch : End Try
        End If
    End Sub
    Private Sub openPicture_Click(sender As Object, e As EventArgs)
        If Me.IsValidUrl(valueKey) Then
            ' True places the tab in the centre tab control, False in the side one.
            If getSelectedBrowser() Then
                frmMain.addNewTabUrl(valueKey)
            Else
                frmMain.addNewTabUrlSide(valueKey)
            End If
        End If
    End Sub
    Private Sub viewSource_Click(sender As Object, e As EventArgs)
        Try
            ' The cursor is reset in both branches so a failure does not leave the wait cursor on.
            Me.Cursor = Cursors.WaitCursor
            frmSourceUrl.Icon = getIcon(gImage)
            frmSourceUrl.Text = gImage.Url.Host
            frmSourceUrl.GeckoSource.ViewSource(gImage.Url.ToString)
            Me.Cursor = Cursors.Default
        Catch
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Function showIcon_bmp(ByVal hostName As String) As Bitmap
        Dim returnBmp As Bitmap = Nothing
        ' Path.Combine with one argument returns it unchanged, so the path is the application-data
        ' folder concatenated with the literal relative path.
        Dim XMLPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & Path.Combine("\Data\Sys\urlIcon.xml")
        If Not File.Exists(XMLPath) Then
            Return Nothing
        End If
        ' hostName must be an absolute URL, or the Uri constructor throws.
        Dim hostNamed As New Uri(hostName)
        Dim xmlUrl As New XmlDocument
        xmlUrl.Load(XMLPath)
        ' The first element whose name attribute contains the host wins; with no match the result
        ' stays Nothing.
        For Each nodeName As XmlElement In xmlUrl.DocumentElement.ChildNodes
            If nodeName.GetAttribute("name").Contains(hostNamed.Host) Then
                Return Bitmap.FromFile(osPath(nodeName.GetAttribute("path")))

            End If
        Next
        Return returnBmp
    End Function
    Private Function getIcon(ByVal gwb As GeckoWebBrowser) As Icon
        ' Returns Nothing when the XML file or a matching entry is missing, and the window then
        ' keeps its default icon.
        Dim result As Icon
        Using srcBmp As Bitmap = showIcon_bmp(gwb.Url.ToString)
            If srcBmp Is Nothing Then Return Nothing
            ' The icon is scaled to 16x16, and MakeTransparent with no argument treats the colour
            ' of the lower-left pixel as transparent.
            Using cBmp As Bitmap = CType(srcBmp.GetThumbnailImage(16, 16, Nothing, IntPtr.Zero), Bitmap)
                cBmp.MakeTransparent()
                Dim hIcon As IntPtr = cBmp.GetHicon
                Using tmpIcon As Icon = Icon.FromHandle(hIcon)
                    ' The clone keeps a usable icon after tmpIcon is disposed at the end of the
                    ' Using block.
                    result = CType(tmpIcon.Clone, Icon)
                End Using
            End Using
        End Using
        Return result
    End Function
    Friend Function getSelectedBrowser() As Boolean
        ' Only the exact text "Center" selects the centre tab control.
        If My.Settings.SelectedTabControl = "Center" Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub gImage_Click(sender As Object, e As EventArgs) Handles gImage.Click
        Me.Close()
    End Sub
End Class
