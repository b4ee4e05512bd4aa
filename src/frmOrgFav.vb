Imports System.Globalization
Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports System.Data
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

Public Class frmOrgFav
    Dim favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\favorits.xml"
    Dim urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
    Dim temporaryFileName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\tempFav.xml"
    ''' <summary>
    ''' One TripleDES provider and one MD5 provider serve every call. Encrypt and Decrypt set Key
    ''' and Mode again before each transform, so the same instance works in both directions and with
    ''' any key.
    ''' </summary>
    Private DES As New TripleDESCryptoServiceProvider
    Private MD5 As New MD5CryptoServiceProvider
    ''' <summary>
    ''' English defaults for the dialog texts. translation replaces t3 to t8 with the resource
    ''' strings for the current UI culture. deleteFolder reuses t3 and t4, so it asks with the same
    ''' wording as bookmark deletion.
    ''' </summary>
    Dim t1 As String = "Name", t2 As String = "Url", t3 As String = "Do you want permanently remove this bookmark?", t4 As String = "Delete bookmark", t5 As String = "Change me!", t6 As String = "Recovery is successfully executed!", t7 As String = "Restore bookmarks from the last program's version installed, sure to continue?", t8 As String = "Replace bookmarks"
    ''' <summary>
    ''' lastLabel holds a folder's name from before the edit, set in tvFav_BeforeLabelEdit, and
    ''' newLabel holds the edited name. renameFolder needs both: it finds the XML folder by the old
    ''' name and writes the new one.
    ''' </summary>
    Dim lastLabel As String = String.Empty, newLabel As String = String.Empty, changeMe As String = String.Empty
    ''' <summary>
    ''' newLabelFav is filled by tvOnlyFav_AfterLabelEdit and read by renameFav. WinForms passes
    ''' Nothing as the label when an edit is cancelled, and renameFav skips the rename in that case.
    ''' </summary>
    Dim lastLabelFav As String = String.Empty, newLabelFav As String = String.Empty
    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat the click as a press on the
    ''' caption bar, so the user can drag a window that has no standard title bar.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = &H2

    <DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, _
    ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    Private Sub MoveForm()
        ' The panel captured the mouse on MouseDown. The capture is released first so that the
        ' caption message can start the system's window-move loop. MoveForm is called from
        ' pnT_MouseDown.
        ReleaseCapture()
        SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

