' Makes a small thumbnail of a web page, saves it as a bitmap named after the page's host, and
' adds the page as a link on the selected tab. _GenerateWebSiteThumbnailImage loads the URL in an
' off-screen Gecko browser only when no thumbnail for that host exists yet. _DocumentCompleted
' captures an already loaded browser, using the browser and thumbnail sizes given to the
' constructor.
Imports System.ComponentModel
Imports System.Threading
Imports Gecko
Imports System.Drawing
Imports System.IO
Imports System.Web

Public Class cPic

    Dim m_Url As String = ""
    Dim m_BrowserWidth As Integer
    Dim m_BrowserHeight As Integer
    Dim m_ThumbnailWidth As Integer
    Dim m_ThumbnailHeight As Integer
    Dim m_Bitmap As Bitmap
    Dim bwCall As BackgroundWorker

    Public Sub New(Url As String, BrowserWidth As Integer, BrowserHeight As Integer, ThumbnailWidth As Integer, ThumbnailHeight As Integer)
        m_Url = Url
        m_BrowserWidth = BrowserWidth
        m_BrowserHeight = BrowserHeight
        m_ThumbnailWidth = ThumbnailWidth
        m_ThumbnailHeight = ThumbnailHeight
    End Sub

    Private Function DirSearch(ByVal sWord As String) As Boolean
        Dim dir = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Images"
        Try
            ' The search pattern is the host plus .bmp, which matches the names _DocumentCompleted
            ' saves under.
            Dim directories = Directory.GetFiles(dir, sWord & ".bmp")
            For Each d As String In directories
                If d.Contains(sWord.ToLower()) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Private Sub _GenerateWebSiteThumbnailImage()

        Dim nbulded As Short = 30 '  -- 3 second counter if takes too longs
        Dim picPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Images"
        Dim mWeb As GeckoWebBrowser = New GeckoWebBrowser()
        Dim u As New Uri(m_Url)
        If Not DirSearch(u.Host.ToLower()) Then
            mWeb.Navigate(m_Url)
            While mWeb.IsBusy AndAlso nbulded > 0
                System.Threading.Thread.Sleep(100)
                nbulded -= 1
                ' Pumping window messages between sleeps lets the page keep loading and its events
                ' run.
                System.Windows.Forms.Application.DoEvents()
            End While
            mWeb.Dispose()
        End If
    End Sub
    Public Sub _DocumentCompleted(ByVal m_WebBrowser As GeckoWebBrowser)

        ' Any failure while capturing, saving or adding the link is swallowed, so nothing is added
        ' and no error is shown.
        Try
            Dim picPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Images"
            Dim l As String = String.Empty
            If Not Directory.Exists(picPath) Then
                Directory.CreateDirectory(picPath)
            End If
            ' The client area is 12 pixels smaller each way than the requested size, so a 1024 by
            ' 768 request draws a 1012 by 756 page.
            m_WebBrowser.ClientSize = New Size(m_BrowserWidth - 12, m_BrowserHeight - 12)
            m_Bitmap = New Bitmap(m_WebBrowser.ClientRectangle.Width, m_WebBrowser.ClientRectangle.Height)
            m_WebBrowser.DrawToBitmap(m_Bitmap, m_WebBrowser.Bounds)
            Dim fullBitmap As Bitmap = m_Bitmap
            ' The full-size capture is shrunk to the thumbnail size and then released, leaving
            ' only the thumbnail in m_Bitmap.
            m_Bitmap = DirectCast(fullBitmap.GetThumbnailImage(m_ThumbnailWidth, m_ThumbnailHeight, Nothing, IntPtr.Zero), Bitmap)
            fullBitmap.Dispose()
            If m_WebBrowser.DocumentTitle.Equals("BELLANEX SE") Then
                l = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Images" & "\BellanexSE.bmp"
            Else
                l = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Images" & "\" & m_WebBrowser.Url.Host & ".bmp"
            End If
            m_Bitmap.Save(osPath(l))
            m_Bitmap.Dispose()

            ' If getSelectedBrowser returns true, the link goes to the selected tab of the centre
            ' tab control; otherwise it goes to the side one.
            If frmMain.getSelectedBrowser() Then
                Dim curTab As Integer = frmMain.tcCenter200.SelectedIndex
                frmTabManager.addlinkToTab(m_WebBrowser.DocumentTitle, m_WebBrowser.Url.ToString(), l, curTab, "Center")
            Else
                Dim curTab As Integer = frmMain.tcSide200.SelectedIndex
                frmTabManager.addlinkToTab(m_WebBrowser.DocumentTitle, m_WebBrowser.Url.ToString(), l, curTab, "Side")
            End If
        Catch
        End Try
    End Sub

End Class
