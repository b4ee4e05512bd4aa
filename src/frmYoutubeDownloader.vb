' Lets the user paste a YouTube watch link, fetches the available streams in the background and
' hands the chosen stream to the download form. When the URL box holds text that passes IsValidUrl
' and names a watch page, the form shows a thumbnail, locks input and starts bw1, whose DoWork
' asks YouTubeDownloaderClass for the stream list. RunWorkerCompleted then fills cboQuality and
' nList in the same order, draws the duration over the thumbnail and unlocks input. Choosing a
' quality enables btnDownload, which uses the combo index to look up nList and passes the result
' to frmNdownload. The window is dragged by its top panel through Win32 calls, and both panels
' paint gradients tinted by a saved color setting.
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Text.RegularExpressions
Imports System.Collections.Specialized
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing
Imports System.Resources

Public Class frmYoutubeDownloader
    Dim id As String
    Dim nList As OrderedDictionary '(url, title), in the order of cboQuality
    ''' <summary>
    ''' Win32 message and hit-test codes: sending WM_NCLBUTTONDOWN with one of these codes makes
    ''' Windows act as if the left button went down on that part of the window frame.
    ''' </summary>
    Const WM_NCLBUTTONDOWN As Integer = &HA1
    Const HTBORDER As Integer = 18
    Const HTBOTTOM As Integer = 15
    Const HTBOTTOMLEFT As Integer = 16
    Const HTBOTTOMRIGHT As Integer = 17
    Const HTCAPTION As Integer = 2
    Const HTLEFT As Integer = 10
    Const HTRIGHT As Integer = 11
    Const HTTOP As Integer = 12
    Const HTTOPLEFT As Integer = 13
    Const HTTOPRIGHT As Integer = 14

    Public Sub New(ByVal url As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cboQuality.Enabled = False
        btnDownload.Enabled = False
        pbLoading.Visible = False
        ' Setting the text here raises TextChanged, so a non-empty valid link passed to the
        ' constructor starts the background fetch right away.
        loadUrl(url)
        translation()
        
    End Sub
    Private Sub translation()
        Dim resources As New ResourceManager("Bellanex.Downloader", GetType(frmYoutubeDownloader).Assembly)
        lblMsg.Text = resources.GetString("Youtube Downloader")
        lblPasteLink.Text = resources.GetString("Paste a link")
        btnPaste.Text = resources.GetString("Paste")
        lblOptions.Text = resources.GetString("Options")
        btnDownload.Text = resources.GetString("Download")
    End Sub
    Private Sub loadUrl(ByVal url As String)
        If (Not url.Equals(String.Empty)) Then
            txtUrlToDownload.Text = url
        Else
            txtUrlToDownload.Text = String.Empty
        End If
    End Sub
    'Draw an Horizontal Gradient Panel 
    Private Sub pnB_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        ' ClipRectangle is only the area being repainted, so when part of the panel is invalidated
        ' the gradient spans that part rather than the whole panel.
        Dim objRectangle As Rectangle = e.ClipRectangle ' my rectangle
        Dim myBlend As ColorBlend = New ColorBlend
        Dim myPath As GraphicsPath = New GraphicsPath
        With myBlend
            ' The Gainsboro colors passed to the brush below are replaced by this blend: white for
            ' the top 80%, then shading into the theme color at the bottom edge.
            .Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
            .Positions = New Single() {0.0F, 0.8F, 1.0F}
        End With
        Dim _linearGradientBrush As LinearGradientBrush = _
            New LinearGradientBrush(objRectangle, Color.Gainsboro, Color.Gainsboro, _
            90.0F)
        _linearGradientBrush.InterpolationColors = myBlend

        e.Graphics.FillRectangle(_linearGradientBrush, objRectangle)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub
    'Draw an Horizontal Gradient Panel 
    Private Sub pn1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pn1.Paint
        Dim objRectangle As Rectangle = e.ClipRectangle ' my rectangle
        Dim myBlend As ColorBlend = New ColorBlend
        Dim myPath As GraphicsPath = New GraphicsPath
        With myBlend
            ' Mirror of pnB: the theme color at the top edge, reaching white by 20% of the height.
            .Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            .Positions = New Single() {0.0F,0.2F, 1.0F}
        End With
        Dim _linearGradientBrush As LinearGradientBrush = _
            New LinearGradientBrush(objRectangle, Color.Gainsboro, Color.Gainsboro, _
            90.0F)
        _linearGradientBrush.InterpolationColors = myBlend

        e.Graphics.FillRectangle(_linearGradientBrush, objRectangle)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub
    ''' <summary>
    ''' Maps the saved color setting to a pale tint; any value outside 0 to 3 matches no case and
    ''' yields the default Color.Empty.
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
    Private Shared Function IsValidUrl(ByVal url As String) As Boolean
        Try
            Dim strRegex As String = "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?"
            Return Regex.IsMatch(url, strRegex)
        Catch e As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Drops everything up to and including "watch?v=", which is 8 characters, and any parameters
    ''' after the id.
    ''' </summary>
    Private Function getIdName(ByVal url As String) As String
        Dim i As Integer = url.IndexOf("watch?v=")
        Dim idVideo As String = url.ToString().Remove(0, i + 8).Split("&"c)(0)
        Return idVideo
    End Function
    Private Sub getImage()
        pBox.Image = Nothing
        ' Clearing Image first ensures the old picture is not shown while the new one loads from
        ' ImageLocation.
        pBox.ImageLocation = "http://i.ytimg.com/vi/" + getIdName(txtUrlToDownload.Text) + "/mqdefault.jpg"
    End Sub
    Private Shared Function getSize(ByVal videoUrl As String) As String
        Try
            ' Sends a real request only to read the Content-Length header; the response is not
            ' read, and the request is aborted afterwards. Example: 5,500,000 bytes gives "5.5
            ' MB". On any error the Integer 0 is returned and converted to the string "0".
            Dim request As HttpWebRequest = WebRequest.Create(videoUrl)
            Dim response As HttpWebResponse = request.GetResponse()
            Dim size = (response.ContentLength / (1000 * 1000)).ToString("##.##")
            request.Abort()
            Return size & " MB"
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Private Function getDuration(ByVal id As String) As String
        ' Reads the video's info as a query string and converts its length_seconds field through
        ' translateValue.
        Dim url As String = String.Format("http://www.youtube.com/get_video_info?&video_id={0}&el=detailpage&ps=default&eurl=&gl=US&hl=en", id)
        Dim info As String = New WebClient().DownloadString(url)
        Dim videoinfo As Specialized.NameValueCollection = HttpUtility.ParseQueryString(info)
        Dim title As String = videoinfo("title")
        Dim length As String = videoinfo("length_seconds")
        Dim url_encoded_fmt_stream_map As String = videoinfo("url_encoded_fmt_stream_map")
        Dim formatos() As String = url_encoded_fmt_stream_map.Split(CChar(","))
        Return translateValue(length)
    End Function
    Private Function translateValue(ByVal val As String) As String
        ' Example: "130" gives 130 / 60 = 2.17, which the "#" format rounds to "2 Min".
        Return String.Format("{0} Min", (CInt(val) / 60).ToString("#"))
    End Function
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub bw1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw1.DoWork
        ' Runs on the worker thread, so only the argument and e.Result are used here; appending ""
        ' turns the Object argument into a string.
        e.Result = Youtube_Downloader.YouTubeDownloaderClass.GetYouTubeVideoUrls(e.Argument + "")
    End Sub
    Private Sub drawVideoLenght(ByVal lenght As String)
        'Customize text direction and color.
        pBox.Refresh()
        Dim gLength As Graphics
        gLength = pBox.CreateGraphics
        Dim myfont As New Font(Me.Font.Name, 10, FontStyle.Bold, GraphicsUnit.Point)
        Dim _SizeF As SizeF = gLength.MeasureString(lenght, myfont)
        ' The box sits 6 pixels in from the bottom-right corner, with 2 pixels of padding, and the
        ' text is drawn 1 pixel inside it.
        Dim _rectangle As New Rectangle(pBox.Width - _SizeF.Width - 6, pBox.Height - _SizeF.Height - 6, _SizeF.Width + 2, _SizeF.Height + 2)

        gLength.FillRectangle(New SolidBrush(Color.FromArgb(200, Color.Black)), _rectangle)
        gLength.DrawString(lenght, myfont, New SolidBrush(Color.Gainsboro), New PointF(pBox.Width - _SizeF.Width - 5, pBox.Height - _SizeF.Height - 5))
        gLength.Dispose()
    End Sub
    Public Shared Function FormatTitle(ByVal title As String) As String
        ' Undoes entities and query-string encoding and swaps characters. Example: "A&#39;s: x+y"
        ' becomes "A's- x y".
        Return title.Replace("\", "").Replace("&#39;", "'").Replace("&quot;", "'").Replace("&lt;", "(").Replace("&gt;", ")").Replace("+", " ").Replace(":", "-")
    End Function
    Private Sub bw1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw1.RunWorkerCompleted
        Try
            UseWaitCursor = False
            If e.Error IsNot Nothing Then
                ' Rethrowing the worker's error sends it to the Catch below, which shows the inner
                ' exception's message when there is one.
                Throw e.Error
            End If
            ' nList must be rebuilt in step with cboQuality, because btnDownload_Click uses the
            ' combo's selected index to read both keys and values.
            nList = New OrderedDictionary
            nList.Clear()
            cboQuality.Items.Clear()
            ' Parse the e.Result response into the result URL and add these to the list.
            Dim result As List(Of Youtube_Downloader.YouTubeVideoQuality) = TryCast(e.Result, List(Of Youtube_Downloader.YouTubeVideoQuality))

            For i As Integer = 0 To result.Count - 1
                Dim size As String = getSize(result(i).VideoSize)
                Dim format As String = formatSize(result(i).Dimension)

                cboQuality.Items.Add(result(i).Extention & ", " & format & ", " & size)
                ' The key is the stream's download URL and the value is the file name, the title
                ' plus the extension.
                nList.Add(result(i).DownloadUrl, result(i).VideoTitle & "." & result(i).Extention)
            Next ' url In result
            If result.Count > 0 Then
                ' The length comes from the first stream. Example: 125 seconds gives "2:5", and
                ' 3725 seconds gives "1:2:5"; the parts are not zero-padded.
                Dim ts As TimeSpan = System.TimeSpan.FromSeconds(result(0).Length)
                If (ts.Hours > 0) Then
                    drawVideoLenght(String.Format("{0}:{1}:{2}", ts.Hours, ts.Minutes, ts.Seconds))
                Else
                    drawVideoLenght(String.Format("{0}:{1}", ts.Minutes, ts.Seconds))
                End If

                lblTitle.Text = FormatTitle(result(0).VideoTitle)
                cboQuality.Enabled = True
            Else
                drawVideoLenght("")
                lblTitle.Text = ""
            End If
            txtUrlToDownload.Enabled = True
            btnPaste.Enabled = True
            pbLoading.Visible = False
        Catch ex As Exception
            ex = If(ex.InnerException, ex)
            MessageBox.Show(Me, ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUrlToDownload.Enabled = True
            btnPaste.Enabled = True
        End Try
    End Sub
    Private Function formatSize(ByVal value As Size) As String
        Try
            Dim HD As String = String.Empty
            ' Example: a 1280x720 stream gives "1280x720 HD", and 640x360 gives "640x360".
            If value.Height >= 720 Then
                HD = " HD"
            Else
                HD = String.Empty
            End If
            Return String.Format("{0}x{1}", value.Width, value.Height) & HD
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
    End Function
    Private Function getSize(ByVal value As Long) As String
        value = Convert.ToInt64(value)
        Dim result As String
        If value > 1024 * 1024 * 1024 Then
            ' Division on a Long produces a Double that is rounded back into value. Example:
            ' 3,000,000 bytes is over 1,048,576, so 2.86 rounds to 3 and the result is "3MB".
            value /= CLng(1024 * 1024 * 1024)
            result = "GB"
        ElseIf value > 1024 * 1024 Then
            value /= CLng(1024 * 1024)
            result = "MB"
        ElseIf value > 1024 Then
            value /= CLng(1024)
            result = "KB"
        Else
            result = "Bytes"
        End If
        Return value & result
    End Function
    Private Sub pn1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pn1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized Then
            MoveForm()
        End If
    End Sub
    Private Sub MoveForm()
        ' Releasing the panel's mouse capture lets the system take over the drag; the message then
        ' starts the native title-bar move while the button stays down.
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub txtUrlToDownload_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtUrlToDownload.TextChanged
        Try
            ' The link must both pass the loose regex and contain a watch page path before a fetch
            ' starts.
            If (IsValidUrl(txtUrlToDownload.Text) AndAlso txtUrlToDownload.Text.ToLower().Contains("www.youtube.com/watch?")) Then
                pBox.ImageLocation = String.Format("http://i3.ytimg.com/vi/{0}/default.jpg", getIdName(txtUrlToDownload.Text))
                ' Input stays disabled until RunWorkerCompleted, which keeps the worker from being
                ' started again while it is busy.
                bw1.RunWorkerAsync(txtUrlToDownload.Text)
                btnPaste.Enabled = False
                txtUrlToDownload.Enabled = False
                pbLoading.Visible = True
            Else
                txtUrlToDownload.Enabled = True
                btnPaste.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Dim index As Integer = -1
    Private Sub btnDownload_Click(sender As System.Object, e As System.EventArgs) Handles btnDownload.Click
        ' nList keeps the order in which cboQuality was filled, so the selected index pairs the shown
        ' quality with its download URL and title.
        Dim url = nList.Keys
        Dim list = nList.Values
        If frmNdownload.Visible = False Then
            ' The button is enabled only after a selection is made, so SelectedIndex points at the
            ' matching entry in the order nList was filled.
            frmNdownload.SourceURL = url(cboQuality.SelectedIndex).ToString
            frmNdownload.titleVideo = list(cboQuality.SelectedIndex).ToString
            frmNdownload.HostName = "www.youtube.com"
            Me.Hide()
            ' ShowDialog blocks until the download form closes; this form is then closed and
            ' disposed.
            frmNdownload.ShowDialog()
            Me.Close()
            Me.Dispose()
        End If

    End Sub
    Private Sub cboQuality_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboQuality.SelectedIndexChanged
        index = cboQuality.SelectedIndex
        btnDownload.Enabled = True
    End Sub
    Private Sub btnPaste_Click(sender As System.Object, e As System.EventArgs) Handles btnPaste.Click
        ' Clear raises TextChanged with empty text, which takes the re-enable branch; setting the
        ' clipboard text then raises it again, so pasting the same link twice still starts a new
        ' fetch.
        txtUrlToDownload.Clear()
        txtUrlToDownload.Text = Clipboard.GetText.Trim
    End Sub
End Class
