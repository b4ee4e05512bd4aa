' A browser toolbar that drives the Gecko control in gwb: back, forward, home and favorites
' buttons act on it, and the tmCan timer keeps back and forward enabled to match its history. gwb
' and homePage are set from outside before any button is used; closing stops the timer and hides
' the bar.
Imports System.Drawing.Drawing2D
Public Class customUrlBar
    Public gwb As Gecko.GeckoWebBrowser
    Public homePage As String
    Private Sub tsbtnClose_Click(sender As Object, e As EventArgs) Handles tsbtnClose.Click
        tmCan.Stop()
        My.Settings.scrollOnce = False
        Me.Visible = False
    End Sub

    Private Sub tsbtnHome_Click(sender As Object, e As EventArgs) Handles tsbtnHome.Click
        ' homePage must not be Nothing, since Equals is called on it; an empty value leaves the
        ' page unchanged.
        If Not homePage.Equals(String.Empty) Then

            gwb.Navigate(homePage)

        End If


    End Sub
    Private Sub tsbtnFav_Click(sender As Object, e As EventArgs) Handles tsbtnFav.Click

        Dim frmAddFav As New frmAddFavorites
        frmAddFav.url = gwb.Url.ToString()
        frmAddFav.urlHost = gwb.Url.Host
        frmAddFav.StartPosition = FormStartPosition.CenterParent
        frmAddFav.ShowDialog()

    End Sub

    Private Sub tsbtnFoward_Click(sender As Object, e As EventArgs) Handles tsbtnFoward.Click
        If gwb.CanGoForward Then
            gwb.GoForward()
        End If
    End Sub

    Private Sub tsbtnBack_Click(sender As Object, e As EventArgs) Handles tsbtnBack.Click
        If gwb.CanGoBack Then
            gwb.GoBack()
        End If
    End Sub
    ''' <summary>
    ''' On each tick, each of the two buttons is enabled only while the browser has history in that
    ''' direction.
    ''' </summary>
    Friend Sub tmCan_Tick(sender As Object, e As EventArgs) Handles tmCan.Tick
        tsbtnBack.Enabled = gwb.CanGoBack
        tsbtnFoward.Enabled = gwb.CanGoForward
    End Sub

    Private Sub ts1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ts1.Paint
        Dim rec As Rectangle = ts1.ClientRectangle
        Dim colorBlend As New ColorBlend()
        Dim gpath As New GraphicsPath
        colorBlend.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        ' With the brush at 90 degrees, the settings colour fades to white over the top fifth of
        ' the strip and the rest is plain white; this blend replaces the Gainsboro colours.
        colorBlend.Positions = New Single() {0.0F, 0.2F, 1.0F}
        Dim gradientBrush As New LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90)
        gradientBrush.InterpolationColors = colorBlend
        'Fill the rectangle using our gradient brush
        e.Graphics.FillRectangle(gradientBrush, rec)
        gradientBrush.Dispose()
        gpath.Dispose()

        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub


    Private Function getNumberColor(ByVal i As Integer) As Color
        ' Values 0 to 3 give pale grey, orange, green or blue; any other value yields the default
        ' Color.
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
End Class
