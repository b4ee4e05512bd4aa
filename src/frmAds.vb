' Shows a thank-you and donation panel with translated labels, top and bottom panels painted as
' gradients tinted by the saved colour setting, and picture buttons that open a donation page or
' share pages. Every button click goes through loadWebBrowser, which sets up and shows the
' frmLoadPopUp browser form only when that form is not already visible. Pressing on the top panel
' hands the mouse to Windows so the window can be dragged. The close button closes the main form
' rather than this one.
Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.IO
Imports System.Text
Public Class frmAds

    Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Const WM_NCLBUTTONDOWN As Integer = &HA1
    Const HTCAPTION As Integer = 2

    Dim count As Integer = 0
    ''' <summary>
    ''' ReleaseCapture must run first so the panel gives up the mouse capture it took on the press.
    ''' Posting WM_NCLBUTTONDOWN with HTCAPTION then makes Windows treat the press as a title-bar
    ''' press and start a normal window move.
    ''' </summary>
    Private Sub MoveForm()
        Call ReleaseCapture()
        Call SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Friend Sub translation()
        ' The resource keys are the English sentences themselves. If a key is missing for the
        ' current culture and has no fallback, GetString returns Nothing and the label ends up
        ' blank.
        Dim rm As New Resources.ResourceManager("Bellanex.LvHistory", GetType(frmAds).Assembly)
        lblD.Text = rm.GetString("If you appreciate all the hard work that we put into creating and developing Bellanex, please consider giving a small donation")
        lblGrow.Text = rm.GetString("Or please let us know")
        lblThanks.Text = rm.GetString("Thank you for choosing Bellanex, see you later!")
    End Sub
    Sub New()
        ' Inicializar componentes 
        InitializeComponent()
        translation()
    End Sub
    ''' <summary>
    ''' Routes Gecko's new-window request into the popup form. Setting Cancel stops Gecko from
    ''' opening a window of its own.
    ''' </summary>
    Private Sub GeckoWb_NewWindow2(sender As Object, e As Gecko.GeckoCreateWindow2EventArgs)
        loadWebBrowser(e.Uri.ToString)
        e.Cancel = True
    End Sub

    Private Sub refreshButton(b As Button)
        If b.Focused = True Then
            b.Refresh()
        End If
    End Sub
    Private Sub loadWebBrowser(url As String)

        ' If the popup is already showing, the call does nothing and the new URL is dropped rather
        ' than loaded. Translation runs before Navigate and Show, so the popup shows its labels
        ' translated.
        If frmLoadPopUp.Visible = False Then
            With frmLoadPopUp
                .Icon = My.Resources.help
                .Text = url
                .url = url
                .pnT.Visible = False
                .TopMost = True
                .translation()
                .g1.Navigate(url)
                .Show()
            End With
        End If
    End Sub
    Private Function showIcon_bmp(hostName As String) As Drawing.Bitmap
        Dim path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
        If File.Exists(path) = False Then Return Nothing
        Dim url As Uri = New Uri(hostName)
        Dim xml As New XmlDocument
        xml.Load(path)

        For Each xel As XmlElement In xml.DocumentElement.ChildNodes
            If xel.GetAttribute("name").Contains(url.Host) Then
                Return CType(Image.FromFile(osPath(xel.GetAttribute("path"))), Bitmap)
            End If
        Next
        Return Nothing
    End Function

    Private Function getIcon(url As String) As System.Drawing.Icon
        ' Without an icon for the host the window keeps its default icon.
        Dim found As Bitmap = showIcon_bmp(url)
        If found Is Nothing Then Return Nothing
        ' The match is scaled to 16x16, and MakeTransparent with no argument clears the colour of
        ' the bottom-left pixel before the bitmap becomes an icon handle.
        Dim icon As Drawing.Bitmap = CType(found.GetThumbnailImage(16, 16, Nothing, IntPtr.Zero), Bitmap)
        icon.MakeTransparent()
        Return System.Drawing.Icon.FromHandle(icon.GetHicon)
    End Function

    Private Sub pnT_Paint(sender As Object, e As PaintEventArgs) Handles pnT.Paint
        Try
            ' An empty panel makes LinearGradientBrush throw, and the empty Catch then
            ' skips painting.
            Dim bounds As System.Drawing.Rectangle = pnT.ClientRectangle
            Dim blend As New Drawing2D.ColorBlend()
            Using path As New GraphicsPath()
                ' At 90 degrees the gradient runs from top to bottom. It starts in the theme
                ' colour, fades to white by 30% of the height and stays white to the bottom edge.
                blend.Colors = {Me.getNumberColor(My.Settings.numberColor), Color.White, Color.White}
                blend.Positions = {0.0F, 0.3F, 1.0F}
                Using brush As New LinearGradientBrush(bounds, Color.Gainsboro, Color.Gainsboro, 90.0F)
                    brush.InterpolationColors = blend
                    e.Graphics.FillRectangle(brush, bounds)
                End Using
                e.Graphics.SmoothingMode = SmoothingMode.HighQuality
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Private Sub pnBT1_Paint(sender As Object, e As PaintEventArgs)
        Try
            ' This handler uses the clip rectangle, so on a partial repaint the gradient is spread
            ' over the invalidated strip only, not the whole panel.
            Dim bounds As System.Drawing.Rectangle = e.ClipRectangle
            Dim blend As New Drawing2D.ColorBlend()
            Dim path As New GraphicsPath()
            blend.Colors = {Color.White, Color.White, Me.getNumberColor(My.Settings.numberColor)}
            blend.Positions = {0.0F, 0.8F, 1.0F}
            Dim brush As New LinearGradientBrush(bounds, Color.Gainsboro, Color.Gainsboro, 90.0F)
            brush.InterpolationColors = blend
            e.Graphics.FillRectangle(brush, bounds)
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch ex As Exception
        End Try
    End Sub
    Private Sub pnB_Paint(sender As Object, e As PaintEventArgs) Handles pnB.Paint
        Try
            Dim bounds As System.Drawing.Rectangle = pnB.ClientRectangle
            Dim blend As New Drawing2D.ColorBlend()
            Using path As New GraphicsPath()
                ' This is the mirror of the top panel: white down to 40% of the height, then
                ' fading into the theme colour at the bottom edge.
                blend.Colors = {Color.White, Color.White, Me.getNumberColor(My.Settings.numberColor)}
                blend.Positions = {0.0F, 0.4F, 1.0F}
                Using brush As New LinearGradientBrush(bounds, Color.Gainsboro, Color.Gainsboro, 90.0F)
                    brush.InterpolationColors = blend
                    e.Graphics.FillRectangle(brush, bounds)
                End Using
                e.Graphics.SmoothingMode = SmoothingMode.HighQuality
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Maps settings 0 to 3 to pale grey, peach, green and blue. Any other value returns Nothing,
    ''' which for Color means Color.Empty.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                Return Drawing.Color.FromArgb(224, 224, 224) ' gris
            Case 1
                Return Drawing.Color.FromArgb(255, 224, 192) ' amarillo
            Case 2
                Return Drawing.Color.FromArgb(192, 255, 192)  'verde
            Case 3
                Return Drawing.Color.FromArgb(192, 224, 255) 'celeste
        End Select
        Return Nothing
    End Function
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' Closes and disposes the main form's default instance, not this form.
        frmMain.Close()
        frmMain.Dispose()
    End Sub

    Private Sub pnT_MouseDown(sender As Object, e As MouseEventArgs) Handles pnT.MouseDown
        MoveForm()
    End Sub


    Private Sub frmAds_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets the labels a second time, after the call in the constructor.
        translation()
    End Sub
    Private Sub pbD_Click(sender As Object, e As EventArgs) Handles pbD.Click
        loadWebBrowser("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub pbFacebook_Click(sender As Object, e As EventArgs) Handles pbFacebook.Click
        ' The values are placed into the query unencoded, so the spaces in the title go out as raw
        ' spaces.
        Dim fb As String = String.Format("https://www.facebook.com/sharer/sharer.php?u={0}#sthash.u7LjGA4u.gbpl&t={1}", "www.webproduct.example", "Bellanex Browser")
        loadWebBrowser(fb)
    End Sub

    Private Sub pbGPlus_Click(sender As Object, e As EventArgs) Handles pbGPlus.Click

        Dim plus As String = String.Format("https://accounts.google.com/ServiceLogin?service=oz&passive=1209600&continue=https://plus.google.com/share?url={0}&gpsrc=gplp0&btmpl=popup#identifier", _
                                            "www.webproduct.example")
        loadWebBrowser(plus)

    End Sub

    Private Sub pbTwitter_Click(sender As Object, e As EventArgs) Handles pbTwitter.Click
        ' The tweet text likewise carries raw spaces and the "@" handle without URL encoding.
        Dim tw As String = String.Format("https://twitter.com/intent/tweet?text={0} {1} via {2}", "Bellanex Browser", "www.webproduct.example", "@webproduct")
        loadWebBrowser(tw)
    End Sub

    Private Sub pbTum_Click(sender As Object, e As EventArgs) Handles pbTum.Click
        Dim tumblr As String = String.Format("https://www.tumblr.com/widgets/share/tool/preview?shareSource=legacy&canonicalUrl=&url={0}&posttype=link&title={1}&caption={2}&content={3}", "webproduct.example", "Bellanex Browser", "www.webproduct.example", "www.webproduct.example")
        loadWebBrowser(tumblr)
    End Sub
End Class
