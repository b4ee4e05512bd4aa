' Keeps favourite pages in an XML file under the user's application-data folder and shows them as
' buttons on the main form's favourites bar. addFavorit writes entries to the file, and showLinks
' reads them back and turns each one into a button that makes the current browser navigate when
' clicked. getFavicon supplies the button icons, keeping one image per host in the main form's
' image list and fetching any missing one through favicon. releaseObject wraps a single object and
' disposes it at most once.
Imports System.Xml
Imports System.Net
Imports System.IO

Public Class AddFavB
    Public Shared favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\favorits.xml"
    ''' <summary>
    ''' This is evaluated once, when the class is first used, and is an empty string if the browser
    ''' has no URL yet.
    ''' </summary>
    Public Shared adress As String = If(frmMain.getCurrentBrowser.Url Is Nothing, "", frmMain.getCurrentBrowser.Url.ToString())
    Public Shared siteName As String = frmMain.getCurrentBrowser.DocumentTitle

    Public Sub New()

    End Sub

    Public Shared Sub showLinks()
        Dim doc As XmlDocument
        Dim root As XmlElement
        Dim n As XmlElement
        ' If the file does not exist, nothing is added and the bar stays as it is.
        If IO.File.Exists(favXml) Then
            doc = New XmlDocument()
            doc.Load(favXml)
            root = doc.DocumentElement
            For Each n In root.ChildNodes
                ' The URL is both the button's name and its tooltip, and items_Click_Menu
                ' navigates to the tooltip text.
                Dim b As New ToolStripButton(n.GetAttribute("name"), AddFavB.getFavicon(n.GetAttribute("url")), AddressOf items_Click_Menu, n.GetAttribute("url"))
                b.ToolTipText = n.GetAttribute("url")
                b.ForeColor = Color.Black
                AddHandler b.MouseUp, AddressOf b_MouseUp
                frmMain.msBarFav.Items.Add(b)
            Next
        End If
    End Sub

    Public Shared Sub addFavorit(ByVal url As String, ByVal name As String)

        Dim doc As XmlDocument = New XmlDocument()
        Dim el As XmlElement = doc.CreateElement("favorit")
        ' The first favourite creates the file with a favorites root that holds one favorit
        ' element.
        If Not IO.File.Exists(favXml) Then
            el.SetAttribute("url", url)
            el.SetAttribute("name", name)
            Dim ae As XmlElement = doc.CreateElement("favorites")
            doc.AppendChild(ae)
            ae.AppendChild(el)
        Else
            doc.Load(favXml)
            el.SetAttribute("url", url)
            el.SetAttribute("name", name)
            ' New entries go before the first child, so showLinks lists the most recently added
            ' favourite first.
            doc.DocumentElement.InsertBefore(el, doc.DocumentElement.FirstChild)
        End If
        doc.Save(favXml)
    End Sub

    Public Shared Sub b_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            Dim b As ToolStripButton = DirectCast(sender, ToolStripButton)
            adress = b.ToolTipText
            siteName = b.Text
            Select Case e.Button
                Case MouseButtons.Left

                Case MouseButtons.Right

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Public Shared Sub items_Click_Menu(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim b As ToolStripButton = DirectCast(sender, ToolStripButton)
        frmMain.getCurrentBrowser.Navigate(b.ToolTipText)
    End Sub

    Public Shared Function favicon(ByVal u As String, ByVal file As String) As Image
        Dim source As New Uri(u)
        ' Only the host is kept, and the icon is always requested over plain HTTP from the site
        ' root.
        Dim httpReq As [String] = "http://" & source.Host & "/favicon.ico"
        Dim img As Image
        Try
            Using resp As WebResponse = WebRequest.Create(httpReq).GetResponse()
                Using s As Stream = resp.GetResponseStream()
                    Using fetched As Image = Drawing.Image.FromStream(s)
                        ' The image is copied into a new Bitmap so it stays usable after the
                        ' response stream is closed.
                        img = New Bitmap(fetched)
                    End Using
                End Using
            End Using
        Catch exp As System.Exception
            ' Any failure, such as a missing icon or no connection, returns the bundled empty
            ' image instead of an exception.
            img = My.Resources.empty
        End Try
        Return img
    End Function
    Private Function faviconIndex(ByVal url As String) As Integer
        Dim u As New Uri(url)
        If Not frmMain.imgList.Images.ContainsKey(u.Host.ToString()) Then
            frmMain.imgList.Images.Add(u.Host.ToString(), favicon(url, "link.png"))
        End If
        Return frmMain.imgList.Images.IndexOfKey(u.Host.ToString())
    End Function
    Public Shared Function getFavicon(ByVal key As String) As Image
        Dim u As New Uri(key)
        ' The cache is keyed by host, so every favourite on one host shares a single download and
        ' image.
        If Not frmMain.imgList.Images.ContainsKey(u.Host.ToString()) Then
            frmMain.imgList.Images.Add(u.Host.ToString(), favicon(key, "link.png"))
        End If
        Return frmMain.imgList.Images(u.Host.ToString())
    End Function

End Class

Class releaseObject
    Implements IDisposable
    Private _disposed As Boolean = False
    Private _resource As Object

    Public Sub New(ByVal _nResource As Object)
        _resource = _nResource
    End Sub
    Public Overridable Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Only the first call does anything, because later calls see _disposed set. The held object's
    ''' Dispose is resolved at run time, and it is skipped when the object is Nothing or when
    ''' disposing is False.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not _disposed Then
            If disposing Then
                If _resource IsNot Nothing Then
                    _resource.Dispose()
                End If
            End If

            _resource = Nothing
            _disposed = True
        End If
    End Sub
End Class
