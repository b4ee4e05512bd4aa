Imports System.Net
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Resources
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Public Class frmShowHistory
    'create two string array for the combobox and the filer menu
    Dim cboString(3) As String
    ''' <summary>
    ''' Nine labels for the history filter, indexed 0 to 8; translation fills them first with
    ''' English defaults and then with resource lookups.
    ''' </summary>
    Dim filerString(8) As String
    'paths of the url icon file and the history file
    Dim urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
    ''' <summary>
    ''' Both XML files sit under the per-user application data folder; the icon file maps site names
    ''' to saved image paths, and the history file holds one element per visited page.
    ''' </summary>
    Dim historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\history.xml"
    'ALGORITHM CRIPTOGRAPHIQUE
    Dim DES As New TripleDESCryptoServiceProvider
    ''' <summary>
    ''' These provider instances are shared by every Encrypt and Decrypt call, so each call sets the
    ''' key and mode again before it builds its transform.
    ''' </summary>
    Dim MD5 As New MD5CryptoServiceProvider
    'create the MD5 byte
    Public Function MD5Hash(ByVal value As String) As Byte()
        ' The key string is turned into ASCII bytes and hashed, giving a 16-byte digest, a length
        ' TripleDES accepts as a key.
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function
    'Encrypt the string
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        ' The same key string always yields the same key, and ECB uses no IV, so equal input
        ' always gives equal output; that lets a stored UserName be decrypted and compared later.
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        ' The UTF-8 bytes are encrypted in one block call and returned as Base64 so the result can
        ' be stored in an XML attribute.
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ' DECRYPT STRING
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        ' Reverses Encrypt in the opposite order: Base64 decode, decrypt, then UTF-8 decode; text
        ' that is not valid Base64 throws a FormatException.
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ' Encrypte the username
    Private Function eUserNameXml(ByVal userName As String) As String
        ' Both user-name helpers use the same fixed key, so a name written by eUserNameXml can be
        ' read back through dUserNameXml.
        Return Encrypt(userName, "outp9073")
    End Function
    ' Decrypt the username
    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function
    ''' <summary>
    ''' translation runs right after the designer setup, so the filter labels are filled before Load
    ''' calls showHistory.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'add the Translation function to translate the string
        translation()
    End Sub
    'geticon Images
    Private Function showIcon_Img(ByVal hostName As String) As Image
        ' With no icon file, every lookup falls through to getFavicon, which downloads the icon
        ' and caches it.
        If Not File.Exists(urlIConXml) Then
            Return getFavicon(hostName)
        Else
            Dim root As Uri = New Uri(hostName)
            Dim urlIconNode As XmlDocument = New XmlDocument
            urlIconNode.Load(urlIConXml)
            For Each childNode As XmlElement In urlIconNode.DocumentElement.ChildNodes
                ' Contains is used instead of equality because AddUrlIcon stores the full icon
                ' request URL as the name, so a name ending in domain_url=example.com still
                ' matches the host example.com.
                If childNode.GetAttribute("name").Contains(root.Host) Then
                    ' The image list acts as a cache keyed by host, so the image file on disk is
                    ' read only the first time that host is seen.
                    If Not imgList.Images.ContainsKey(root.Host) Then imgList.Images.Add(root.Host, Image.FromFile(childNode.GetAttribute("path")))
                    Return imgList.Images(root.Host)
                End If
            Next
            Return getFavicon(hostName)
        End If
    End Function
    'geticon Index
    Private Function showIcon_Int(ByVal hostName As String) As Integer
        ' This is the same lookup as showIcon_Img, but it returns the image list index, which the
        ' history ListView items use as their state image.
        If Not File.Exists(urlIConXml) Then
            Return faviconIndex(hostName)
        Else
            Dim root As Uri = New Uri(hostName)
            Dim urlIconNode As XmlDocument = New XmlDocument
            urlIconNode.Load(urlIConXml)
            For Each childNode As XmlElement In urlIconNode.DocumentElement.ChildNodes
                If childNode.GetAttribute("name").Contains(root.Host) Then
                    If Not imgList.Images.ContainsKey(root.Host) Then imgList.Images.Add(root.Host, Image.FromFile(childNode.GetAttribute("path")))
                    Return imgList.Images.IndexOfKey(root.Host)
                End If
            Next
            ' When no stored entry matches the host, faviconIndex downloads the icon and adds it
            ' under the host key.
            Return faviconIndex(hostName)
        End If
    End Function
    'add the icon to the url
    Private Sub AddUrlIcon(ByVal pathImg As String, ByVal hostName As String)
        ' Builds a new item holding the image path, the site name and the encrypted current user,
        ' then either creates the file with an Icons root or adds the item to the existing file.
        Dim xmlDoc As New System.Xml.XmlDocument
        Dim bookMarkCategory As System.Xml.XmlElement = xmlDoc.CreateElement("Icons")
        Dim bookMarkItem As System.Xml.XmlElement = xmlDoc.CreateElement("item")
        If Not File.Exists(urlIConXml) Then
            bookMarkItem.SetAttribute("path", pathImg)
            bookMarkItem.SetAttribute("name", hostName)
            bookMarkItem.SetAttribute("UserName", eUserNameXml(My.MySettings.Default.CurrentUser))
            xmlDoc.AppendChild(bookMarkCategory)
            bookMarkCategory.AppendChild(bookMarkItem)
        Else
            xmlDoc.Load(urlIConXml)
            ' The child list is copied first so that removing nodes does not disturb the loop;
            ' every entry whose name contains hostName is dropped, so each site keeps a single
            ' record.
            For Each childNode As XmlElement In xmlDoc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                If childNode.GetAttribute("name").Contains(hostName) Then
                    xmlDoc.DocumentElement.RemoveChild(childNode)
                End If
            Next
            bookMarkItem.SetAttribute("path", pathImg)
            bookMarkItem.SetAttribute("name", hostName)
            bookMarkItem.SetAttribute("UserName", eUserNameXml(My.MySettings.Default.CurrentUser))
            ' The new entry goes first, so lookups that scan from the top find it before any other
            ' entry.
            xmlDoc.DocumentElement.InsertBefore(bookMarkItem, xmlDoc.DocumentElement.FirstChild)
        End If
        ' Saving happens in both branches, and the whole file is rewritten each time.
        xmlDoc.Save(urlIConXml)
    End Sub
    'get the image from the website
    Private Function GetWebImage(ByVal ImageURL As String, ByVal file As String) As Image
        ' Any text that does not pass IsValidUrl gets the empty placeholder image and no request
        ' is made.
        If Not IsValidUrl(ImageURL) Then
            Return My.Resources.empty
        Else
            Dim trimmedurl As String = Trim(ImageURL)
            Try
                With Net.WebRequest.Create(trimmedurl)
                    ' The request uses the system default proxy with the signed-in user's
                    ' credentials.
                    Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
                    proxy.Credentials = CredentialCache.DefaultCredentials
                    .Proxy = proxy
                    Dim outputImage As Image
                    Dim ms As New MemoryStream
                    Using response As WebResponse = .GetResponse()
                        response.GetResponseStream().CopyTo(ms)
                    End Using
                    ' The response is copied into memory and rewound, because the copy leaves the
                    ' position at the end and the response stream closes when the Using block
                    ' ends.
                    ms.Position = 0
                    outputImage = Image.FromStream(ms)
                    Return outputImage
                End With
            Catch ex As Exception
                ' Any failure in the request or in decoding the image falls back to the Google
                ' favicon service.
                Return getFaviconFromGoogle(ImageURL, file)
            End Try
        End If
    End Function
    'download an image, used for the favicons from Google
    Private Function getImageGoogle(ByVal ImageURL As String) As Image
        If Not IsValidUrl(ImageURL) Then
            Return My.Resources.empty
        Else
            Dim trimmedurl As String = Trim(ImageURL)
            Try
                With Net.WebRequest.Create(trimmedurl)
                    Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
                    proxy.Credentials = CredentialCache.DefaultCredentials
                    .Proxy = proxy
                    Dim outputImage As Image
                    Dim ms As New MemoryStream
                    Using response As WebResponse = .GetResponse()
                        response.GetResponseStream().CopyTo(ms)
                    End Using
                    ms.Position = 0
                    outputImage = Image.FromStream(ms)
                    Return outputImage
                End With
            Catch ex As Exception
                ' Unlike GetWebImage, a failure here ends in the placeholder image, so the Google
                ' path never calls itself again.
                Return My.Resources.empty
            End Try
        End If
    End Function
    Private Function getFaviconFromGoogle(ByVal uri As String, ByVal file As String) As Image
        ' Only the host of the given address is used; favicon passes a favicon.ico URL here, but
        ' its path is ignored.
        Dim url As Uri = New Uri(uri)
        Dim ico As Image = Nothing

        Dim strCustomPath As String
        strCustomPath = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Icons"
        Dim ICONFromInternet As String
        ICONFromInternet = "http://www.google.com/s2/favicons?domain_url=" + url.Host
        ico = getImageGoogle(ICONFromInternet)
        Try
            If Not System.IO.Directory.Exists(strCustomPath) Then
                System.IO.Directory.CreateDirectory(strCustomPath)
            End If
            ' The image is saved and recorded only when no file with this name exists in the icon
            ' folder; otherwise the downloaded image is returned without touching the disk.
            If Not DirSearch(file) Then
                If Not ico Is Nothing Then
                    ico.Save(strCustomPath + "\" + file)
                End If
                AddUrlIcon(strCustomPath + "\" + file, ICONFromInternet)
                Return ico
            End If
        Catch
            ' An error while creating the folder, saving the image or writing the XML still
            ' returns the downloaded image.
            Return ico
        End Try
        Return ico
    End Function
    'directory search for the icon
    Private Function DirSearch(ByVal sWord As String) As Boolean
        Dim strCustomPath As String
        strCustomPath = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Icons"
        Dim d() As String
        Try
            ' The file name itself is the search pattern, so this looks for that exact name; a
            ' missing folder throws and ends in False.
            d = Directory.GetFiles(strCustomPath, sWord.ToLower)
            For Each symbol In d
                If symbol.Contains(sWord.ToLower) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    'favicon of the site, loaded through Google
    Private Function favicon(ByVal uri As String, ByVal file As String) As Image
        ' Turns the page address into a favicon URL for its host and passes it to
        ' getFaviconFromGoogle, which does the download and the first save; once that save
        ' succeeds, DirSearch below finds the file and the image is returned unchanged.
        Dim url As Uri = New Uri(uri)
        Dim ico As Image = Nothing

        Dim strCustomPath As String
        strCustomPath = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Icons"
        Dim ICONFromInternet As String
        ICONFromInternet = "http://" + url.Host + "/favicon.ico"
        ico = getFaviconFromGoogle(ICONFromInternet, file)
        Try
            If Not System.IO.Directory.Exists(strCustomPath) Then
                System.IO.Directory.CreateDirectory(strCustomPath)
            End If
            If Not DirSearch(file) Then
                If Not ico Is Nothing Then 'check if an icon was downloaded successfully, and save it
                    ico.Save(strCustomPath + "\" + file)
                End If
                AddUrlIcon(strCustomPath + "\" + file, ICONFromInternet)
                Return ico
            End If
        Catch
            Return ico
        End Try
        Return ico
    End Function
    Function faviconIndex(ByVal url As String) As Integer
        Dim root As Uri = New Uri(url)
        ' Each host is downloaded only once while the form is open, and later calls return the
        ' cached index; the saved file is named after the host, such as example.com.jpg.
        If Not imgList.Images.ContainsKey(root.Host) Then
            imgList.Images.Add(root.Host, favicon(url, root.Host + ".jpg"))
        End If
        Return imgList.Images.IndexOfKey(root.Host)
    End Function

    ''' <summary>
    ''' Uses the same caching as faviconIndex but returns the image instead of its index.
    ''' </summary>
    Function getFavicon(ByVal key As String) As Image
        Dim root As Uri = New Uri(key)
        If Not (imgList.Images.ContainsKey(root.Host.ToString())) Then
            imgList.Images.Add(root.Host, favicon(key, root.Host + ".jpg"))
        End If
        Return imgList.Images(root.Host)

    End Function
    'test if valid url
    Private Shared Function IsValidUrl(ByVal url As String) As Boolean
        Try
            Dim rexURL As String = "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?"
            If Regex.IsMatch(url, rexURL) Then
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function
    'test if valid IP
    Private Shared Function IsValidIP(ByVal ipAddress As String) As Boolean
        Dim exp As String = "^(25[0-5]|2[0-4]\d|[0-1]?\d?\d)(\.(25[0-5]|2[0-4]\d|[0-1]?\d?\d)){3}$"
        Return Regex.IsMatch(ipAddress, exp)
    End Function
    Private Sub translation()
        ' Each label is first set to its English text, then replaced by the resource lookup that
        ' uses that same text as its key.
        Dim mm As System.Resources.ResourceManager = New System.Resources.ResourceManager("Bellanex.Main", GetType(frmShowHistory).Assembly)
        filerString(0) = "Last time:"
        filerString(1) = "Times:"
        filerString(2) = "2 weeks ago"
        filerString(3) = "Last week"
        filerString(4) = "This week"
        filerString(5) = "Yesterday"
        filerString(6) = "Today"
        filerString(7) = "Less than"
        filerString(8) = "times"
        filerString(0) = mm.GetString("Last time:")
        filerString(1) = mm.GetString("Times:")
        filerString(2) = mm.GetString("2 weeks ago")
        filerString(3) = mm.GetString("Last week")
        filerString(4) = mm.GetString("This week")
        filerString(5) = mm.GetString("Yesterday")
        filerString(6) = mm.GetString("Today")
        filerString(7) = mm.GetString("Less than")
        filerString(8) = mm.GetString("times")
    End Sub
    'show the history on the form
    Private Sub showHistory()
        ' Builds five group forms (today, yesterday, and within 7, 14 and 21 days), fills their
        ' lists from the current user's history entries, then adds the panels of the groups that
        ' have entries to the tab page.
        Try
            Dim doc As New XmlDocument
            Dim currentDate As DateTime = DateTime.Now
            Dim frmTODAY As New frmIntoShowHistory
            frmTODAY.lv1.Items.Clear()
            ' All groups share imgList, so an icon index from showIcon_Int is valid in every list.
            frmTODAY.lv1.StateImageList = imgList
            frmTODAY.lblDate.Text = "Today, " & currentDate.Date.ToLongDateString
            Dim frmYESTERDAY As New frmIntoShowHistory
            frmYESTERDAY.lv1.Items.Clear()
            frmYESTERDAY.lv1.StateImageList = imgList
            frmYESTERDAY.lblDate.Text = "Yesterdary, " & currentDate.AddDays(-1).ToLongDateString
            Dim frmWEEK As New frmIntoShowHistory
            frmWEEK.lv1.Items.Clear()
            frmWEEK.lv1.StateImageList = imgList
            frmWEEK.lblDate.Text = "This Week, " & currentDate.AddDays(-7).ToLongDateString
            Dim frMONTH As New frmIntoShowHistory
            frMONTH.lv1.Items.Clear()
            frMONTH.lv1.StateImageList = imgList
            frMONTH.lblDate.Text = "Last Week, " & currentDate.AddDays(-14).ToLongDateString
            Dim frmAllEarlier As New frmIntoShowHistory
            frmAllEarlier.lv1.Items.Clear()
            frmAllEarlier.lv1.StateImageList = imgList
            frmAllEarlier.lblDate.Text = "This Month, " & currentDate.AddDays(-21).ToLongDateString
            If File.Exists(historyXml) Then
                doc.Load(historyXml)
                Me.Cursor = Cursors.WaitCursor
                ' The entries are copied to a list so that entries can be removed from the
                ' document during the loop.
                For Each element As XmlElement In doc.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                    ' Entries of other users are skipped: each UserName attribute is decrypted and
                    ' compared with the current user.
                    If dUserNameXml(element.GetAttribute("UserName")).Equals(My.MySettings.Default.CurrentUser) Then
                        Dim dt As DateTime
                        ' If lastVisited does not parse, dt stays at DateTime.MinValue, matches no
                        ' branch, and the entry is skipped.
                        Date.TryParse(element.GetAttribute("lastVisited"), dt)
                        ' The branches are tried in order, so each entry goes into at most one
                        ' group; the later tests compare against the current time, not just the
                        ' date.
                        If (dt.Date()).CompareTo(Now.Date()) = 0 Then
                            frmTODAY.lv1.Items.Add(element.GetAttribute("friendlyName"), showIcon_Int(element.GetAttribute("url")))
                            ' Each pass walks all items, but only the item just added still has a
                            ' single subitem, so only it gets this element's URL as a grey second
                            ' column.
                            For Each i As ListViewItem In frmTODAY.lv1.Items
                                If i.SubItems.Count = 1 Then i.SubItems.Add(element.GetAttribute("url"))
                                i.UseItemStyleForSubItems = False
                                i.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmTODAY.pnMajor.Dock = DockStyle.Top
                        ElseIf dt.AddDays(1).ToShortDateString.Equals(Now.ToShortDateString) Then
                            frmYESTERDAY.lv1.Items.Add(element.GetAttribute("friendlyName"), showIcon_Int(element.GetAttribute("url")))
                            For Each i As ListViewItem In frmYESTERDAY.lv1.Items
                                If i.SubItems.Count = 1 Then i.SubItems.Add(element.GetAttribute("url"))
                                i.UseItemStyleForSubItems = False
                                i.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmYESTERDAY.pnMajor.Dock = DockStyle.Top
                        ElseIf dt.AddDays(7).CompareTo(Now()) > 0 Then
                            frmWEEK.lv1.Items.Add(element.GetAttribute("friendlyName"), showIcon_Int(element.GetAttribute("url")))
                            For Each i As ListViewItem In frmWEEK.lv1.Items
                                If i.SubItems.Count = 1 Then i.SubItems.Add(element.GetAttribute("url"))
                                i.UseItemStyleForSubItems = False
                                i.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmWEEK.pnMajor.Dock = DockStyle.Top

                        ElseIf dt.AddDays(14).CompareTo(Now()) > 0 Then
                            frMONTH.lv1.Items.Add(element.GetAttribute("friendlyName"), showIcon_Int(element.GetAttribute("url")))
                            For Each i As ListViewItem In frMONTH.lv1.Items
                                If i.SubItems.Count = 1 Then i.SubItems.Add(element.GetAttribute("url"))
                                i.UseItemStyleForSubItems = False
                                i.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frMONTH.pnMajor.Dock = DockStyle.Top
                        ElseIf dt.AddDays(21).CompareTo(Now()) > 0 Then
                            frmAllEarlier.lv1.Items.Add(element.GetAttribute("friendlyName"), showIcon_Int(element.GetAttribute("url")))
                            For Each i As ListViewItem In frmAllEarlier.lv1.Items
                                If i.SubItems.Count = 1 Then i.SubItems.Add(element.GetAttribute("url"))
                                i.UseItemStyleForSubItems = False
                                i.SubItems.Item(1).ForeColor = Color.FromArgb(224, 224, 224)
                            Next
                            frmAllEarlier.pnMajor.Dock = DockStyle.Top
                        ElseIf dt.AddDays(22).CompareTo(Now()) > 0 Then
                            doc.DocumentElement.RemoveChild(element)
                        End If
                    End If
                Next
                Me.Cursor = Cursors.Default
                ' Panels are added oldest group first, and only when their list has items, so
                ' empty groups never appear.
                If frmAllEarlier.lv1.Items.Count > 0 Then
                    favTabPage.Controls.Add(frmAllEarlier.pnMajor)
                End If
                If frMONTH.lv1.Items.Count > 0 Then
                    favTabPage.Controls.Add(frMONTH.pnMajor)
                End If
                If frmWEEK.lv1.Items.Count > 0 Then
                    favTabPage.Controls.Add(frmWEEK.pnMajor)
                End If
                If frmYESTERDAY.lv1.Items.Count > 0 Then
                    favTabPage.Controls.Add(frmYESTERDAY.pnMajor)
                End If
                If frmTODAY.lv1.Items.Count > 0 Then
                    favTabPage.Controls.Add(frmTODAY.pnMajor)
                End If
            End If
        Catch ex As Exception
            ' Any error in loading, decrypting or fetching icons stops the rest of the build and
            ' is shown in a message box.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The history view is built once, when the form loads.
    ''' </summary>
    Private Sub frmShowHistory_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        showHistory()
    End Sub

End Class
