Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.IO
Imports System
Public Class frmIntoShowHistory
    Dim cboString(3) As String
    Dim filerString(8) As String
    Dim urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
    ''' <summary>
    ''' Path of the history file that showHistory reads. Each entry carries a UserName attribute
    ''' encrypted by eUserNameXml, plus lastVisited, friendlyName and url attributes.
    ''' </summary>
    Dim historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\history.xml"
    ''' <summary>
    ''' One TripleDES instance serves both Encrypt and Decrypt. Each of them sets Key and Mode again
    ''' before use, so the calls can come in any order.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider
    Dim MD5 As New MD5CryptoServiceProvider

    ''' <summary>
    ''' Turns the ASCII bytes of the text into a 16-byte MD5 digest, which is a valid two-key
    ''' TripleDES key length. Under ASCIIEncoding, characters outside ASCII become '?', so such key
    ''' strings can collide.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' Gets the key from MD5Hash on every call and uses ECB, so no IV has to be stored. The result
    ''' is UTF-8 bytes, then the cipher, then Base64. Equal inputs under the same key give equal
    ''' output.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Reverses Encrypt: Base64 decode, then decrypt with the MD5 of Keys, then read as UTF-8. Keys
    ''' must match the string used to encrypt. Input that is not Base64 throws FormatException.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Uses the same fixed key as dUserNameXml, so a UserName written by AddUrlIcon can later be
    ''' decrypted and compared with My.Settings.CurrentUser, as showHistory does.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function

    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function

    Private Shared Function IsValidUrl(url As String) As Boolean
        Try
            Return Regex.IsMatch(url, "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function IsValidIP(ipAddress As String) As Boolean

        Return Regex.IsMatch(ipAddress, "^(25[0-5]|2[0-4]\d|[0-1]?\d?\d)(\.(25[0-5]|2[0-4]\d|[0-1]?\d?\d)){3}$")

    End Function
    Private Function showIcon_Img(ByVal hostName As String) As Image
        If File.Exists(urlIConXml) = False Then
            Return getFavicon(hostName)
        Else
            Dim url As New Uri(hostName)
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(urlIConXml)
            For Each xElem As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If xElem.GetAttribute("name").Contains(url.Host) Then

                    If Not imgList.Images.ContainsKey(url.Host) Then imgList.Images.Add(url.Host, Image.FromFile(osPath(xElem.GetAttribute("path"))))
                    Return imgList.Images.Item(url.Host)
                End If
            Next
            Return getFavicon(hostName)
        End If
    End Function
    ''' <summary>
    ''' Returns an imgList index for the host of the given absolute URL, which showHistory uses as
    ''' the ListView image index. A url that is not absolute makes New Uri throw. Inside showHistory
    ''' that reaches its Catch and stops the listing.
    ''' </summary>
    Private Function showIcon_Int(ByVal hostName As String) As Integer
        If File.Exists(urlIConXml) = False Then
            Return faviconIndex(hostName)
        Else
            Dim url As New Uri(hostName)
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(urlIConXml)
            For Each xElem As XmlElement In xmlDoc.DocumentElement.ChildNodes
                If xElem.GetAttribute("name").Contains(url.Host) Then
                    ' The image is loaded from disk only the first time a host is seen. After that
                    ' it is served from imgList under the host key.
                    If Not imgList.Images.ContainsKey(url.Host) Then imgList.Images.Add(url.Host, Image.FromFile(osPath(xElem.GetAttribute("path"))))
                    Return imgList.Images.IndexOfKey(url.Host)
                End If
            Next
            ' When there is no index file or no entry matches, the icon is fetched from the
            ' network and cached through faviconIndex.
            Return faviconIndex(hostName)
        End If
    End Function

    'Save all images them path on xml file.

    Private Sub AddUrlIcon(ByVal pathImg As String, ByVal hostName As String)
        ' Builds a fresh document each time. If the index file exists, it is replaced below by the
        ' loaded one, and the unused root element is simply discarded.
        Dim xmlDoc As New XmlDocument
        Dim xElemRoot As XmlElement = xmlDoc.CreateElement("Icons")
        Dim xElemItem As XmlElement = xmlDoc.CreateElement("item")
        If File.Exists(urlIConXml) = False Then
            'Add elements.
            xElemItem.SetAttribute("path", pathImg)
            xElemItem.SetAttribute("name", hostName)
            ' Tags the entry with the encrypted current user, in the same form the history file
            ' uses.
            xElemItem.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            xmlDoc.AppendChild(xElemRoot)
            xElemRoot.AppendChild(xElemItem)
        Else 'del elements and add new.
            xmlDoc.Load(urlIConXml)
            ' ToList takes a snapshot first, because removing nodes while enumerating the live
            ' ChildNodes list would skip or break the iteration. Every item whose name contains
            ' hostName is dropped, so one host keeps a single entry.
            For Each xElem As XmlElement In xmlDoc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                If xElem.GetAttribute("name").Contains(hostName) Then
                    'del elem
                    xmlDoc.DocumentElement.RemoveChild(xElem)
                End If
            Next
            xElemItem.SetAttribute("path", pathImg)
            xElemItem.SetAttribute("name", hostName)
            xElemItem.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            'insert new element.
            xmlDoc.DocumentElement.InsertBefore(xElemItem, xmlDoc.DocumentElement.FirstChild)
        End If
        ' Rewrites the whole index file. If the Data\Sys folder is missing this throws, and both
        ' callers catch it inside their Try.
        xmlDoc.Save(urlIConXml)
    End Sub

    Private Function GetWebImage(ByVal ImageURL As String, ByVal file As String) As Image
        Dim webimg As Image
        If IsValidUrl(ImageURL) = False Then
            Return My.Resources.empty
        End If
        Dim req As System.Net.WebRequest
        Dim pro As System.Net.IWebProxy
        Dim imgurl As String
        imgurl = Trim(ImageURL)
        Try
            req = System.Net.WebRequest.Create(imgurl)
            pro = System.Net.WebRequest.DefaultWebProxy
            pro.Credentials = System.Net.CredentialCache.DefaultCredentials
            req.Proxy = pro
            Using resp As System.Net.WebResponse = req.GetResponse()
                Using tmp As Image = Image.FromStream(resp.GetResponseStream())
                    webimg = New Bitmap(tmp)
                End Using
            End Using
        Catch ex As Exception
            webimg = getFaviconFromGoogle(ImageURL, file)
        End Try
        Return webimg
    End Function

    ''' <summary>
    ''' Downloads an image through the default proxy with the current user's credentials. An invalid
    ''' URL or any network or decode error returns My.Resources.empty instead of Nothing.
    ''' </summary>
    Private Function getImageGoogle(ByVal ImageURL As String) As Image
        Dim webimg As Image
        If IsValidUrl(ImageURL) = False Then
            Return My.Resources.empty
        End If
        Dim req As System.Net.WebRequest
        Dim pro As System.Net.IWebProxy
        Dim imgurl As String
        imgurl = Trim(ImageURL)
        Try
            req = System.Net.WebRequest.Create(imgurl)
            pro = System.Net.WebRequest.DefaultWebProxy
            pro.Credentials = System.Net.CredentialCache.DefaultCredentials
            req.Proxy = pro
            Using resp As System.Net.WebResponse = req.GetResponse()
                Using tmp As Image = Image.FromStream(resp.GetResponseStream())
                    ' Copies the image into a new Bitmap because Image.FromStream needs its stream
                    ' for the image's whole life, and the response stream is disposed when the
                    ' Using block ends.
                    webimg = New Bitmap(tmp)
                End Using
            End Using
        Catch ex As Exception
            webimg = My.Resources.empty
        End Try
        Return webimg
    End Function

    Private Function getFaviconFromGoogle(ByVal uri As String, ByVal file As String) As Image
        Dim url As New Uri(uri)
        Dim img As Image = Nothing
        Dim dirApp As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Dim urlImg As String = "http://www.google.com/s2/favicons?domain_url=" & url.Host
        img = getImageGoogle(urlImg)
        Try
            If Not Directory.Exists(dirApp) Then
                Directory.CreateDirectory(dirApp)
            End If

            'Search 
            If DirSearch(file) = False Then
                'If not exist this file save and return img.
                If Not img Is Nothing Then
                    img.Save(osPath(dirApp & "\" & file))
                End If

                ' The index entry's name is the service URL, which contains the host. That lets
                ' the Contains(host) lookup in showIcon_Int find it later.
                AddUrlIcon(dirApp & "\" & file, urlImg)
                Return img
            End If
        Catch
            Return img
        End Try
        Return img
    End Function

    ''' <summary>
    ''' Searches the icon folder using the lowercased file name as the pattern. A missing folder
    ''' makes GetFiles throw, which returns False, so callers treat the icon as not cached.
    ''' </summary>
    Private Function DirSearch(ByVal sWord As String) As Boolean
        Dim icoDir As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        Try
            For Each d As String In Directory.GetFiles(icoDir, sWord.ToLower)
                If d.Contains(sWord.ToLower) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Private Function favicon(ByVal uri As String, ByVal file As String) As Image
        Dim url As New Uri(uri)
        Dim img As Image = Nothing
        Dim dirApp As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Icons"
        ' Builds the site's own favicon address. getFaviconFromGoogle then keeps only its Host, so
        ' the image actually comes from the favicon service.
        Dim urlIcon As String = "http://" & url.Host & "/favicon.ico"
        img = getFaviconFromGoogle(urlIcon, file)
        Try
            If Not System.IO.Directory.Exists(dirApp) Then
                System.IO.Directory.CreateDirectory(dirApp)
            End If
            'Search 
            If DirSearch(file) = False Then
                'If not exist this file save and return img.
                If Not img Is Nothing Then
                    img.Save(osPath(dirApp & "\" & file))
                End If
                AddUrlIcon(dirApp & "\" & file, urlIcon)
                Return img
            End If
        Catch
            Return img
        End Try
        Return img
    End Function

    Public Function faviconIndex(ByVal url As String) As Integer
        Dim ur1 As New Uri(url)
        If Not imgList.Images.ContainsKey(ur1.Host) Then
            imgList.Images.Add(ur1.Host, favicon(url, ur1.Host & ".jpg"))
        End If
        Return imgList.Images.IndexOfKey(ur1.Host)
    End Function

    Public Function getFavicon(ByVal key As String) As Image
        Dim urlkey As New Uri(key)
        If Not imgList.Images.ContainsKey(urlkey.Host.ToString) Then
            imgList.Images.Add(urlkey.Host, favicon(key, urlkey.Host & ".jpg"))
        End If
        Return imgList.Images.Item(urlkey.Host)
    End Function

    ''' <summary>
    ''' Builds up to five date groups from the current user's history. Each new instance of this
    ''' form lends its pnMajor panel, lv1 list and lblDate label as one group. Non-empty panels are
    ''' then moved into frmShowHistory.favTabPage.
    ''' </summary>
    Friend Sub showHistory()
        Try
            Dim xDoc As New XmlDocument
            Dim time As DateTime = DateTime.Now()
            Dim frmIntoHistoryToday As New frmIntoShowHistory
            frmIntoHistoryToday.lv1.Items.Clear()
            frmIntoHistoryToday.lblDate.Text = "Today, " & time.Date.ToLongDateString
            Dim frmIntoHistoryYesterday As New frmIntoShowHistory
            frmIntoHistoryYesterday.lv1.Items.Clear()
            frmIntoHistoryYesterday.lblDate.Text = "Yesterdary, " & time.AddDays(-1).ToLongDateString

            Dim frmIntoHistoryThisWeek As New frmIntoShowHistory
            frmIntoHistoryThisWeek.lv1.Items.Clear()
            frmIntoHistoryThisWeek.lblDate.Text = "This Week, " & time.AddDays(-7).ToLongDateString

            Dim frmIntoHistoryLastWeek As New frmIntoShowHistory
            frmIntoHistoryLastWeek.lv1.Items.Clear()
            frmIntoHistoryLastWeek.lblDate.Text = "Last Week, " & time.AddDays(-14).ToLongDateString

            Dim frmIntoHistoryThisMonth As New frmIntoShowHistory
            frmIntoHistoryThisMonth.lv1.Items.Clear()
            frmIntoHistoryThisMonth.lblDate.Text = "This Month, " & time.AddDays(-21).ToLongDateString

            If File.Exists(historyXml) Then
                xDoc.Load(historyXml)
                Me.Cursor = Cursors.WaitCursor
                For Each xElem As XmlElement In xDoc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                    ' Only entries whose decrypted UserName equals the current user are shown. A
                    ' UserName that fails to decrypt throws, and the Catch below shows its message
                    ' and stops.
                    If dUserNameXml(xElem.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        Dim datevisited As DateTime
                        ' If parsing fails, datevisited stays DateTime.MinValue, every test below
                        ' is False, and the entry is left out.
                        Date.TryParse(xElem.GetAttribute("lastVisited"), datevisited)
                        ' The tests run in order, and the first true one picks the group. Take a
                        ' visit 10 days before now at the same time of day: it is not today and
                        ' not yesterday. visit+7 is before now, but visit+14 is after now, so it
                        ' goes to Last Week.
                        If Date.Compare(datevisited.Date, Now.Date) = 0 Then
                            frmIntoHistoryToday.lv1.Items.Add(xElem.GetAttribute("friendlyName"), showIcon_Int(xElem.GetAttribute("url")))
                            ' Existing items already have two sub-items. This pass adds the url
                            ' only to the item just added, then styles the url column separately
                            ' from the item text.
                            For Each lv As ListViewItem In frmIntoHistoryToday.lv1.Items
                                If lv.SubItems.Count = 1 Then lv.SubItems.Add(xElem.GetAttribute("url"))
                                lv.UseItemStyleForSubItems = False
                                lv.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmIntoHistoryToday.pnMajor.Dock = DockStyle.Top
                        ElseIf datevisited.AddDays(1).ToShortDateString.Equals(Now.ToShortDateString) Then
                            frmIntoHistoryYesterday.lv1.Items.Add(xElem.GetAttribute("friendlyName"), showIcon_Int(xElem.GetAttribute("url")))
                            For Each lv As ListViewItem In frmIntoHistoryYesterday.lv1.Items
                                If lv.SubItems.Count = 1 Then lv.SubItems.Add(xElem.GetAttribute("url"))
                                lv.UseItemStyleForSubItems = False
                                lv.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmIntoHistoryYesterday.pnMajor.Dock = DockStyle.Top
                        ElseIf Date.Compare(datevisited.AddDays(7), Now) > 0 Then
                            frmIntoHistoryThisWeek.lv1.Items.Add(xElem.GetAttribute("friendlyName"), showIcon_Int(xElem.GetAttribute("url")))
                            For Each lv As ListViewItem In frmIntoHistoryThisWeek.lv1.Items
                                If lv.SubItems.Count = 1 Then lv.SubItems.Add(xElem.GetAttribute("url"))
                                lv.UseItemStyleForSubItems = False
                                lv.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmIntoHistoryThisWeek.pnMajor.Dock = DockStyle.Top
                        ElseIf Date.Compare(datevisited.AddDays(14), Now) > 0 Then
                            frmIntoHistoryLastWeek.lv1.Items.Add(xElem.GetAttribute("friendlyName"), showIcon_Int(xElem.GetAttribute("url")))
                            For Each lv As ListViewItem In frmIntoHistoryLastWeek.lv1.Items
                                If lv.SubItems.Count = 1 Then lv.SubItems.Add(xElem.GetAttribute("url"))
                                lv.UseItemStyleForSubItems = False
                                lv.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmIntoHistoryLastWeek.pnMajor.Dock = DockStyle.Top
                        ElseIf Date.Compare(datevisited.AddDays(21), Now) > 0 Then
                            frmIntoHistoryThisMonth.lv1.Items.Add(xElem.GetAttribute("friendlyName"), showIcon_Int(xElem.GetAttribute("url")))
                            For Each lv As ListViewItem In frmIntoHistoryThisMonth.lv1.Items
                                If lv.SubItems.Count = 1 Then lv.SubItems.Add(xElem.GetAttribute("url"))
                                lv.UseItemStyleForSubItems = False
                                lv.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmIntoHistoryThisMonth.pnMajor.Dock = DockStyle.Top
                        ElseIf Date.Compare(datevisited.AddDays(22), Now) > 0 Then
                            xDoc.DocumentElement.RemoveChild(xElem)
                        End If
                    End If
                Next
                Me.Cursor = Cursors.Default
                'Add History, the lastest at the end.
                If frmIntoHistoryThisMonth.lv1.Items.Count > 0 Then
                    frmShowHistory.favTabPage.Controls.Add(frmIntoHistoryThisMonth.pnMajor)
                End If
                If frmIntoHistoryLastWeek.lv1.Items.Count > 0 Then
                    frmShowHistory.favTabPage.Controls.Add(frmIntoHistoryLastWeek.pnMajor)
                End If
                If frmIntoHistoryThisWeek.lv1.Items.Count > 0 Then
                    frmShowHistory.favTabPage.Controls.Add(frmIntoHistoryThisWeek.pnMajor)
                End If
                If frmIntoHistoryYesterday.lv1.Items.Count > 0 Then
                    frmShowHistory.favTabPage.Controls.Add(frmIntoHistoryYesterday.pnMajor)
                End If
                If frmIntoHistoryToday.lv1.Items.Count > 0 Then
                    frmShowHistory.favTabPage.Controls.Add(frmIntoHistoryToday.pnMajor)
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as an unreadable history file or a bad url in an entry, is shown
            ' as a message. Groups not yet added to favTabPage are not shown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
