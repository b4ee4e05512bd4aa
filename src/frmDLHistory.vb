' Lists the current user's downloads from an XML history file in a list view, grouped either by
' file extension or by age, and lets the user reopen, copy, delete or browse to them. Each history
' entry stores its owner in a TripleDES-encrypted UserName attribute, and entries are shown,
' cleared or deleted only when that name decrypts to My.Settings.CurrentUser. List rows link back
' to XML entries only through their Name text, so each menu action reloads the file and matches
' entries on that text. Site icons come from a second XML file and are cached in imglist under the
' host name. The constructor runs translation before loadList, because the column headers and the
' catch-all group take their text from the t-fields that translation fills.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Threading
Imports System.Globalization
Imports System.Resources
Imports System.Web
Imports Gecko


Public Class frmDLHistory
    ''' <summary>
    ''' Each child of this file's root element carries the attributes UserName, Name, Size, Date,
    ''' Folder, WebSite and URL that the handlers below read.
    ''' </summary>
    Public historyXmlDL As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\DLhistory.xml"
    Public favXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\favorits.xml"
    ''' <summary>
    ''' Each child of this file's root element carries a name attribute matched against a host and a
    ''' path attribute pointing to its icon image.
    ''' </summary>
    Private urlIConXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
    Dim wB As GeckoWebBrowser = My.Settings.CurrentGecko

    ''' <summary>
    ''' Encrypt and Decrypt share these providers and set Key and Mode afresh on every call, so no
    ''' call relies on settings left by an earlier one.
    ''' </summary>
    Private DES As New TripleDESCryptoServiceProvider
    Private MD5 As New MD5CryptoServiceProvider

    ''' <summary>
    ''' ASCII encoding turns every non-ASCII character into '?', and the 16-byte MD5 digest serves
    ''' directly as a two-key TripleDES key.
    ''' </summary>
    Public Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' The input is UTF-8-encoded, so text outside ASCII round-trips through Decrypt.
    ''' </summary>
    Public Function Encrypt(ByVal StringImput As String, ByVal Keys As String) As String
        ' ECB with the default PKCS7 padding makes the output depend only on input and key. A
        ' 5-byte name pads to one 8-byte block and gives 12 Base64 characters, while an 8-byte
        ' name needs a full extra padding block, giving 16 bytes and 24 characters.
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(StringImput)
        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ''' <summary>
    ''' Text that isn't valid Base64, or whose padding doesn't check out under this key, throws
    ''' here. Inside loadList, that exception reaches its Catch and shows as a message box.
    ''' </summary>
    Public Function Decrypt(ByVal EncryptedString As String, ByVal Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function

    ''' <summary>
    ''' It uses the same fixed key as dUserNameXml, so a UserName written with any other key either
    ''' fails to decrypt or doesn't match CurrentUser.
    ''' </summary>
    Private Function eUserNameXml(ByVal userName As String) As String
        Dim encryptUserName As String = Encrypt(userName, "outp9073")
        Return encryptUserName
    End Function
    Private Function dUserNameXml(ByVal userName As String) As String
        Dim decryptUserName As String = Decrypt(userName, "outp9073")
        Return decryptUserName
    End Function

    Private Function showIcon_Int(ByVal hostName As String) As Integer
        If Not File.Exists(urlIConXml) Then
            Return 2
        Else

            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(urlIConXml)

            For Each elmSubNode As XmlElement In xmlDoc.DocumentElement.ChildNodes
                ' The first entry whose name contains hostName wins. Its image is added to imglist
                ' under the key hostName once.
                If elmSubNode.GetAttribute("name").Contains(hostName) Then
                    If Not imglist.Images.ContainsKey(hostName) Then imglist.Images.Add(hostName, Image.FromFile(osPath(elmSubNode.GetAttribute("path"))))
                    Return imglist.Images.IndexOfKey(hostName)
                End If
            Next
            Return 2
        End If
    End Function

    ''' <summary>
    ''' The constructor sets the culture, fills the texts, loads the list and selects grouping by
    ''' type; the Load handler then reloads the list once more.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' ResourceManager.GetString looks up resources for CurrentUICulture, so the culture must
        ' be set before translation runs.
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture) 'Sets the initial culture info.

        ' Add any initialization after the InitializeComponent() call.
        translation()
        ' Column headers and the OTHER group read t1 to t10, which translation has just filled.
        loadList()
        ' Setting Checked raises CheckedChanged only when the value actually changes, and that
        ' handler then regroups the rows by type.
        rbType.Checked = True
    End Sub

    ''' <summary>
    ''' Columns and items are cleared first because this runs from both the constructor and Load;
    ''' without clearing, rows and columns would appear twice.
    ''' </summary>
    Public Sub loadList()
        lv1.Columns.Clear()
        lv1.Items.Clear()
        lv1.View = System.Windows.Forms.View.Details
        lv1.FullRowSelect = True
        lv1.GridLines = False
        ' showIcon_Int adds images to this same imglist, so the indices it returns refer to this
        ' list.
        lv1.SmallImageList = imglist
        lv1.MultiSelect = False
        lv1.CheckBoxes = False
        lv1.HideSelection = True

        ' The column order fixes the subitem indices: SubItems(0) is Name, 1 Size, 2 Date, 3
        ' Folder, 4 WebSite and 5 URL. rbDate_CheckedChanged reads the date from SubItems(2).
        Dim HeaderItem1 As ColumnHeader = lv1.Columns.Add(t1, 200)
        Dim HeaderItem2 As ColumnHeader = lv1.Columns.Add(t2, 75)
        Dim HeaderItem3 As ColumnHeader = lv1.Columns.Add(t3, 150)
        Dim HeaderItem4 As ColumnHeader = lv1.Columns.Add(t4, 200)
        Dim HeaderItem5 As ColumnHeader = lv1.Columns.Add(t5, 200)
        Dim HeaderItem6 As ColumnHeader = lv1.Columns.Add(t6, 250)

        Dim xmldoc As New XmlDocument()

        ' With no history file, the list keeps its headers, has no rows, and no groups are set
        ' here.
        If File.Exists(historyXmlDL) Then

            Try
                xmlDoc.Load(historyXmlDL)

                For Each elmSubNode As XmlElement In xmlDoc.DocumentElement.ChildNodes
                    ' The decrypted owner is compared with ordinal, case-sensitive Equals, so
                    ' entries belonging to other users are skipped.
                    If dUserNameXml(elmSubNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                        Dim item = lv1.Items.Add(elmSubNode.GetAttribute("Name"), showIcon_Int(elmSubNode.GetAttribute("WebSite")))

                        For Each i As ListViewItem In lv1.Items
                            i.SubItems.Add(elmSubNode.GetAttribute("Size"))
                            i.SubItems.Add(elmSubNode.GetAttribute("Date"))
                            i.SubItems.Add(elmSubNode.GetAttribute("Folder"))
                            i.SubItems.Add(elmSubNode.GetAttribute("WebSite"))
                            i.SubItems.Add(elmSubNode.GetAttribute("URL"))
                        Next
                    End If

                Next
                ' Groups 0 to 10 must stay in the same order as the EndsWith checks below. Index
                ' 11 is the catch-all group. The groups of an earlier call or of rbType are cleared first.
                lv1.Groups.Clear()
                lv1.Groups.Add(New ListViewGroup("MP4"))
                lv1.Groups.Add(New ListViewGroup("MP3"))
                lv1.Groups.Add(New ListViewGroup("EXE"))
                lv1.Groups.Add(New ListViewGroup("ZIP"))
                lv1.Groups.Add(New ListViewGroup("RAR"))
                lv1.Groups.Add(New ListViewGroup("PDF"))
                lv1.Groups.Add(New ListViewGroup("JPG"))
                lv1.Groups.Add(New ListViewGroup("PNG"))
                lv1.Groups.Add(New ListViewGroup("MSI"))
                lv1.Groups.Add(New ListViewGroup("BMP"))
                lv1.Groups.Add(New ListViewGroup("DLL"))
                lv1.Groups.Add(New ListViewGroup(t10))

                ' The test looks only at the end of the lowercased name, with no dot required.
                ' "Setup.EXE" ends with "exe" and goes to group 2, and "archive.tar.gz" falls
                ' through to group 11.
                For Each i As ListViewItem In lv1.Items
                    If i.Text.ToLower.EndsWith("mp4") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(0)
                    ElseIf i.Text.ToLower.EndsWith("mp3") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(1)
                    ElseIf i.Text.ToLower.EndsWith("exe") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(2)
                    ElseIf i.Text.ToLower.EndsWith("zip") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(3)
                    ElseIf i.Text.ToLower.EndsWith("rar") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(4)
                    ElseIf i.Text.ToLower.EndsWith("pdf") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(5)
                    ElseIf i.Text.ToLower.EndsWith("jpg") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(6)
                    ElseIf i.Text.ToLower.EndsWith("png") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(7)
                    ElseIf i.Text.ToLower.EndsWith("msi") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(8)
                    ElseIf i.Text.ToLower.EndsWith("bmp") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(9)
                    ElseIf i.Text.ToLower.EndsWith("dll") Then
                        lv1.Items(i.Index).Group = lv1.Groups.Item(10)
                    Else
                        lv1.Items(i.Index).Group = lv1.Groups.Item(11)
                    End If
                Next

            Catch ex As Exception
                ' A failure while loading, decrypting or parsing stops the loop, so the list may
                ' be left partly filled behind the message.
                MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The texts change only when translation runs, so translation must follow this call before the
    ''' new language shows.
    ''' </summary>
    Public Sub CultureInfo()
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Resources are looked up by their English text as the key. A key missing from the resource
    ''' set yields Nothing, which blanks whatever control or field receives it.
    ''' </summary>
    Public Sub translation()
        'Create a resource manager for our XML
        Dim rm As New ResourceManager("Bellanex.DLHistory", GetType(frmDLHistory).Assembly)
        'Add translated values
        lblDescription.Text = rm.GetString("List of downloads")
        ll1.Text = rm.GetString("Change folder by default...")
        btnClearList.Text = rm.GetString("Clear list")
        IrALaPaginaWebToolStripMenuItem.Text = rm.GetString("Open Web page")
        AbrirLinkDeDescargaToolStripMenuItem.Text = rm.GetString("Open download link")
        OpenFolderToolStripMenuItem.Text = rm.GetString("Open folder")
        CopiarLinkDeDescargaToolStripMenuItem.Text = rm.GetString("Copy download link")
        BorrarEsteHistoricoToolStripMenuItem.Text = rm.GetString("Delete download history")

        ' loadList and the group handlers read these fields, so after a language change, loadList
        ' has to run again before the headers and group names update.
        t1 = rm.GetString("Name")
        t2 = rm.GetString("Size")
        t3 = rm.GetString("Date")
        t4 = rm.GetString("Folder")
        t5 = rm.GetString("Website")
        t6 = rm.GetString("Download url")
        t7 = rm.GetString("Downloaded...")
        t8 = rm.GetString("Do you want to cancel the download?")
        t9 = rm.GetString("Cancel download")
        t10 = rm.GetString("OTHER")
        t11 = rm.GetString("TODAY")
        t12 = rm.GetString("YESTERDAY")
        t13 = rm.GetString("THIS WEEK")
        t14 = rm.GetString("LAST WEEK")
        t15 = rm.GetString("THIS MONTH")
        t16 = rm.GetString("LAST MONTH")

        rbType.Text = rm.GetString("Type")
        rbDate.Text = rm.GetString("Date")

        Text = rm.GetString("Download History")
    End Sub

    ''' <summary>
    ''' Closing while a download is active or paused asks the user first; answering No cancels the
    ''' close and resumes the download. On every path through to the end, the form is handed to
    ''' MyGCCollect.collectMe.
    ''' </summary>
    Private Sub frmDLHistory_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Or evaluates both properties. With no downloader, or an idle one, control goes
            ' straight to the disposal below.
            If downloader IsNot Nothing AndAlso (downloader.IsBusy Or downloader.IsPaused) Then
                downloader.Pause()

                ' The download stays paused while the question is open.
                If MessageBox.Show(t8, t9, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                    downloader.Resume()
                    Return
                End If

                downloader.Stop()
                downloader.Dispose()
                downloader.DeleteCompletedFilesAfterCancel = True
                frmDownload.Dispose()
                Me.Close()
            End If
        Catch ex As Exception
            If Me IsNot Nothing Then
                Me.Dispose()
                MyGCCollect.collectMe(Me)
            End If
        End Try
        If Me IsNot Nothing Then
            ' Mono's modal loop waits for ever on a dialog disposed while it closes: a dialog is left to the collector.
            If Not Modal Then Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub

    ''' <summary>
    ''' When a download finishes, sc1's first panel is collapsed and the downloader is released.
    ''' </summary>
    Private Sub downloader_Completed(sender As Object, e As EventArgs) Handles downloader.Completed
        sc1.Panel1Collapsed = True
        downloader.Dispose()
    End Sub

    Private Sub frmDLHistory_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        rbType.Checked = True
        loadList()
    End Sub

    ''' <summary>
    ''' Deletes, for the current user only, every history entry whose Name equals the text of a row.
    ''' Rows without a matching entry stay in the list, and the file is saved once after both loops.
    ''' </summary>
    Private Sub btnClearList_Click(sender As Object, e As EventArgs) Handles btnClearList.Click
        If lv1.Items.Count > 0 Then
            Dim xmlDoc As New XmlDocument()

            If File.Exists(historyXmlDL) Then
                xmlDoc.Load(historyXmlDL)
                Dim elm As XmlElement = xmlDoc.DocumentElement
                ' Both loops run over ToList copies, so that RemoveChild and Remove don't change
                ' the collections they are walking through.
                For Each i As ListViewItem In lv1.Items.Cast(Of ListViewItem)().ToList()
                    For Each elmSubNode As XmlElement In elm.ChildNodes.Cast(Of XmlElement)().ToList()
                        If dUserNameXml(elmSubNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso elmSubNode.GetAttribute("Name").Equals(i.Text) Then
                            elm.RemoveChild(elmSubNode)
                            i.Remove()
                        End If
                    Next
                Next
                xmlDoc.Save(historyXmlDL)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The context menu is attached only by a right-click while a row is selected. Once attached,
    ''' it stays for later clicks.
    ''' </summary>
    Private Sub frmDLHistory_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lv1.MouseDown
        If e.Button = MouseButtons.Right Then
            For Each elm As ListViewItem In lv1.SelectedItems
                If elm.Selected Then
                    lv1.ContextMenuStrip = cmsDownloadMenu
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' For each selected row, every entry with that Name and a non-empty Folder is opened, whoever
    ''' its owner is. The form then closes even when nothing matched.
    ''' </summary>
    Private Sub OpenFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFolderToolStripMenuItem.Click
        Dim xmlDoc As New XmlDocument()
        If File.Exists(historyXmlDL) Then
            xmlDoc.Load(historyXmlDL)
            For Each i As ListViewItem In lv1.Items
                For Each elmSubNode As XmlElement In xmlDoc.DocumentElement.ChildNodes
                    If i.Selected Then
                        If i.Text = elmSubNode.GetAttribute("Name") AndAlso elmSubNode.GetAttribute("Folder") <> "" Then
                            ' Mono opens no folder through the shell: xdg-open is the desktop's opener there.
                            If Path.DirectorySeparatorChar = "/"c Then Process.Start("xdg-open", """" & elmSubNode.GetAttribute("Folder") & """") Else Process.Start(elmSubNode.GetAttribute("Folder"))
                        End If
                    End If
                Next
            Next
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' One new tab at the entry's site opens for each history entry that matches the selected name.
    ''' </summary>
    Private Sub IrALaPaginaWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IrALaPaginaWebToolStripMenuItem.Click
        Dim xmlDoc As New XmlDocument()
        If File.Exists(historyXmlDL) Then
            xmlDoc.Load(historyXmlDL)
            ' Entries form the outer loop, so tabs open in the order the file lists them.
            For Each elmSubNode As XmlElement In xmlDoc.DocumentElement.ChildNodes
                For Each i As ListViewItem In lv1.Items
                    If i.Selected Then
                        If i.Text = elmSubNode.GetAttribute("Name") AndAlso elmSubNode.GetAttribute("WebSite") <> "" Then
                            frmMain.addNewTabUrl(elmSubNode.GetAttribute("WebSite"))
                        End If
                    End If
                Next
            Next
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' One frmDownload opens for each matching entry. This form closes: Mono leaves the main window
    ''' disabled after a hidden modal dialog.
    ''' </summary>
    Private Sub AbrirLinkDeDescargaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirLinkDeDescargaToolStripMenuItem.Click
        Dim xmlDoc As New XmlDocument()
        If File.Exists(historyXmlDL) Then
            xmlDoc.Load(historyXmlDL)
            For Each i As ListViewItem In lv1.Items
                For Each elmSubNode As XmlElement In xmlDoc.DocumentElement.ChildNodes
                    If i.Selected Then
                        If i.Text = elmSubNode.GetAttribute("Name") AndAlso elmSubNode.GetAttribute("URL") <> "" Then
                            ' Each match gets its own download form, filled from that entry's URL,
                            ' Name and WebSite.
                            Dim f As New frmDownload()
                            f.sourceURL = elmSubNode.GetAttribute("URL")
                            f.titleVideo = elmSubNode.GetAttribute("Name")
                            f.HostName = elmSubNode.GetAttribute("WebSite")
                            f.btnDockDownload.Visible = False
                            Me.Close()
                            f.Show()
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' When several entries match, the clipboard ends up holding the URL of the last one in file
    ''' order.
    ''' </summary>
    Private Sub CopiarLinkDeDescargaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiarLinkDeDescargaToolStripMenuItem.Click
        Dim xmlDoc As New XmlDocument()
        If System.IO.File.Exists(historyXmlDL) Then
            xmlDoc.Load(historyXmlDL)
            For Each elmSubNode As XmlElement In xmlDoc.DocumentElement.ChildNodes
                For Each i As ListViewItem In lv1.Items
                    If i.Selected Then
                        If i.Text = elmSubNode.GetAttribute("Name") AndAlso elmSubNode.GetAttribute("URL") <> "" Then
                            Clipboard.Clear()
                            Clipboard.SetText(elmSubNode.GetAttribute("URL"))
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Removes, for the current user only, the entries named like the selected row, and saves after
    ''' each removal so the file keeps pace with the list.
    ''' </summary>
    Private Sub BorrarEsteHistoricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarEsteHistoricoToolStripMenuItem.Click
        Dim xmlDoc As New XmlDocument()
        If File.Exists(historyXmlDL) Then
            xmlDoc.Load(historyXmlDL)
            Dim element As XmlElement = xmlDoc.DocumentElement
            For Each subNode As XmlElement In element.ChildNodes
                For Each i As ListViewItem In lv1.SelectedItems
                    If i.Selected Then
                        If dUserNameXml(subNode.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) AndAlso subNode.GetAttribute("Name").Equals(i.Text) Then
                            element.RemoveChild(subNode)
                            i.Remove()
                            xmlDoc.Save(historyXmlDL)
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Matching is a case-insensitive substring test. For query "mp", both "song.mp3" and
    ''' "clip.MP4" turn orange, and each match is scrolled into view in turn, so the last match ends
    ''' up visible.
    ''' </summary>
    Private Sub getListItemByName(query As String)
        For Each i As ListViewItem In lv1.Items
            If i.Text.ToLower.Contains(query.ToLower) Then
                lv1.Items(i.Index).EnsureVisible()
                lv1.Items(i.Index).BackColor = Color.Orange
            Else
                lv1.Items(i.Index).BackColor = Color.White
            End If
        Next
    End Sub

    ''' <summary>
    ''' An empty box is ignored here; clearing the highlight is left to txtSearchItem_TextChanged.
    ''' </summary>
    Private Sub btnSearchListView_Click(sender As Object, e As EventArgs) Handles btnSearchListView.Click
        If txtSearchItem.Text <> "" Then
            getListItemByName(txtSearchItem.Text)
        End If
    End Sub

    Private Sub ll1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ll1.LinkClicked
        Dim f As New frmChangeHomeURL()
        f.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Enter runs the same search as the button, and Escape closes the form through FormClosing.
    ''' </summary>
    Private Sub frmDLHistory_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSearchListView.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Searching starts at the third character: "abc" highlights matches, while one or two
    ''' characters keep the earlier colouring. Emptying the box resets every row to white.
    ''' </summary>
    Private Sub txtSearchItem_TextChanged(sender As Object, e As EventArgs) Handles txtSearchItem.TextChanged
        If txtSearchItem.Text.Length > 2 Then
            getListItemByName(txtSearchItem.Text)
        ElseIf txtSearchItem.Text.Length = -1 Or txtSearchItem.Text.Length = 0 Then
            For Each i As ListViewItem In lv1.Items
                lv1.Items(i.Index).BackColor = Color.White
            Next
        End If
    End Sub

    ''' <summary>
    ''' This handler runs on both check and uncheck, since it never tests Checked. It builds ten
    ''' groups, so names ending in "bmp" or "dll" land in OTHER at index 9 here, unlike in loadList.
    ''' </summary>
    Private Sub rbType_CheckedChanged(sender As Object, e As EventArgs) Handles rbType.CheckedChanged
        ' Mono's ListView keeps laying out items by the groups Clear removed.
        For Each i As ListViewItem In lv1.Items
            i.Group = Nothing
        Next
        lv1.Groups.Clear()
        lv1.Groups.Add(New ListViewGroup("MP4"))
        lv1.Groups.Add(New ListViewGroup("MP3"))
        lv1.Groups.Add(New ListViewGroup("EXE"))
        lv1.Groups.Add(New ListViewGroup("ZIP"))
        lv1.Groups.Add(New ListViewGroup("RAR"))
        lv1.Groups.Add(New ListViewGroup("PDF"))
        lv1.Groups.Add(New ListViewGroup("JPG"))
        lv1.Groups.Add(New ListViewGroup("PNG"))
        lv1.Groups.Add(New ListViewGroup("MSI"))
        lv1.Groups.Add(New ListViewGroup(t10))

        For Each i As ListViewItem In lv1.Items
            If i.Text.ToLower.EndsWith("mp4") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(0)
            ElseIf i.Text.ToLower.EndsWith("mp3") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(1)
            ElseIf i.Text.ToLower.EndsWith("exe") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(2)
            ElseIf i.Text.ToLower.EndsWith("zip") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(3)
            ElseIf i.Text.ToLower.EndsWith("rar") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(4)
            ElseIf i.Text.ToLower.EndsWith("pdf") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(5)
            ElseIf i.Text.ToLower.EndsWith("jpg") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(6)
            ElseIf i.Text.ToLower.EndsWith("png") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(7)
            ElseIf i.Text.ToLower.EndsWith("msi") Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(8)
            Else
                lv1.Items(i.Index).Group = lv1.Groups.Item(9)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ages count back from the current moment, not by calendar week or month. With the current
    ''' time at 12:00, an entry dated 7 days ago at 13:00 gives d+7 = today 13:00, which is later
    ''' than now, so it goes to group 2. One dated 45 days ago goes to group 5. Entries older than
    ''' 60 days, or with dates that don't parse, get no group.
    ''' </summary>
    Private Sub rbDate_CheckedChanged(sender As Object, e As EventArgs) Handles rbDate.CheckedChanged
        ' Mono's ListView keeps laying out items by the groups Clear removed.
        For Each i As ListViewItem In lv1.Items
            i.Group = Nothing
        Next
        lv1.Groups.Clear()
        lv1.Groups.Add(New ListViewGroup(t11))
        lv1.Groups.Add(New ListViewGroup(t12))
        lv1.Groups.Add(New ListViewGroup(t13))
        lv1.Groups.Add(New ListViewGroup(t14))
        lv1.Groups.Add(New ListViewGroup(t15))
        lv1.Groups.Add(New ListViewGroup(t16))

        Dim d As Date
        For Each i As ListViewItem In lv1.Items
            ' TryParse uses the current culture and resets d to Date.MinValue on failure, so no
            ' date carries over from the previous row.
            Date.TryParse(i.SubItems(2).Text, d)

            If Date.Compare(d.Date, Now.Date) = 0 Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(0)
            ElseIf d.AddDays(1).ToShortDateString().Equals(Now.ToShortDateString()) Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(1)
            ElseIf Date.Compare(d.AddDays(7), Now) > 0 Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(2)
            ElseIf Date.Compare(d.AddDays(14), Now) > 0 Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(3)
            ElseIf Date.Compare(d.AddDays(30), Now) > 0 Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(4)
            ElseIf Date.Compare(d.AddDays(60), Now) > 0 Then
                lv1.Items(i.Index).Group = lv1.Groups.Item(5)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A second instance is shown modally without the dock button. Because it is modal, its
    ''' FormClosing handler doesn't dispose it.
    ''' </summary>
    Private Sub btnDockParent_Click(sender As Object, e As EventArgs) Handles btnDockParent.Click
        Dim f As New frmDLHistory()
        f.btnDockParent.Visible = False
        f.translation()
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' These English defaults are in effect until translation replaces them with resource strings.
    ''' </summary>
    Dim t1 As String = "Name"
    Dim t2 As String = "Size"
    Dim t3 As String = "Date"
    Dim t4 As String = "Folder"
    Dim t5 As String = "Website"
    Dim t6 As String = "Download url"
    Dim t7 As String = "Downloaded..."
    Dim t8 As String = "Do you want to cancel the download?"
    Dim t9 As String = "Cancel download"
    Dim t10 As String = "OTHER"
    Dim t11 As String = "TODAY"
    Dim t12 As String = "YESTERDAY"
    Dim t13 As String = "THIS WEEK"
    Dim t14 As String = "LAST WEEK"
    Dim t15 As String = "THIS MONTH"
    Dim t16 As String = "LAST MONTH"

    ''' <summary>
    ''' Stays Nothing until something assigns it, and FormClosing tests for that. WithEvents
    ''' connects downloader_Completed to it.
    ''' </summary>
    Public WithEvents downloader As FileDownloader
    Friend cPanel As New System.Windows.Forms.Panel
End Class
