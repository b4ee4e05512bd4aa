Imports System.Xml
Imports System.Net
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports Gecko

''' <summary>
''' Form with three preview panels: most-visited history, history visited today, and bookmarks. Each
''' panel fills a ListView with URLs and host icons from XML files, keeps only entries whose
''' decrypted UserName equals My.Settings.CurrentUser, and points an embedded Gecko browser at one
''' of those URLs.
''' </summary>
Public Class frmShowGallery
    ''' <summary>
    ''' Every path sits under the per-user application data folder, so each Windows account has its
    ''' own history, bookmarks, host-to-icon map and gallery folder.
    ''' </summary>
    Dim urlPicXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlPic.xml"
    Dim historyXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\history.xml"
    Dim favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\favorits.xml"
    Dim pathToSave As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Gallery"
    Dim urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\urlIcon.xml"
    ''' <summary>
    ''' Encrypt and Decrypt both set Key and Mode on this one TripleDES instance before building a
    ''' transform, so its state always reflects the most recent call.
    ''' </summary>
    Dim DES As New TripleDESCryptoServiceProvider
    Dim MD5 As New MD5CryptoServiceProvider
    ''' <summary>
    ''' Index of the next URL to preview in each list. The webUrl* method that owns it moves it
    ''' forward by one after each navigation.
    ''' </summary>
    Dim plusFav As Integer = 0
    Dim plusHis As Integer = 0
    Dim plusHisL As Integer = 0
    ''' <summary>
    ''' URLs gathered by webUrlMost, webUrlLast and webUrlFav. These lists are never cleared, so
    ''' each further call appends to them and the preview indexes keep moving through the longer
    ''' list.
    ''' </summary>
    Dim listHistLast As New List(Of String)
    Dim listHistMost As New List(Of String)
    Dim listFav As New List(Of String)

    ''' <summary>
    ''' English defaults that translation() replaces. In this form, t6 and t7 feed the delete
    ''' confirmation, and t7, t8 and t11 feed the button tooltips.
    ''' </summary>
    Dim t1 As String = "View as List"
    Dim t2 As String = "View as Website"
    Dim t3 As String = "Most visited"
    Dim t4 As String = "Last visited"
    Dim t5 As String = "Bookmarks"
    Dim t6 As String = "Sure you want to delete this bookmark?"
    Dim t7 As String = "Delete"
    Dim t8 As String = "Next website"
    Dim t9 As String = "Hide me"
    Dim t10 As String = "Show me"
    Dim t11 As String = "Open in bigger window"

    Dim wbAdded As WebBrowser
    Dim newWb As GeckoWebBrowser

#Region "Move Window"
    Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2
    ''' <summary>
    ''' Releasing mouse capture and then sending a non-client button-down with HTCAPTION makes
    ''' Windows treat the press as a press on the title bar, which starts its own drag-move loop.
    ''' Without the release, the control that holds capture would keep the mouse and the drag would
    ''' not start.
    ''' </summary>
    Private Sub MoveForm()
        Call ReleaseCapture()
        Call SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
#End Region
#Region "Encrypting"
    Private Const DISABLE_SOUNDS As Integer = 21
    Private Const SET_FEATURE_ON_PROCESS As Integer = &H2

    <System.Runtime.InteropServices.DllImport("urlmon.dll")> _
    Public Shared Function CoInternetSetFeatureEnabled(ByVal FeatureEntry As Integer, _
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U4)> _
    ByVal dwFlags As Integer, ByVal fEnable As Boolean) As Integer
    End Function
    ''' <summary>
    ''' Returns the 16-byte MD5 digest of the ASCII bytes of value. Characters outside ASCII become
    ''' '?' before hashing. Sixteen bytes is a valid TripleDES key length.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function
    ''' <summary>
    ''' Encrypts the UTF-8 bytes of StringImput with a key derived from Keys and returns Base64
    ''' text. ECB uses no IV, so Decrypt needs only the same Keys string to reverse it.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        'convert data to encrypt into byte array
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        'perform encryption of data that is stored in Byte array buffer
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))

    End Function
    ''' <summary>
    ''' Reverses Encrypt: Base64 to bytes, then decrypts and reads UTF-8. Text that is not Base64
    ''' raises FormatException, and a wrong key or bad padding raises CryptographicException. No
    ''' caller in this form catches these, so one bad UserName attribute ends the whole load or
    ''' delete loop.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        'convert data to Decrypt into byte array
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        'perform decryption of data that is stored in Byte array buffer
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ''' <summary>
    ''' User names are stored encrypted in the XML files with a fixed key. Every filter in this form
    ''' decrypts the attribute through dUserNameXml and compares the result with
    ''' My.Settings.CurrentUser.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function
    Private Function dUserNameXml(ByVal userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function
#End Region

#Region "Functions"
    Private Function favicon(ByVal u As String, ByVal file As String) As Image
        Dim uri = New Uri(u)
        Dim img As Image
        Dim iconPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Icons"
        Dim url As String = "http://" + uri.Host + "/favicon.ico"
        Try
            img = readPicture(WebRequest.Create(url))
        Catch ex As Exception
            img = My.Resources.empty
        End Try
        Return img
    End Function
    Public Function faviconIndex(ByVal url As String) As Integer
        Dim uri = New Uri(url)
        If Not imgList.Images.ContainsKey(uri.Host) Then
            imgList.Images.Add(uri.Host, favicon(url, uri.Host + ".jpg"))
        End If
        Return imgList.Images.IndexOfKey(uri.Host)
    End Function
    ''' <summary>
    ''' Uses the same host-keyed cache as faviconIndex but returns the Image itself instead of its
    ''' index.
    ''' </summary>
    Public Function getFavicon(ByVal key As String) As Image
        Dim uri = New Uri(key)
        If Not imgList.Images.ContainsKey(uri.Host.ToString) Then
            imgList.Images.Add(uri.Host, favicon(key, uri.Host + ".jpg"))
        End If
        Return imgList.Images.Item(uri.Host)
    End Function
    Private Function showIcon_Int(ByVal hostName As String) As Integer
        If Not IO.File.Exists(urlIConXml) Then
            Return faviconIndex(hostName)
        Else
            Dim uri = New Uri(hostName)
            Dim doc As New XmlDocument
            doc.Load(urlIConXml)
            For Each noduri As XmlElement In doc.DocumentElement.ChildNodes
                If noduri.GetAttribute("name").Contains(uri.Host) Then
                    ' The cache check runs before adding, so a host already loaded by any path is
                    ' not read from disk again.
                    If Not imgList.Images.ContainsKey(uri.Host) Then imgList.Images.Add(uri.Host, Image.FromFile(osPath(noduri.GetAttribute("path"))))
                    Return imgList.Images.IndexOfKey(uri.Host)
                End If
            Next
            Return faviconIndex(hostName)
        End If
    End Function
    ''' <summary>
    ''' Fills lv4 from history.xml with the current user's entries whose times value is from 0 to
    ''' 500, then navigates the first preview browser. A missing or non-numeric times value parses
    ''' to 0 and is therefore included. If history.xml does not exist, neither the list nor the
    ''' browser changes.
    ''' </summary>
    Private Sub webUrlMost()
        Dim docHist As New XmlDocument
        If IO.File.Exists(historyXml) Then
            docHist.Load(historyXml)
            lv4.Items.Clear()
            For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim odHists As Integer
                    Integer.TryParse(nodhist.GetAttribute("times"), odHists)
                    If odHists <= 500 And odHists >= 0 Then
                        listHistMost.Add(nodhist.GetAttribute("url"))
                        lv4.Items.Add(nodhist.GetAttribute("url"), showIcon_Int(nodhist.GetAttribute("url")))
                        ' Caps the list at 24 entries. Later matching nodes are not read.
                        If lv4.Items.Count = 24 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            ' With no matching entry, the Google home page is added and shown, so the preview
            ' always has a page once the file exists.
            If listHistMost.Count = 0 Then
                listHistMost.Add("https://www.google.com")
                getCurrentBrowser4.Navigate(listHistMost.Item(0))
            ElseIf listHistMost.Count >= 0 Then
                ' Shows the entry at plusHis and then advances it. For example, the first call
                ' shows item 0 and leaves plusHis at 1, so a second call shows item 1 of the now
                ' longer list.
                getCurrentBrowser4.Navigate(listHistMost.Item(plusHis))
                plusHis += 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills lv5 with the current user's entries whose lastVisited date, ignoring the time, equals
    ''' today. An unparseable date becomes Date.MinValue and never matches. The preview follows the
    ''' same fallback and advance rules as webUrlMost.
    ''' </summary>
    Private Sub webUrlLast()
        Dim docHist As New XmlDocument
        If IO.File.Exists(historyXml) Then
            docHist.Load(historyXml)
            lv5.Items.Clear()
            If listHistLast.Count = -1 Then
                listHistLast.Add("https://www.google.com")
            End If
            For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim usuall As Date
                    Date.TryParse(nodhist.GetAttribute("lastVisited"), usuall)
                    If Date.Compare(usuall.Date, Now.Date) = 0 Then
                        listHistLast.Add(nodhist.GetAttribute("url"))
                        lv5.Items.Add(nodhist.GetAttribute("url"), showIcon_Int(nodhist.GetAttribute("url")))
                        ' Caps the today list at 14 entries.
                        If lv5.Items.Count = 14 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            If listHistLast.Count = 0 Then
                listHistLast.Add("https://www.google.com")
                getCurrentBrowser5.Navigate(listHistLast.Item(0))
            ElseIf listHistLast.Count >= 0 Then
                getCurrentBrowser5.Navigate(listHistLast.Item(plusHisL))
                plusHisL += 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills lv6 from favorits.xml with every bookmark of the current user, up to 14, without
    ''' filtering by date or count.
    ''' </summary>
    Private Sub webUrlFav()
        Dim docHist As New XmlDocument
        If IO.File.Exists(favXml) Then
            docHist.Load(favXml)
            lv6.Items.Clear()
            If listFav.Count = -1 Then
                listFav.Add("https://www.google.com")
            End If
            For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    listFav.Add(nodhist.GetAttribute("url"))
                    lv6.Items.Add(nodhist.GetAttribute("url"), showIcon_Int(nodhist.GetAttribute("url")))
                    If lv6.Items.Count = 14 Then
                        Exit For
                    End If
                End If
            Next
        End If
        ' This check sits outside the file-exists test, so even with no bookmarks file the Google
        ' home page is added and shown in the third preview.
        If listFav.Count = 0 Then
            listFav.Add("https://www.google.com")
            getCurrentBrowser6.Navigate(listFav.Item(0))
        ElseIf listFav.Count >= 0 Then
            getCurrentBrowser6.Navigate(listFav.Item(plusFav))
            plusFav += 1
        End If
    End Sub
    ''' <summary>
    ''' Assumes the first child of pnInside4 is a GeckoWebBrowser. The implicit cast throws if it is
    ''' another control type, and Item(0) throws if the panel is empty. getCurrentBrowser5 and
    ''' getCurrentBrowser6 follow the same rule for their panels.
    ''' </summary>
    Private Function getCurrentBrowser4() As GeckoWebBrowser
        Dim geckoBrowser As GeckoWebBrowser = pnInside4.Controls.Item(0)
        Return geckoBrowser
    End Function
    Private Function getCurrentBrowser5() As GeckoWebBrowser
        Dim geckoBrowser As GeckoWebBrowser = pnInside5.Controls.Item(0)
        Return geckoBrowser
    End Function
    Private Function getCurrentBrowser6() As GeckoWebBrowser
        Dim geckoBrowser As GeckoWebBrowser = pnInside6.Controls.Item(0)
        Return geckoBrowser
    End Function

#End Region
    ''' <summary>
    ''' Loads all three lists and starts their previews, then wires load-completed and new-window
    ''' events on each browser. AddHandler does not replace earlier handlers, so calling this twice
    ''' runs each handler twice.
    ''' </summary>
    Friend Sub showImageFromHistory()
        webUrlMost()
        webUrlLast()
        webUrlFav()
        AddHandler getCurrentBrowser4.DocumentCompleted, AddressOf wb4_DocumentCompleted
        AddHandler getCurrentBrowser4.CreateWindow, AddressOf wb4_NewWindow
        AddHandler getCurrentBrowser5.DocumentCompleted, AddressOf wb5_DocumentCompleted
        AddHandler getCurrentBrowser5.CreateWindow, AddressOf wb5_NewWindow
        AddHandler getCurrentBrowser6.DocumentCompleted, AddressOf wb6_DocumentCompleted
        AddHandler getCurrentBrowser6.CreateWindow, AddressOf wb6_NewWindow
    End Sub
    ''' <summary>
    ''' Shows the host of the page that just finished loading in the panel's link label.
    ''' </summary>
    Private Sub wb4_DocumentCompleted(sender As Object, e As System.EventArgs)
        lbl4.Text = getCurrentBrowser4.Url.Host
    End Sub
    Private Sub wb5_DocumentCompleted(sender As Object, e As System.EventArgs)
        lbl5.Text = getCurrentBrowser5.Url.Host
    End Sub
    Private Sub wb6_DocumentCompleted(sender As Object, e As System.EventArgs)
        lbl6.Text = getCurrentBrowser6.Url.Host
    End Sub
    ''' <summary>
    ''' Any request for a new window is answered with the same preview browser, so pop-ups and
    ''' target links load in place instead of opening a separate window.
    ''' </summary>
    Private Sub wb4_NewWindow(sender As Object, e As Gecko.GeckoCreateWindowEventArgs)
        e.WebBrowser = getCurrentBrowser4()
    End Sub
    Private Sub wb5_NewWindow(sender As Object, e As Gecko.GeckoCreateWindowEventArgs)
        e.WebBrowser = getCurrentBrowser5()
    End Sub
    Private Sub wb6_NewWindow(sender As Object, e As Gecko.GeckoCreateWindowEventArgs)
        e.WebBrowser = getCurrentBrowser6()
    End Sub

    ''' <summary>
    ''' Clicking the host label opens the preview's full current URL in the active browser of the
    ''' main form.
    ''' </summary>
    Private Sub lbl4_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl4.LinkClicked
        frmMain.getCurrentBrowser.Navigate(getCurrentBrowser4.Url.ToString)
    End Sub
    Private Sub lbl5_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl5.LinkClicked
        frmMain.getCurrentBrowser.Navigate(getCurrentBrowser5.Url.ToString)
    End Sub
    Private Sub lbl6_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl6.LinkClicked
        frmMain.getCurrentBrowser.Navigate(getCurrentBrowser6.Url.ToString)
    End Sub
    ''' <summary>
    ''' Stops any load in progress before disposing each preview browser.
    ''' </summary>
    Private Sub CloseTab()
        getCurrentBrowser4.Stop()
        getCurrentBrowser4.Dispose()
        getCurrentBrowser5.Stop()
        getCurrentBrowser5.Dispose()
        getCurrentBrowser6.Stop()
        getCurrentBrowser6.Dispose()
    End Sub
    ''' <summary>
    ''' Enter opens each selected URL in the main form's browser in turn. With several items
    ''' selected, the last Navigate call is the one that remains.
    ''' </summary>
    Private Sub lv4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lv4.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv4.SelectedItems
                If item.Selected = True Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    Private Sub lv5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lv5.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv5.SelectedItems
                If item.Selected = True Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    Private Sub lv6_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lv6.KeyDown
        If e.KeyCode = Keys.Enter Then
            For Each item As ListViewItem In lv6.SelectedItems
                If item.Selected = True Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' A double click or a middle-button press opens the selected URL in the main browser. A
    ''' right-button press assigns cMenuLv as the form's context menu and shows it.
    ''' </summary>
    Private Sub lv4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv4.MouseDown
        For Each item As ListViewItem In lv4.SelectedItems
            If item.Selected = True Then
                If e.Clicks = 2 Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    Me.ContextMenuStrip = cMenuLv
                    Me.ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub
    Private Sub lv5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv5.MouseDown
        For Each item As ListViewItem In lv5.SelectedItems
            If item.Selected = True Then
                If e.Clicks = 2 Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    Me.ContextMenuStrip = cMenuLv
                    Me.ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlike lv4 and lv5, the bookmark list reacts only to a double click or a middle-button
    ''' press. It has no context-menu branch.
    ''' </summary>
    Private Sub lv6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv6.MouseDown
        For Each item As ListViewItem In lv6.SelectedItems
            If item.Selected = True Then
                If e.Clicks = 2 Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
                    frmMain.getCurrentBrowser.Navigate(item.Text)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads the UI strings from the embedded resources located through the assembly of ShowGalery.
    ''' GetString returns Nothing for a key it cannot find. ToolTips is called last because it reads
    ''' t7, t8 and t11, which are set just before.
    ''' </summary>
    Friend Sub translation()
        Dim rm As New Resources.ResourceManager("Bellanex.Gallery", GetType(ShowGalery).Assembly)
        t1 = rm.GetString("View as List")
        t2 = rm.GetString("View as Website")
        t3 = rm.GetString("Most Visited")
        t4 = rm.GetString("Last visited")
        t5 = rm.GetString("Bookmarks")
        t6 = rm.GetString("Sure you want to delete this bookmark?")
        t7 = rm.GetString("Delete")
        t8 = rm.GetString("Next website")
        t9 = rm.GetString("Hide me")
        t10 = rm.GetString("Show me")
        t11 = rm.GetString("Open in bigger window")
        lb4.Text = rm.GetString("Most Visited")
        lb5.Text = rm.GetString("Last visited")
        lb6.Text = rm.GetString("Bookmarks")
        lb10.Text = rm.GetString("Most Visited")
        lb11.Text = rm.GetString("Last visited")
        lb12.Text = rm.GetString("Bookmarks")
        ToolTips()
    End Sub

    ''' <summary>
    ''' Removes every history element that belongs to the current user and whose url equals a
    ''' selected lv4 item, then saves after each removal. lv5 and lv4 are both built from
    ''' history.xml, so both are reloaded.
    ''' </summary>
    Private Sub btnDelete4_Click(sender As Object, e As EventArgs) Handles btnDelete4.Click
        Dim docHist As New XmlDocument
        If IO.File.Exists(historyXml) Then
            docHist.Load(historyXml)
            For Each item As ListViewItem In lv4.SelectedItems
                If item.Selected = True Then
                    For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                        If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            If nodhist.GetAttribute("url").Equals(item.Text) Then
                                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                docHist.DocumentElement.RemoveChild(nodhist)
                                lv4.Items.Remove(item)
                                docHist.Save(historyXml)
                                refreshHistoryLast()
                                refreshHistoryMost()
                                Me.Cursor = System.Windows.Forms.Cursors.Default
                            End If
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same removal as btnDelete4 but driven by the selection in lv5. Deleting a visit for today
    ''' also removes it from the most-visited list, because both lists come from the same element.
    ''' </summary>
    Private Sub btnDelete5_Click(sender As Object, e As EventArgs) Handles btnDelete5.Click
        Dim docHist As New XmlDocument
        If IO.File.Exists(historyXml) Then
            docHist.Load(historyXml)
            For Each item As ListViewItem In lv5.SelectedItems
                If item.Selected = True Then
                    For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                        If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            If nodhist.GetAttribute("url").Equals(item.Text) Then
                                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                docHist.DocumentElement.RemoveChild(nodhist)
                                lv5.Items.Remove(item)
                                docHist.Save(historyXml)
                                refreshHistoryLast()
                                refreshHistoryMost()
                                Me.Cursor = System.Windows.Forms.Cursors.Default
                            End If
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Bookmarks get a Yes/No confirmation for each matching element before removal. Only
    ''' favorits.xml and lv6 are touched.
    ''' </summary>
    Private Sub btnDelete6_Click(sender As Object, e As EventArgs) Handles btnDelete6.Click

        Dim docHist As New XmlDocument
        If IO.File.Exists(favXml) Then
            docHist.Load(favXml)
            For Each item As ListViewItem In lv6.SelectedItems
                If item.Selected = True Then
                    ' Enumerates a snapshot list instead of the live ChildNodes, so RemoveChild
                    ' does not change the collection being looped over.
                    For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                        If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            If nodhist.GetAttribute("url").Equals(item.Text) Then
                                If MessageBox.Show(t6, t7, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                    docHist.DocumentElement.RemoveChild(nodhist)
                                    lv6.Items.Remove(item)
                                    docHist.Save(favXml)
                                    refreshFavorites()
                                    Me.Cursor = System.Windows.Forms.Cursors.Default
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds lv5 with the same today filter as webUrlLast but with no 14-item cap. It does not
    ''' touch listHistLast, plusHisL or the preview browser.
    ''' </summary>
    Private Sub refreshHistoryLast()
        Dim docHist As New XmlDocument
        If IO.File.Exists(historyXml) Then
            docHist.Load(historyXml)
            lv5.Items.Clear()
            For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim usuall As Date
                    Date.TryParse(nodhist.GetAttribute("lastVisited"), usuall)
                    If Date.Compare(usuall.Date, Now.Date) = 0 Then
                        lv5.Items.Add(nodhist.GetAttribute("url"), showIcon_Int(nodhist.GetAttribute("url")))
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds lv4 with no cap and with a different range: times must be from 2 to 998. For
    ''' example, an entry with times 1 appears after webUrlMost but is gone after a delete triggers
    ''' this refresh.
    ''' </summary>
    Private Sub refreshHistoryMost()
        Dim docHist As New XmlDocument
        If IO.File.Exists(historyXml) Then
            docHist.Load(historyXml)
            lv4.Items.Clear()
            For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim odHists As Integer
                    Integer.TryParse(nodhist.GetAttribute("times"), odHists)
                    If odHists < 999 AndAlso odHists > 1 Then
                        lv4.Items.Add(nodhist.GetAttribute("url"), showIcon_Int(nodhist.GetAttribute("url")))
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds lv6 from favorits.xml with no cap. It leaves listFav and the preview browser
    ''' unchanged.
    ''' </summary>
    Private Sub refreshFavorites()
        Dim docHist As New XmlDocument
        If IO.File.Exists(favXml) Then
            docHist.Load(favXml)
            lv6.Items.Clear()
            For Each nodhist As XmlElement In docHist.DocumentElement.ChildNodes
                If dUserNameXml(nodhist.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    lv6.Items.Add(nodhist.GetAttribute("url"), showIcon_Int(nodhist.GetAttribute("url")))
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Runs only because ToolTips sets OwnerDraw. It paints the system info background and a
    ''' border, then centres the text both ways.
    ''' </summary>
    Private Sub toolTip1_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles tt1.Draw
        e.Graphics.FillRectangle(SystemBrushes.Info, e.Bounds)
        e.DrawBorder()
        Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoFullWidthCharacterBreak Or TextFormatFlags.VerticalCenter
        e.DrawText(flags)
    End Sub
    ''' <summary>
    ''' Delays are in milliseconds: 500 before showing, 8000 on screen, and 800 between neighbouring
    ''' tooltips. The delete, next and open-bigger buttons of all three panels share t7, t8 and t11.
    ''' </summary>
    Private Sub ToolTips()
        tt1.AutoPopDelay = 8000
        tt1.InitialDelay = 500
        tt1.ReshowDelay = 800
        tt1.ForeColor = Color.DarkBlue
        tt1.OwnerDraw = True
        tt1.ShowAlways = True
        tt1.SetToolTip(btnDelete4, t7)
        tt1.SetToolTip(btnDelete5, t7)
        tt1.SetToolTip(btnDelete6, t7)
        tt1.SetToolTip(btnShowMostV, t8)
        tt1.SetToolTip(btnLastV, t8)
        tt1.SetToolTip(btnFavV, t8)
        tt1.SetToolTip(btnOpenNew4, t11)
        tt1.SetToolTip(btnOpenNew5, t11)
        tt1.SetToolTip(btnOpenNew6, t11)
    End Sub
    ''' <summary>
    ''' Hides this form, stores the first preview browser in My.Settings.CurrentGecko, then shows a
    ''' new form. The setting is assigned before Show is called.
    ''' </summary>
    Private Sub btnOpenNew4_Click(sender As Object, e As EventArgs) Handles btnOpenNew4.Click
        Dim newFrm As New frmYoutube
        Me.Visible = False
        My.Settings.CurrentGecko = getCurrentBrowser4()
        newFrm.Show()
    End Sub
    Private Sub btnOpenNew5_Click(sender As Object, e As EventArgs) Handles btnOpenNew5.Click
        Dim newFrm As New frmYoutube
        Me.Visible = False
        My.Settings.CurrentGecko = getCurrentBrowser5()
        newFrm.Show()
    End Sub
    Private Sub btnOpenNew6_Click(sender As Object, e As EventArgs) Handles btnOpenNew6.Click
        Dim newFrm As New frmYoutube
        Me.Visible = False
        My.Settings.CurrentGecko = getCurrentBrowser6()
        newFrm.Show()
    End Sub
    ''' <summary>
    ''' Values match the standard OLE command execution options: default, prompt, no prompt and show
    ''' help.
    ''' </summary>
    Private Enum execOpt
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum

    ''' <summary>
    ''' Value 63 matches the standard OLE command identifier for optical zoom.
    ''' </summary>
    Private Enum Exec As Integer
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum
End Class
