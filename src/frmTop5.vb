Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmTop5
    ''' <summary>
    ''' Location of the visit history that getHistoryValues reads; the form shows nothing from it
    ''' when the file does not exist.
    ''' </summary>
    Private historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\history.xml"
    ''' <summary>
    ''' One provider instance is shared by Encrypt and Decrypt, and each of them sets Key and Mode
    ''' again before use, so the two calls do not depend on each other's state.
    ''' </summary>
    Private DES As New TripleDESCryptoServiceProvider
    Private MD5 As New MD5CryptoServiceProvider

#Region "Methods Crypt/Decrypt UserName XML"
    ''' <summary>
    ''' Hashes the ASCII bytes of the text, so any non-ASCII character is reduced to '?' before
    ''' hashing; the 16-byte digest becomes the TripleDES key in Encrypt and Decrypt.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' Text goes to UTF-8 bytes, is encrypted with the key derived from Keys, and comes back as
    ''' Base64 so it can be stored in an XML attribute.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Exact reverse of Encrypt: Base64 decode, decrypt with the same derived key, then UTF-8
    ''' decode; input that is not valid Base64 throws FormatException.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Both helpers use the same fixed key string, so a UserName written with eUserNameXml comes
    ''' back unchanged through dUserNameXml.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Dim result As String = Encrypt(userName, "outp9073")
        Return result
    End Function

    Private Function dUserNameXml(ByVal userName As String) As String
        Dim result As String = Decrypt(userName, "outp9073")
        Return result
    End Function