#Region "Cryptography"
    ''' <summary>
    ''' The text is encoded as ASCII, so any non-ASCII character becomes '?' before hashing. The
    ''' 16-byte MD5 digest is used directly as a two-key TripleDES key.
    ''' </summary>
    Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' Input is UTF-8, the mode is ECB with the provider's default padding, and the output is
    ''' Base64. ECB has no IV, so a given name and key always give the same ciphertext string.
    ''' </summary>
    Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Encrypt = Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Reverses Encrypt step by step. Malformed Base64 throws FormatException, and ciphertext made
    ''' with another key usually fails the padding check with CryptographicException. loadFav and
    ''' the other readers do not catch either exception.
    ''' </summary>
    Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Decrypt = Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' Every UserName attribute in favXml goes through this fixed-key pair. Each reader decrypts
    ''' the attribute and compares it with My.Settings.CurrentUser, so several users can share one
    ''' file and each sees only their own folders and bookmarks.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function
    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function
#End Region

#Region "favicon"
    Private Function favicon(ByVal u As String, ByVal file As String) As Image
        ' The Uri is built outside the Try, so an address that is not absolute throws
        ' UriFormatException to the caller. Only the host part goes into the Google s2 favicon
        ' request. Any failure in the request or in readPicture returns My.Resources.empty
        ' instead.
        Dim siteUri As New Uri(u)
        Dim key As String = "http://www.google.com/s2/favicons?domain_url=" & siteUri.Host
        Try
            Return readPicture(WebRequest.Create(key))
        Catch ex As Exception
            Return My.Resources.empty
        End Try
    End Function
    Public Function faviconIndex(ByVal url As String) As Integer
        Dim siteUri As New Uri(url)
        ' imgList is keyed by host name, so each host is fetched at most once for the life of the
        ' form. Two bookmarks on the same host share one image and one index. That index is what
        ' TreeNode image indexes expect.
        If imgList.Images.ContainsKey(siteUri.Host.ToString) = False Then imgList.Images.Add(siteUri.Host.ToString, favicon(url, "link.png"))
        Return imgList.Images.IndexOfKey(siteUri.Host.ToString)
    End Function

    Public Function getFavicon(ByVal key As String) As System.Drawing.Image
        Dim siteUri As New Uri(key)
        ' Uses the same host-keyed cache as faviconIndex, but returns the Image itself rather than
        ' its position.
        If imgList.Images.ContainsKey(siteUri.Host.ToString) = False Then imgList.Images.Add(siteUri.Host.ToString, favicon(key, "link.png"))
        Return imgList.Images.Item(siteUri.Host.ToString)
    End Function
    Private Function showIcon_Int(ByVal hostName As String) As Integer
        ' The parameter gets a full bookmark URL from loadFav. Without the icon cache file, the
        ' method falls straight back to the network lookup.
        If Not File.Exists(urlIConXml) Then Return faviconIndex(hostName)
        Dim siteUri As New Uri(hostName)
        Dim xmlCache As New XmlDocument()
        xmlCache.Load(urlIConXml)
        For Each cacheDomain As XmlElement In xmlCache.DocumentElement.ChildNodes
            ' The match uses Contains, so a cache entry named "a.host.tld" also serves a bookmark
            ' whose host is "host.tld". The first matching entry wins. The XML is reloaded on
            ' every call, but the bitmap is read from disk only when imgList lacks the host.
            If cacheDomain.GetAttribute("name").Contains(siteUri.Host) Then
                If Not imgList.Images.ContainsKey(siteUri.Host) Then imgList.Images.Add(siteUri.Host, Bitmap.FromFile(osPath(cacheDomain.GetAttribute("path"))))
                Return imgList.Images.IndexOfKey(siteUri.Host)
            End If
        Next
        Return faviconIndex(hostName)
    End Function
#End Region

    Private Sub translation()
        Dim rm As System.Resources.ResourceManager
        ' The lookup uses the UI culture set in OrganizeFavorites_Load just before this call, so
        ' the culture must be assigned first. ResourceManager.GetString returns Nothing for a
        ' missing key, which leaves that caption or message empty.
        rm = New System.Resources.ResourceManager("Bellanex.OrgFav", GetType(frmOrgFav).Assembly)
        btnRename.Text = rm.GetString("Rename")
        btnDelete.Text = rm.GetString("Delete")
        btnDeleteFolder.Text = rm.GetString("Delete Folder")
        btnRenameFolder.Text = rm.GetString("Rename Folder")
        btnNewFolder.Text = rm.GetString("New Folder")
        btnCancel.Text = rm.GetString("Cancel")
        lblCurrentFav.Text = rm.GetString("Bookmarks")
        lblFolders.Text = rm.GetString("Folders")

        t3 = rm.GetString("Do you want permanently remove this bookmark?")
        t4 = rm.GetString("Delete bookmark")
        t5 = rm.GetString("Change me!")
        Me.Text = rm.GetString("Manage Bookmarks")
        t6 = rm.GetString("Recovery is successfully executed!")
        t7 = rm.GetString("Restore bookmarks from the last program's version installed, sure to continue?")
        t8 = rm.GetString("Replace bookmarks")

        btnRestore.Text = rm.GetString("Restore")
        btnImportHTML.Text = rm.GetString("Import HTML")
    End Sub

#Region "import HTML"
    ''' <summary>
    ''' The import runs in four steps: read every line of the chosen file, turn the lines into
    ''' tagged entries with parse, write bookmarks with ListToXml, then rebuild both trees from
    ''' disk. The progress-bar values are fixed checkpoints between steps. Cancelling the dialog
    ''' changes nothing.
    ''' </summary>
    Private Sub importHtml()
        Dim ofnHtml As New OpenFileDialog
        Dim orgString, orgLine As List(Of String)
        orgString = New List(Of String)
        ofnHtml.Filter = "Html File(*.html;*.htm)|*.html;*.htm"
        If ofnHtml.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            pb1.Visible = True
            pb1.Value = 10
            Using sr As StreamReader = New StreamReader(ofnHtml.FileName)
                While sr.Peek() >= 0
                    orgString.Add(sr.ReadLine)
                End While
            End Using
            pb1.Value = 35

            orgLine = parse(orgString)
            pb1.Value = 70
            ListToXml(orgLine)
            pb1.Value = 95
            loadFav()
            loadFolder()
            pb1.Value = 0
            pb1.Visible = False
            Me.Cursor = Cursors.Default
        End If

    End Sub
    'HTML tool function
    Private Function spaceChar(ByVal str As String) As String
        ' Returns the run of leading spaces, so the indentation of the source line survives into
        ' the parsed list. For example, "    <DL>" yields four spaces. Counting stops at the first
        ' other character, tabs included.
        Dim charCounter As String = ""
        For i As Integer = 0 To str.Length - 1
            If str.Chars(i) = " " Then
                charCounter = " " & charCounter
            Else
                Exit For
            End If
        Next
        Return charCounter
    End Function
    Private Function h3(ByVal str As String) As String
        ' include the add_date and last_modified information

        Dim addDate As String = Regex.Match(str, "ADD_DATE=""[^""]*""").ToString
        Dim lastModified As String = Regex.Match(str, "LAST_MODIFIED=""[^""]*""").ToString

        ' Both the tag and the closing tag are removed while the leading spaces stay, so "
        ' <DT><H3>Work</H3>" becomes `  NAME="Work"` followed by the ADD_DATE and LAST_MODIFIED
        ' text copied as found. When those attributes are missing, empty strings and spaces are
        ' appended. Unlike aTag, these patterns are case-sensitive.
        str = Regex.Replace(str, "<DT\>\<H3[^\>]*\>\s*", "")
        str = Regex.Replace(str, "</H3\>\s*", "")
        str = spaceChar(str) & "NAME=""" & str.Trim() & """ " & addDate & " " & lastModified
        Return str
    End Function
    Private Function aTag(ByVal str As String) As String
        Dim EMPTY As String = " "

        'convert A information
        'A information
        Dim strA As String = Regex.Replace(str, "\<DT\>\s*\<A[^\>]*\>\s*", "", RegexOptions.IgnoreCase)
        strA = Regex.Replace(strA, "\<\/A\>\s*", "", RegexOptions.IgnoreCase)
        strA = Regex.Replace(strA, """", "\""")
        strA = spaceChar(strA) & "NAME=""" & strA.Trim() & """" & EMPTY

        'url
        Dim url As String = Regex.Match(str, "HREF=""[^""]*""").ToString

        'icon_uri
        Dim icon_uri As String = Regex.Match(str, "ICON_URI=""[^""]*""").ToString

        'icon
        Dim data_icon As String = Regex.Match(str, "ICON=""[^""]*""").ToString

        'shortcurul
        Dim shortcut As String = Regex.Match(str, "SHORTCUTURL=""[^""]*""").ToString

        'LAST_MODIFIED
        Dim last_modified As String = Regex.Match(str, "LAST_MODIFIED=""[^""]*""").ToString

        'ADD_DATE
        Dim add_date As String = Regex.Match(str, "ADD_DATE=""[^""]*""").ToString

        ' Each attribute is appended exactly as matched, including its name and quotes, or as an
        ' empty string when absent. For example, `  <DT><A HREF="u">Home</A>` gives `
        ' NAME="Home"` followed by `HREF="u"` between single-space separators. The attribute
        ' patterns are case-sensitive.
        Return strA & EMPTY & shortcut & EMPTY & url & EMPTY & add_date & EMPTY & last_modified & EMPTY & icon_uri & EMPTY & data_icon & EMPTY
    End Function
    Private Function isDL(ByVal str As String) As Boolean
        ' Both tests look for the upper-case tag anywhere in the line. analyzer uses them to mark
        ' where a folder's contents open and close.
        Return Regex.IsMatch(str, "\<DL\>")
    End Function
    Private Function isBDL(ByVal str As String) As Boolean
        Return Regex.IsMatch(str, "\<\/DL\>")
    End Function
    Private Function analyzer(ByVal lineContent As String) As String
        ' Tests run in order and the first match wins. A line that fits no case returns an empty
        ' string, which parse drops. "<DL>" and "</DL>" keep their indentation as "<NODE>" and
        ' "</NODE>", while "<HR>" comes back without it.
        If isDL(lineContent) Then
            'folder start 
            Return spaceChar(lineContent) & "<NODE>"
        ElseIf isBDL(lineContent) Then
            'folder end
            Return spaceChar(lineContent) & "</NODE>"
        ElseIf Regex.IsMatch(lineContent, "\<DT\>\<H3") Then
            'folder name
            Return h3(lineContent)
        ElseIf Regex.IsMatch(lineContent, "\<DT\>\<A") Then
            'url
            Return aTag(lineContent)
        ElseIf Regex.IsMatch(lineContent, "\<HR\>") Then
            Return "<HR>"
        End If
        Return ""
    End Function
    Private Function parse(ByVal InputList As List(Of String)) As List(Of String)
        'initialize a var which be used to store its original string and its escape characters position
        Dim outList As New List(Of String)
        Dim tempStr As String = ""

        Dim orgContent As String = ""

        Try
            ' Produces one entry per meaningful line, in source order, so that ListToXml can look
            ' back at the previous entry.
            For i As Integer = 0 To InputList.Count - 1

                'deal with the title which is multi lines
                If Regex.IsMatch(InputList(i), "\<DD\>") Then
                    'remove the description tag, such as <dd>
                    orgContent = Regex.Replace(InputList(i), "\s*\<DD\>\s*", "").Trim
                    ' A <DD> description can span several lines. Following lines are joined until
                    ' one contains any tag. i is the For variable, so the lines consumed here are
                    ' skipped by the outer loop.
                    While i < InputList.Count
                        i += 1
                        If Regex.IsMatch(InputList(i), "\<[^\>]*>") Then
                            Exit While
                        Else
                            orgContent = orgContent & " " & vbCrLf & InputList(i)
                        End If
                    End While
                    ' The description belongs to the entry written just before it, so that entry
                    ' is replaced by itself plus DESC="…". The tag line that ended the description
                    ' is then analysed in this same pass.
                    tempStr = outList.Item(outList.Count - 1)
                    outList.RemoveAt(outList.Count - 1)
                    outList.Add(tempStr & " DESC=""" & orgContent & """")
                    orgContent = ""
                End If

                tempStr = analyzer(InputList(i))

                If (tempStr <> "") Then
                    outList.Add(tempStr)
                End If

            Next
        Catch ex As Exception
            ' Any exception stops the loop, and whatever was collected so far is still returned
            ' and imported.
            MessageBox.Show(ex.Message, ex.Source)
        End Try
        Return outList

    End Function
    Public Shared Function IsValidUrl(ByVal url As String) As Boolean
        Try
            Return Regex.IsMatch(url, "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
        Catch
            Return False
        End Try
    End Function

    Private Sub ListToXml(ByVal list As List(Of String))
        Dim folderName As String = "", url As String = ""
        Try
            Dim doc As New XmlDocument
            If File.Exists(favXml) Then
                ' All imported bookmarks go into one folder named "HTML" owned by the current
                ' user. The source folder hierarchy is not kept.
                doc.Load(favXml)
                ' A later import fills the user's "HTML" folder again instead of adding another.
                If Not doc.DocumentElement.ChildNodes.Cast(Of XmlElement).Any(Function(f) f.GetAttribute("folderName").Equals("HTML") AndAlso dUserNameXml(f.GetAttribute("UserName")).Equals(My.Settings.CurrentUser)) Then
                    Dim newFold As XmlElement = doc.CreateElement("Folder")
                    newFold.SetAttribute("folderName", "HTML")
                    newFold.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                    ' The new folder goes after the root's first child, so it becomes the second
                    ' entry. It is saved at once so that it exists before any items are added.
                    doc.DocumentElement.InsertAfter(newFold, doc.DocumentElement.FirstChild)
                    doc.Save(favXml)
                End If
            End If
            ' Starts at 1 because a <NODE> entry reads its folder name from the entry before it.
            For i As Integer = 1 To list.Count - 1
                If Not Regex.IsMatch(list(i), "\<HR\>") Then 'escape <hr>
                    If Regex.IsMatch(list(i), "\<NODE\>") Then
                        ' Every "NAME", quote and "=" is removed from the match, so `NAME="Work"`
                        ' becomes "Work". The url is cleaned the same way.
                        folderName = Regex.Match(list(i - 1).Trim, "NAME=""[^""]*""").ToString
                        folderName = Regex.Replace(folderName, "NAME|""|=", "")
                        url = Regex.Match(list(i).Trim, "HREF=""[^""]*""").ToString
                        url = Regex.Replace(url, "HREF|""|=", "")
                        For Each folderFav As XmlElement In doc.DocumentElement.ChildNodes
                            If folderFav.GetAttribute("folderName").Equals("HTML") AndAlso dUserNameXml(folderFav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso Not url.Equals(String.Empty) AndAlso IsValidUrl(url) Then
                                Dim newFav As XmlElement = doc.CreateElement("item")
                                newFav.SetAttribute("name", folderName)
                                newFav.SetAttribute("url", url)
                                newFav.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                                folderFav.InsertAfter(newFav, folderFav.LastChild)
                                ' The file is saved after each insertion, so bookmarks written
                                ' before a failure stay on disk even though the Catch ends the
                                ' import.
                                doc.Save(favXml)
                            End If
                        Next
                    ElseIf list(i).Trim = "</NODE>" Then
                        If i + 1 <> list.Count Then Continue For
                    Else
                        ' A bookmark entry is imported only when the next entry does not open a
                        ' node. Its title and HREF both come from the same line.
                        If Not Regex.IsMatch(list(i + 1), "\<NODE\>") Then
                            folderName = Regex.Match(list(i), "NAME=""[^""]*""").ToString
                            folderName = Regex.Replace(folderName, "NAME|""|=", "")
                            url = Regex.Match(list(i).Trim, "HREF=""[^""]*""").ToString
                            url = Regex.Replace(url, "HREF|""|=", "")
                            For Each folderFav As XmlElement In doc.DocumentElement.ChildNodes
                                If folderFav.GetAttribute("folderName").Equals("HTML") AndAlso dUserNameXml(folderFav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso Not url.Equals(String.Empty) AndAlso IsValidUrl(url) Then
                                    Dim newFav As XmlElement = doc.CreateElement("item")
                                    newFav.SetAttribute("name", folderName)
                                    newFav.SetAttribute("url", url)
                                    newFav.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
                                    folderFav.InsertAfter(newFav, folderFav.LastChild)
                                    doc.Save(favXml)
                                End If
                            Next
                        End If
                    End If
                    ' Lets the form repaint and keeps the progress bar alive during a long import.
                    ' Other queued UI events can also run at this point.
                    Application.DoEvents()
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub
#End Region

#Region "Form load, unload"
    Private Sub frmOrgFav_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, which has the same effect as the Cancel and Close buttons.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub OrganizeFavorites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The culture must be set before translation runs, or resources load for the previous
        ' culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        loadFav()
        loadFolder()
        paintButtons()
        ' These buttons start disabled because they act on a tree selection. They come after
        ' loadFav, so they override any selection handling triggered while the trees were filled.
        ' The AfterSelect handlers enable the buttons again.
        btnDeleteFolder.Enabled = False
        btnRenameFolder.Enabled = False
        btnDelete.Enabled = False
        btnRename.Enabled = False
        pb1.Visible = False
    End Sub
    Private Sub button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub frmOrgFav_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            Me.Dispose()
            collectMe(Me)
        End If
    End Sub
#End Region

#Region "Manage favorite"
    ''' <summary>
    ''' Rebuilds tvOnlyFav from disk. A named folder becomes a node with image 1 and its bookmarks
    ''' become its children. Bookmarks in the folder with an empty folderName appear at the top
    ''' level. Each bookmark's url is stored in ToolTipText, and the rest of the form relies on it:
    ''' an empty tooltip means a folder, and name plus url finds the XML element.
    ''' </summary>
    Private Sub loadFav()
        Dim xmlFav As New XmlDocument
        If File.Exists(favXml) Then
            xmlFav.Load(favXml)
            tvOnlyFav.Nodes.Clear()
            For Each favFold As XmlElement In xmlFav.DocumentElement.ChildNodes
                If Not favFold.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(favFold.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim treeFav As New TreeNode(favFold.GetAttribute("folderName"), 1, 1)
                    tvOnlyFav.Nodes.Add(treeFav)
                    For Each fav As XmlElement In favFold.ChildNodes
                        If dUserNameXml(fav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            ' showIcon_Int is called twice per node, for the normal and the
                            ' selected image. The second call finds the host already in imgList,
                            ' so only the cache XML is read again.
                            Dim treeNodeFav As New TreeNode((fav.GetAttribute("name")), showIcon_Int(fav.GetAttribute("url")), showIcon_Int(fav.GetAttribute("url")))
                            treeNodeFav.ToolTipText = fav.GetAttribute("url")
                            treeFav.Nodes.Add(treeNodeFav)
                        End If
                    Next
                ElseIf favFold.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(favFold.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    For Each fav As XmlElement In favFold.ChildNodes
                        If dUserNameXml(fav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            Dim treeNodeFav As New TreeNode((fav.GetAttribute("name")), showIcon_Int(fav.GetAttribute("url")), showIcon_Int(fav.GetAttribute("url")))
                            treeNodeFav.ToolTipText = fav.GetAttribute("url")
                            tvOnlyFav.Nodes.Add(treeNodeFav)
                        End If
                    Next
                End If
            Next
            tvOnlyFav.ExpandAll()
            ' Selecting the first node gives Rename and Delete a target right after a reload.
            If tvOnlyFav.Nodes.Count > 0 Then
                tvOnlyFav.SelectedNode = tvOnlyFav.Nodes(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills tvFav with the current user's named folders only. The top-level folder with an empty
    ''' name has no node here, so it cannot be renamed or deleted from this tree.
    ''' </summary>
    Private Sub loadFolder()
        Dim xmlFav As New XmlDocument
        If File.Exists(favXml) Then
            xmlFav.Load(favXml)
            tvFav.Nodes.Clear()
            For Each favFold As XmlElement In xmlFav.DocumentElement.ChildNodes
                If Not favFold.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(favFold.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim treeFav As New TreeNode(favFold.GetAttribute("folderName"), 1, 1)
                    tvFav.Nodes.Add(treeFav)
                End If
            Next
        End If
    End Sub
#Region "Rename favorite respect a Folder"
    Private Sub renameFav()
        ' Only runs when newLabelFav is not Nothing, so a cancelled edit leaves the file
        ' untouched.
        If newLabelFav IsNot Nothing Then
            Try
                Dim tn As TreeNode = tvOnlyFav.SelectedNode
                Dim updateFav As New XmlDocument
                If File.Exists(favXml) Then
                    updateFav.Load(favXml)
                    For Each favFold As XmlElement In updateFav.DocumentElement.ChildNodes
                        ' The folder test holds for every folder, so all folders are searched.
                        ' Exit For ends only the inner loop, so a bookmark with the same name, url
                        ' and owner in another folder is renamed as well.
                        If Not favFold.GetAttribute("folderName").Equals(String.Empty) OrElse favFold.GetAttribute("folderName").Equals(String.Empty) Then
                            For Each fav As XmlElement In favFold.ChildNodes
                                ' This runs inside AfterLabelEdit, before the tree commits the
                                ' edit, so tn.Text is still the old title that is stored in the
                                ' XML.
                                If fav.GetAttribute("name").Equals(tn.Text) AndAlso fav.GetAttribute("url").Equals(tn.ToolTipText) AndAlso dUserNameXml(fav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                    fav.SetAttribute("name", newLabelFav)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
                ' The whole document is written back, and then the tree is rebuilt from the saved
                ' file.
                updateFav.Save(favXml)
                Bellanex.frmMain.showFavorites()
                Bellanex.frmMain.showFavOnLinkBar()
                loadFav()
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source)
            End Try
        End If
    End Sub
#End Region
#Region "Delete favorite"
    Private Sub deleteFav()
        Dim favDelXml As New XmlDocument
        If MessageBox.Show(t3, t4, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            favDelXml.Load(favXml)
            Dim tn As TreeNode = tvOnlyFav.SelectedNode
            For Each favFold As XmlElement In favDelXml.DocumentElement.ChildNodes
                If Not favFold.GetAttribute("folderName").Equals(String.Empty) OrElse favFold.GetAttribute("folderName").Equals(String.Empty) Then
                    For Each fav As XmlElement In favFold.ChildNodes
                        ' A bookmark is found by title, url and owner, the same way renameFav
                        ' finds it.
                        If fav.GetAttribute("name").Equals(tn.Text) AndAlso fav.GetAttribute("url").Equals(tn.ToolTipText) AndAlso dUserNameXml(fav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            favFold.RemoveChild(fav)
                            tvFav.Nodes.Remove(tn)
                            ' RemoveChild changes the ChildNodes list that is being enumerated, so
                            ' the inner loop stops right after the removal.
                            Exit For
                        End If
                    Next
                End If
            Next
            favDelXml.Save(favXml)
        End If
        ' The refresh and reload run even when the user answers No.
        Bellanex.frmMain.showFavorites()
        Bellanex.frmMain.showFavOnLinkBar()
        loadFav()
    End Sub
#End Region

    Private Sub tvOnlyFav_AfterLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles tvOnlyFav.AfterLabelEdit
        Try
            newLabelFav = e.Label
            renameFav()
            ' Label editing is switched off again, so only the Rename button can start the next
            ' edit.
            tvOnlyFav.LabelEdit = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        deleteFav()
    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        ' BeginEdit throws unless LabelEdit is True, so it is enabled just before the call.
        tvOnlyFav.LabelEdit = True
        tvOnlyFav.SelectedNode.BeginEdit()
    End Sub

    Private Sub tvOnlyFav_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvOnlyFav.AfterSelect
        btnDelete.Enabled = True
        btnRename.Enabled = True
    End Sub

#Region "Move favorite to a Folder"
    ' tvOnlyFav takes drops: a bookmark dragged onto a folder, onto a bookmark of a folder or onto
    ' no node moves into that folder or to the top level.
    Private Sub tvOnlyFav_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles tvOnlyFav.ItemDrag
        ' Only nodes with a url in ToolTipText, that is bookmarks, can be dragged. Folder nodes
        ' have an empty tooltip.
        If Not CType(e.Item, TreeNode).ToolTipText.Equals(String.Empty) Then tvOnlyFav.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub tvOnlyFav_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvOnlyFav.DragOver
        ' A move is offered over any point. Where the drop lands is worked out only in DragDrop.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub tvOnlyFav_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvOnlyFav.DragDrop
        Dim tn As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)
        Dim target As TreeNode = tvOnlyFav.GetNodeAt(tvOnlyFav.PointToClient(New Point(e.X, e.Y)))
        Dim folderName As String = String.Empty
        ' The destination folder name depends on the drop point. A folder node gives its own text,
        ' a bookmark inside a folder gives its parent's text, and a top-level bookmark or empty
        ' space gives "", which is the top-level folder. For example, dropping on a bookmark under
        ' "Work" moves the dragged item into "Work".
        If target IsNot Nothing Then folderName = If(target.ToolTipText.Equals(String.Empty), target.Text, If(target.Parent Is Nothing, String.Empty, target.Parent.Text))
        Dim moveFav As New XmlDocument
        moveFav.Load(favXml)
        Dim fav As XmlElement = Nothing, folder As XmlElement = Nothing
        For Each favFold As XmlElement In moveFav.DocumentElement.ChildNodes
            If dUserNameXml(favFold.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                ' The loop keeps overwriting its matches, so when names repeat, the last matching
                ' folder and bookmark are used.
                If favFold.GetAttribute("folderName").Equals(folderName) Then folder = favFold
                For Each f As XmlElement In favFold.ChildNodes
                    If f.GetAttribute("name").Equals(tn.Text) AndAlso f.GetAttribute("url").Equals(tn.ToolTipText) AndAlso dUserNameXml(f.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then fav = f
                Next
            End If
        Next
        ' If the folder or the bookmark cannot be found for this user, the drop does nothing.
        If fav Is Nothing OrElse folder Is Nothing Then Return
        ' AppendChild on a node that already has a parent detaches it first, so this moves the
        ' element instead of copying it.
        folder.AppendChild(fav)
        moveFav.Save(favXml)
        Bellanex.frmMain.showFavorites()
        Bellanex.frmMain.showFavOnLinkBar()
        loadFav()
    End Sub
#End Region

#End Region

#Region "Manage Folder"
    Private Function parentTreenode() As Boolean
        Dim checkParent As New XmlDocument
        If File.Exists(favXml) Then
            checkParent.Load(favXml)
            tvFav.Nodes.Clear()
            For Each favFold As XmlElement In checkParent.DocumentElement.ChildNodes
                If Not favFold.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(favFold.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso favFold.GetAttribute("folderName").Equals(tvOnlyFav.SelectedNode.Parent.Text) Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function
    Private Sub btnDeleteFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteFolder.Click
        deleteFolder()
    End Sub
#Region "rename Folder"
    Private Sub renameFolder()
        If newLabel IsNot Nothing Then
            Try
                ' The selected folder node has to be found among the root nodes first. The file is
                ' then changed once for that node.
                For Each tv As TreeNode In tvFav.Nodes
                    If tv.IsSelected Then
                        Dim updateFolder As New XmlDocument
                        If File.Exists(favXml) Then
                            updateFolder.Load(favXml)
                            For Each favFold As XmlElement In updateFolder.DocumentElement.ChildNodes
                                ' Folders are matched by their old name and owner. Every folder of
                                ' this user with that name gets the new name, and the bookmarks
                                ' inside move with it unchanged.
                                If favFold.GetAttribute("folderName").Equals(lastLabel) AndAlso dUserNameXml(favFold.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                                    favFold.SetAttribute("folderName", newLabel)
                                End If
                            Next
                            updateFolder.Save(favXml)
                            Bellanex.frmMain.showFavorites()
                            Bellanex.frmMain.showFavOnLinkBar()
                            loadFav()
                        End If
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source)
            End Try
        End If
    End Sub
#End Region
#Region "delete Folder"
    Private Sub deleteFolder()
        Dim delFolder As XmlDocument
        ' The same confirmation texts as for a bookmark are shown. Removing the Folder element
        ' also removes every bookmark it contains.
        If MessageBox.Show(t3, t4, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            delFolder = New XmlDocument
            delFolder.Load(favXml)
            For Each favFold As XmlElement In delFolder.DocumentElement.ChildNodes
                If favFold.GetAttribute("folderName").Equals(tvFav.SelectedNode.Text) AndAlso dUserNameXml(favFold.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    delFolder.DocumentElement.RemoveChild(favFold)
                    tvFav.Nodes.Remove(tvFav.SelectedNode)
                End If
            Next
            delFolder.Save(favXml)
        End If
        ' As in deleteFav, the refresh runs whether or not anything was deleted.
        Bellanex.frmMain.showFavorites()
        Bellanex.frmMain.showFavOnLinkBar()
        loadFav()
    End Sub
#End Region

    Private Sub tvFav_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvFav.AfterLabelEdit
        ' e.Label is Nothing when the user cancels, and renameFolder then does nothing.
        newLabel = e.Label
        renameFolder()
    End Sub
#End Region
    Private Sub tvFav_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvFav.BeforeLabelEdit
        ' The name is captured before editing starts, because AfterLabelEdit only provides the new
        ' text.
        lastLabel = tvFav.SelectedNode.Text
    End Sub

    Private Sub tvFav_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFav.AfterSelect
        btnDeleteFolder.Enabled = True
        btnRenameFolder.Enabled = True
    End Sub
#Region "new folder"
    Private Sub newFolder(ByVal folderName As String)
        ' Nothing is created when favXml does not exist. The new folder is placed after the root's
        ' first child, and only tvFav is reloaded, since an empty folder has no bookmarks to show.
        Dim createEmptyFolder As New XmlDocument
        If File.Exists(favXml) Then
            createEmptyFolder.Load(favXml)
            Dim newFold As XmlElement = createEmptyFolder.CreateElement("Folder")
            newFold.SetAttribute("folderName", folderName)
            newFold.SetAttribute("UserName", eUserNameXml(My.Settings.CurrentUser))
            createEmptyFolder.DocumentElement.InsertAfter(newFold, createEmptyFolder.DocumentElement.FirstChild)
            createEmptyFolder.Save(favXml)
            loadFolder()
        End If
    End Sub
#End Region
    Private Sub btnNewFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewFolder.Click
        ' Each click adds another folder with the same default name t5, so the user is expected to
        ' rename it.
        newFolder(t5)
    End Sub

    Private Sub btnRenameFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameFolder.Click
        tvFav.SelectedNode.BeginEdit()
    End Sub

    Private Sub tvOnlyFav_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tvOnlyFav.MouseDown
        ' Clicks = 2 detects a double-click. The first click has already selected the node, whose
        ' ToolTipText holds the url. A folder's tooltip is empty.
        If e.Clicks = 2 AndAlso tvOnlyFav.SelectedNode IsNot Nothing AndAlso tvOnlyFav.SelectedNode.IsSelected Then
            ' My.Settings.SelectedTabControl decides whether the centre browser or the side
            ' browser opens the bookmark.
            If My.Settings.SelectedTabControl = "Center" Then
                Bellanex.frmMain.getCurrentBrowser.Navigate(tvOnlyFav.SelectedNode.ToolTipText)
            Else
                Bellanex.frmMain.getCurrentBrowserSide.Navigate(tvOnlyFav.SelectedNode.ToolTipText)
            End If
        End If
    End Sub

#Region "Restore bookmarks"
    Friend Function dirSearch(ByVal dir As String) As Boolean
        ' This local path is the live favorites file, so each match found below overwrites the
        ' current bookmarks.
        Dim temporaryFileName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\favorits.xml"
        Try
            For Each d As String In Directory.GetDirectories(dir)
                'check if Directory is older than the current version
                Dim varDirCont As String = Path.GetFileName(d)
                ' Folder names are compared as whole numbers after removing the dots. For example,
                ' "1.2.3" gives 123 and product "1.3.0" gives 130, so that folder counts as older.
                ' A name that is not numeric makes CInt throw, which ends the scan and returns
                ' False.
                If CInt(varDirCont.Replace(".", "")) < CInt(Application.ProductVersion.Replace(".", "")) Then
                    For Each f As String In Directory.GetFiles(d, "favorits.xml", SearchOption.AllDirectories)
                        If f.Contains("favorits.xml") Then
                            If File.Exists(temporaryFileName) Then
                                File.Delete(temporaryFileName)
                            End If
                            ' Every older favorits.xml is copied onto the same target, so the last
                            ' file enumerated is the one that remains.
                            File.Copy(f, temporaryFileName)
                        End If
                    Next
                End If
            Next
        Catch
            Return False
        End Try
        Return True
    End Function
#End Region

    Private Sub btnImportHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportHTML.Click
        importHtml()
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        ' SpecialDirectories.CurrentUserApplicationData ends in a version folder, so its parent
        ' holds one sibling folder per installed version, and dirSearch scans those.
        Dim varDir As String = Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).FullName
        ' The box offers only Yes and No, so "not No" means the user confirmed.
        If MessageBox.Show(t7, t8, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            ' The trees are reloaded only when the scan finished without an exception.
            If dirSearch(varDir) Then
                loadFav()
                loadFolder()
            End If
        End If
    End Sub
#Region "Layout buttons"

    Private Sub pnT_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnT.Paint
        Dim rect As Rectangle = e.ClipRectangle
        Dim clrB As New Drawing2D.ColorBlend
        Dim gpath As New Drawing2D.GraphicsPath
        ' The gradient runs at 90 degrees, from the theme colour at the top to white at 20% of the
        ' height, then white to the bottom.
        clrB.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        clrB.Positions = New Single() {0.0F, 0.2F, 1.0F}
        Dim myB As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        myB.InterpolationColors = clrB
        e.Graphics.FillRectangle(myB, rect)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
    End Sub
    Private Sub pnB_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Dim rect As Rectangle = e.ClipRectangle
        Dim clrB As New Drawing2D.ColorBlend
        Dim gpath As New Drawing2D.GraphicsPath
        ' The bottom panel mirrors the top one: white down to 80% of the height, then fading into
        ' the theme colour at the bottom edge.
        clrB.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        clrB.Positions = New Single() {0.0F, 0.8F, 1.0F}
        Dim myB As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        myB.InterpolationColors = clrB
        e.Graphics.FillRectangle(myB, rect)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
    End Sub
    Private Function getNumberColor(ByVal i As Integer) As Color
        ' My.Settings.numberColor values 0 to 3 select a light theme colour. Any other value falls
        ' out of the Select and returns the default Color, which is Color.Empty.
        Select Case i
            Case 0
                Return Color.FromArgb(224, 224, 224) 'LightGray
            Case 1
                Return Color.FromArgb(255, 224, 192) 'LightOrange
            Case 2
                Return Color.FromArgb(192, 255, 192) 'LightGreen
            Case 3
                Return Color.FromArgb(192, 224, 255) 'LightBlue
        End Select
    End Function
    Private Sub paintButtons()
        ' Hover handlers are attached once from Load. A second call would add duplicate handlers
        ' to the same buttons.
        paintB(btnClose)
        paintB(btnCancel)
        paintB(btnRename)
        paintB(btnRestore)
        paintB(btnImportHTML)
        paintB(btnRenameFolder)
        paintB(btnNewFolder)
        paintB(btnDelete)
        paintB(btnDeleteFolder)
    End Sub
    Private Sub paintB(ByVal b As Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub
    Private Sub bMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim bt As Button = CType(sender, Button)
        ' The hover colour follows the same numberColor setting as the panel gradients.
        bt.BackColor = getNumberColor(My.Settings.numberColor)
    End Sub

    Private Sub bMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim bt As Button = CType(sender, Button)
        ' Leaving the button returns it to a transparent background.
        bt.BackColor = Color.Transparent
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub pnT_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnT.MouseDown
        ' The top panel acts as the form's title bar, so pressing on it drags the window.
        MoveForm()
    End Sub
#End Region
End Class