#End Region

    ''' <summary>
    ''' Reads history.xml and keeps the current user's entries whose visit count is between 5 and
    ''' 100. It charts the five highest counts as five single-point series and puts the matching
    ''' URLs in labels ll1 to ll5.
    ''' </summary>
    Friend Sub getHistoryValues()
        Dim doc As New XmlDocument()
        Dim selectedt As New List(Of String)
        Dim selectedu As New List(Of String)
        Dim entries As New Hashtable

        If System.IO.File.Exists(historyXml) = True Then
            doc.Load(historyXml)
            ' Series and titles are cleared first so that calling this again rebuilds the chart
            ' instead of adding more bars.
            Me.c1.Series.Clear()

            Me.c1.Titles.Clear()
            c1.Titles.Add("TOP 5 Visited Website")

            ' Series order sets the rank shown: series1 gets the largest count, series5 the fifth
            ' largest.
            Dim series1 As System.Windows.Forms.DataVisualization.Charting.Series = c1.Series.Add("Top 1")
            Dim series2 As System.Windows.Forms.DataVisualization.Charting.Series = c1.Series.Add("Top 2")
            Dim series3 As System.Windows.Forms.DataVisualization.Charting.Series = c1.Series.Add("Top 3")
            Dim series4 As System.Windows.Forms.DataVisualization.Charting.Series = c1.Series.Add("Top 4")
            Dim series5 As System.Windows.Forms.DataVisualization.Charting.Series = c1.Series.Add("Top 5")

            series1.IsValueShownAsLabel = True
            series2.IsValueShownAsLabel = True
            series3.IsValueShownAsLabel = True
            series4.IsValueShownAsLabel = True
            series5.IsValueShownAsLabel = True

            For Each element As XmlElement In doc.DocumentElement.ChildNodes
                ' The stored UserName is encrypted, so each one is decrypted before it is compared
                ' with the current user setting.
                If Me.dUserNameXml(element.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim i As Integer
                    ' When times is not a number, TryParse leaves i at 0, and the range check
                    ' below then drops the entry.
                    Integer.TryParse(element.GetAttribute("times"), i)
                    If i <= 100 And i >= 5 Then
                        ' The raw attribute string is kept rather than i; CInt parses it again
                        ' during ranking.
                        selectedt.Add(element.GetAttribute("times"))
                        selectedu.Add(element.GetAttribute("url"))
                    End If
                End If
            Next
            ' With fewer than five sites the last bars stay empty.
            Do While selectedt.Count < 5
                ' The padding guarantees at least five entries, so t(4) and u(4) below always
                ' exist; padded URLs are empty and never pass IsValidUrl.
                selectedt.Add("0")
                selectedu.Add(String.Empty)
            Loop

            ' Indexes are sorted by count, highest first, and the first five are kept and then
            ' reversed, so the list ends with the largest count. For counts 7, 12, 5, 30, 9, 20 at
            ' indexes 0 to 5, the top five indexes are 3, 5, 1, 4, 0; after the reverse they are
            ' 0, 4, 1, 5, 3, giving t = 7, 9, 12, 20, 30.
            Dim ranked = (From idx In Enumerable.Range(0, selectedt.Count) Order By CInt(selectedt(idx)) Descending Select idx).Take(5).Reverse().ToList()
            Dim t = From idx In ranked Select selectedt(idx)
            Dim u = From idx In ranked Select selectedu(idx)

            ' With the ascending order from the ranking, t(4) is the highest count and t(0) the
            ' fifth highest.
            series1.Points.Add({CDbl(t(4))})
            series2.Points.Add({CDbl(t(3))})
            series3.Points.Add({CDbl(t(2))})
            series4.Points.Add({CDbl(t(1))})
            series5.Points.Add({CDbl(t(0))})

            ' Labels use the same index as the series above, so ll1 shows the URL of the bar
            ' labelled Top 1.
            Me.ll1.Text = u(4)
            Me.ll2.Text = u(3)
            Me.ll3.Text = u(2)
            Me.ll4.Text = u(1)
            Me.ll5.Text = u(0)

            Me.c1.Palette = ChartColorPalette.SemiTransparent
        End If
    End Sub

    ''' <summary>
    ''' Fills the top panel with a vertical gradient from the colour chosen in settings to white.
    ''' The Gainsboro end colours are replaced by InterpolationColors, and white covers everything
    ''' from 20% of the height down.
    ''' </summary>
    Private Sub pnT_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnT.Paint
        Dim rect As Rectangle
        rect = e.ClipRectangle

        Dim blend As ColorBlend = New ColorBlend()
        Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        blend.Colors = New Color(2) {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        blend.Positions = New Single(2) {0.0F, 0.2F, 1.0F}

        Dim r As Drawing.Drawing2D.LinearGradientBrush
        r = New Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        r.InterpolationColors = blend
        e.Graphics.FillRectangle(r, rect)
        r.Dispose()
        e.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Mirror of pnT_Paint for the bottom panel: white until 80% of the height, then blending into
    ''' the settings colour at the bottom edge.
    ''' </summary>
    Private Sub pnB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Dim rect As Rectangle
        rect = e.ClipRectangle

        Dim blend As ColorBlend = New ColorBlend()
        Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        blend.Colors = New Color(2) {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        blend.Positions = New Single(2) {0.0F, 0.8F, 1.0F}

        Dim r As Drawing.Drawing2D.LinearGradientBrush
        r = New Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        r.InterpolationColors = blend
        e.Graphics.FillRectangle(r, rect)
        r.Dispose()
        e.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Maps the numberColor setting, 0 to 3, to grey, light orange, light green and light blue.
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
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each call adds another Paint handler to each of the five panels, so calling it more than
    ''' once makes every panel paint its gradient more than once.
    ''' </summary>
    Friend Sub loadPaint()
        paintP(Me.pnT1)
        paintP(Me.pnT2)
        paintP(Me.pnT3)
        paintP(Me.pnT4)
        paintP(Me.pnT5)
    End Sub

    Private Sub paintP(ByVal p As Panel)
        AddHandler p.Paint, AddressOf pPaint
    End Sub

    ''' <summary>
    ''' Shared handler for the five pnT panels; it uses the same gradient as pnT_Paint.
    ''' </summary>
    Private Sub pPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim p As Panel = DirectCast(sender, Panel)
        Dim rect As Rectangle
        rect = e.ClipRectangle

        Dim blend As ColorBlend = New ColorBlend()
        blend.Colors = New Color(2) {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        blend.Positions = New Single(2) {0.0F, 0.2F, 1.0F}

        Dim r As Drawing.Drawing2D.LinearGradientBrush
        r = New Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        r.InterpolationColors = blend
        e.Graphics.FillRectangle(r, rect)
        r.Dispose()
        e.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' The pattern is not anchored, so it matches a scheme, a dotted host and an optional path
    ''' anywhere in the text. A null url throws inside IsMatch and yields False.
    ''' </summary>
    Public Shared Function IsValidUrl(ByVal url As String) As Boolean
        Try
            Return System.Text.RegularExpressions.Regex.IsMatch(url, "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Navigates the current browser in the centre or side tab control, as chosen by the
    ''' SelectedTabControl setting. Any value other than "Center" picks the side control, and the
    ''' form closes whether or not navigation took place.
    ''' </summary>
    Private Sub ll1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ll1.LinkClicked
        If My.Settings.SelectedTabControl = "Center" Then
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcCenter200)
            If IsValidUrl(ll1.Text) Then
                gWb.Navigate(ll1.Text)
            End If
        Else
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcSide200)
            If IsValidUrl(ll1.Text) Then
                gWb.Navigate(ll1.Text)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as ll1_LinkClicked, using the URL in ll2.
    ''' </summary>
    Private Sub ll2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ll2.LinkClicked
        If My.Settings.SelectedTabControl = "Center" Then
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcCenter200)
            If IsValidUrl(ll2.Text) Then
                gWb.Navigate(ll2.Text)
            End If
        Else
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcSide200)
            If IsValidUrl(ll2.Text) Then
                gWb.Navigate(ll2.Text)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as ll1_LinkClicked, using the URL in ll3.
    ''' </summary>
    Private Sub ll3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ll3.LinkClicked
        If My.Settings.SelectedTabControl = "Center" Then
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcCenter200)
            If IsValidUrl(ll3.Text) Then
                gWb.Navigate(ll3.Text)
            End If
        Else
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcSide200)
            If IsValidUrl(ll3.Text) Then
                gWb.Navigate(ll3.Text)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as ll1_LinkClicked, using the URL in ll4.
    ''' </summary>
    Private Sub ll4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ll4.LinkClicked
        If My.Settings.SelectedTabControl = "Center" Then
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcCenter200)
            If IsValidUrl(ll4.Text) Then
                gWb.Navigate(ll4.Text)
            End If
        Else
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcSide200)
            If IsValidUrl(ll4.Text) Then
                gWb.Navigate(ll4.Text)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as ll1_LinkClicked, using the URL in ll5.
    ''' </summary>
    Private Sub ll5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ll5.LinkClicked
        If My.Settings.SelectedTabControl = "Center" Then
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcCenter200)
            If IsValidUrl(ll5.Text) Then
                gWb.Navigate(ll5.Text)
            End If
        Else
            Dim gWb As Gecko.GeckoWebBrowser = frmBrowser.getCurrentBrowser(frmMain.tcSide200)
            If IsValidUrl(ll5.Text) Then
                gWb.Navigate(ll5.Text)
            End If
        End If
        Me.Close()
    End Sub

End Class
