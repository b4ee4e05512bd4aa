Imports System.Threading.Tasks
Imports Gecko
Imports Bellanex.refXML
Imports Envelope
Imports System.Xml
Imports Bellanex.ToolBar


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    '/*OPTIONS NAVIGATOR*/
    '/*Top*/
    Private Sub tmLoadingSession_Tick(sender As Object, e As EventArgs) Handles tmLoadingSession.Tick
        ' Each tick advances the bar by 5 before the range is set to 0–100. ProgressBar.Increment
        ' clamps at Maximum, so starting from 0 the value reaches exactly 100 on the twentieth
        ' tick. The session form and the wait cursor stay up until then.
        Me.Cursor = Cursors.WaitCursor
        frmLoadingSession.Visible = True
        frmLoadingSession.TopMost = True
        frmLoadingSession.pb1.Increment(5)
        frmLoadingSession.pb1.Minimum = 0
        frmLoadingSession.pb1.Maximum = 100
        Dim p As Integer = frmLoadingSession.pb1.Value
        ' Reaching 100 is the only exit. Resetting the value to 0 here lets the next start of the
        ' timer run the same twenty-tick cycle again.
        If p = 100 Then
            tmLoadingSession.Stop()
            frmLoadingSession.pb1.Value = 0
            frmLoadingSession.Visible = False
            frmLoadingSession.TopMost = False
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Clicking the main part of the split button opens its drop-down at the mouse pointer rather
    ''' than below the button. The same pattern is used for the edit, sign-in and media split
    ''' buttons.
    ''' </summary>
    Private Sub tsNavigatorCoreTv_ButtonClick(sender As Object, e As EventArgs) Handles tsNavigatorCoreTv.ButtonClick
        If tsNavigatorCoreTv.HasDropDownItems Then
            tsNavigatorCoreTv.DropDown.Show(Cursor.Position)
        End If
    End Sub

    Private Sub tsNavigatorCoreEdit_ButtonClick(sender As Object, e As EventArgs) Handles tsNavigatorCoreEdit.ButtonClick
        If tsNavigatorCoreEdit.HasDropDownItems Then
            tsNavigatorCoreEdit.DropDown.Show(Cursor.Position)
        End If
    End Sub

    Private Sub tsTopSignIn_ButtonClick(sender As Object, e As EventArgs) Handles tsTopSignIn1.ButtonClick
        If tsTopSignIn1.HasDropDownItems Then
            tsTopSignIn1.DropDown.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' RunSynchronously runs the lambda on the calling UI thread. ShowDialog therefore blocks here
    ''' until the explorer is closed, and by then the task has finished. Because of that, the Wait
    ''' call and the IsCompleted check return at once in the normal path.
    ''' </summary>
    Private Sub InspeccionarElementoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InspeccionarElementoToolStripMenuItem.Click
        Dim t As Task = New Task(Sub()
                                     Dim fe As New frmDocExplorer
                                     ' With no current browser, deWB is not navigated at all. The
                                     ' document, source text and property grid are still filled
                                     ' from the control as it stands.
                                     If getCurrentBrowser() IsNot Nothing Then
                                         If IsValidUrl(getCurrentBrowser.Url.ToString) Then
                                             fe.deWB.Navigate(getCurrentBrowser.Url.ToString())
                                         Else
                                             fe.deWB.Navigate("about:blank")
                                         End If
                                     End If
                                     ' The document object, its source text and the property-grid
                                     ' target are all read right after the Navigate call.
                                     ' Navigation is switched off only after that call.
                                     fe.sDoc = fe.deWB.Document
                                     With fe
                                         .deWB.AllowNavigation = False
                                         .rtbSource.Text = fe.deWB.DocumentText
                                         .pg.SelectedObject = fe.sDoc
                                         .btnDockParent.Visible = False
                                         .btnClose.Visible = False
                                         .ShowDialog()
                                     End With

                                 End Sub)
        t.RunSynchronously()
        t.Wait(200)
        If t.IsCompleted Then t.Dispose()
        t = Nothing
    End Sub

    ''' <summary>
    ''' Opens Gecko's page-properties view for whatever browser getCurrentBrowser returns.
    ''' </summary>
    Private Sub PropiedadesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PropiedadesToolStripMenuItem.Click
        Dim p As GeckoWebBrowser
        p = getCurrentBrowser()
        p.ShowPageProperties()
    End Sub
    ''' <summary>
    ''' The string is encoded as ASCII before hashing, so each non-ASCII character becomes '?' and
    ''' distinct inputs can hash alike. The 16-byte MD5 digest is used directly as the cipher key by
    ''' Encrypt and Decrypt.
    ''' </summary>
    Public Function MD5Hash(value As String) As Byte()
        Return MD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(value))
    End Function

    ''' <summary>
    ''' Derives the key from the passphrase through MD5Hash and sets ECB mode on the shared DES
    ''' field. It then encrypts the UTF-8 bytes and returns Base64. ECB uses no IV, so the same text
    ''' and passphrase always give the same output. Encrypt and Decrypt both overwrite Key and Mode
    ''' on the shared field, so calls must not overlap.
    ''' </summary>
    Public Function Encrypt(StringImput As String, Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = System.Security.Cryptography.CipherMode.ECB
        Dim Buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(StringImput)


        Return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ''' <summary>
    ''' Reverses Encrypt and is only meaningful for Base64 produced by Encrypt with the same
    ''' passphrase. Convert.FromBase64String throws FormatException on input that is not Base64.
    ''' </summary>
    Public Function Decrypt(EncryptedString As String, Keys As String) As String
        DES.Key = MD5Hash(Keys)
        DES.Mode = System.Security.Cryptography.CipherMode.ECB
        Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
        Return System.Text.Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function


    ''' <summary>
    ''' eUserNameXml and dUserNameXml share one fixed passphrase. The history file's UserName
    ''' attribute is written and read through this pair, so changing the passphrase makes every
    ''' existing entry unreadable.
    ''' </summary>
    Private Function eUserNameXml(userName As String) As String
        Return Encrypt(userName, "outp9073")
    End Function
    Private Function dUserNameXml(userName As String) As String
        Return Decrypt(userName, "outp9073")
    End Function
    ''' <summary>
    ''' The favourites list is rebuilt by menuNavigatorFavorites and popped at the cursor, but only
    ''' when the button already has drop-down items.
    ''' </summary>
    Private Sub tsbtnFav_ButtonClick(sender As Object, e As EventArgs) Handles tsbtnFav.Click
        If tsbtnFav.HasDropDownItems Then
            menuNavigatorFavorites()
            tsbtnFav.DropDown.Show(Cursor.Position)
        End If
    End Sub

    Private Sub AgregarAFavoritosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AgregarAFavoritosToolStripMenuItem1.Click
        ' Height - (Height - 60) is always 60. A form 1200 px wide therefore puts the dialog at
        ' (850, 60). With Manual start position these are screen coordinates, not offsets from
        ' this form.
        Dim frmAddFav As frmAddFavorites = New frmAddFavorites With {.StartPosition = FormStartPosition.Manual, .Location = New Point(Width - 350, Height - (Height - 60)), .url = getCurrentBrowser.Url.ToString(), .urlHost = getCurrentBrowser().Url.Host}
        frmAddFav.ShowDialog()
    End Sub

    Private Sub AbrirBarraDeFavoritosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirBarraDeFavoritosToolStripMenuItem.Click
        ' The "sys" user toggles the bar in the shared settings document. Any other user toggles
        ' it in their own file named pathUser\<user>Load.xml. Both files keep the flag as "True"
        ' or "False" in the first attribute of the root's third child node. Any node inserted
        ' before that child shifts the index and writes the wrong place.
        If My.Settings.CurrentUser = "sys" Then
            msBarFav.Visible = Not msBarFav.Visible
            linksBarToolStripMenuItem.Checked = msBarFav.Visible
            ' settings must already be loaded from settingsXml. It is saved straight back after
            ' each toggle, so the menu check and the file stay in step.
            settings.DocumentElement.ChildNodes(2).Attributes(0).Value = msBarFav.Visible.ToString()
            settings.Save(settingsXml)
        Else
            Dim settingsUser As XmlDocument = New XmlDocument
            ' The per-user file is loaded fresh on every toggle. If it does not exist, Load
            ' throws, and nothing here catches it.
            settingsUser.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            msBarFav.Visible = Not msBarFav.Visible
            linksBarToolStripMenuItem.Checked = msBarFav.Visible
            settingsUser.DocumentElement.ChildNodes(2).Attributes(0).Value = msBarFav.Visible.ToString()
            settingsUser.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
        End If
    End Sub
    ''' <summary>
    ''' The page is inserted at TabCount - 1, so the last existing tab stays last. With tabs A, B
    ''' and Last, the new page goes to index 2 and Last moves to 3. The control needs at least one
    ''' tab, otherwise the index is -1. The shared image list is reattached on every call.
    ''' </summary>
    Public Function addTabForm(tc As TabControl, tp As TabPage, name As String, imgNumber As Integer) As TabPage
        tc.ImageList = imgList
        tp.ImageIndex = imgNumber
        tp.Text = name
        tc.TabPages.Insert(tc.TabCount - 1, tp)
        tc.SelectedTab = tp
        If tp IsNot Nothing Then
            tp.ContextMenuStrip = Nothing
        End If
        Return tp
    End Function
    ''' <summary>
    ''' Items 0–2 of the favourites bar are left alone, and only the links from index 3 on change
    ''' style. With three or fewer items the loop does nothing. The three style handlers keep
    ''' exactly one of the three menu entries checked.
    ''' </summary>
    Private Sub OnlyImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlyImageToolStripMenuItem.Click
        For rows = 3 To msBarFav.Items.Count - 1
            msBarFav.Items(rows).DisplayStyle = ToolStripItemDisplayStyle.Image
        Next
        OnlyImageToolStripMenuItem.CheckState = CheckState.Checked
        OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        ImageAndTextToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub OnlyTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlyTextToolStripMenuItem.Click
        For rows = 3 To msBarFav.Items.Count - 1
            msBarFav.Items(rows).DisplayStyle = ToolStripItemDisplayStyle.Text
        Next
        OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        OnlyTextToolStripMenuItem.CheckState = CheckState.Checked
        ImageAndTextToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub ImageAndTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImageAndTextToolStripMenuItem.Click
        For rows = 3 To msBarFav.Items.Count - 1
            msBarFav.Items(rows).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Next
        OnlyImageToolStripMenuItem.CheckState = CheckState.Unchecked
        OnlyTextToolStripMenuItem.CheckState = CheckState.Unchecked
        ImageAndTextToolStripMenuItem.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Passes the current page's URL and host to the group dialog. Show(Me) opens it modeless and
    ''' owned by the main form. This duplicates the handlers for AddToMyGroupsToolStripMenuItem1 and
    ''' 2.
    ''' </summary>
    Private Sub MyGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MyGroupsToolStripMenuItem.Click
        Dim fa As New frmAddSitesGroup
        If getCurrentBrowser() IsNot Nothing Then
            fa.url = getCurrentBrowser.Url.ToString()
        End If
        If getCurrentBrowser() IsNot Nothing Then
            fa.nameSite = getCurrentBrowser.Url.Host
        End If
        fa.Show(Me)
    End Sub

    ''' <summary>
    ''' The side browser's status text is used as the URL. A host is filled in only when that text
    ''' parses as an absolute URI; otherwise nameSite stays unset.
    ''' </summary>
    Private Sub AddToMyGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToMyGroupsToolStripMenuItem.Click
        Dim fa As frmAddSitesGroup = New frmAddSitesGroup()
        If getCurrentBrowserSide() IsNot Nothing Then
            fa.url = getCurrentBrowserSide.StatusText
        End If
        Dim uriModal As Uri = Nothing
        If getCurrentBrowserSide() IsNot Nothing AndAlso Uri.TryCreate(getCurrentBrowserSide.StatusText, UriKind.Absolute, uriModal) Then
            fa.nameSite = uriModal.Host
        End If
        fa.Show(Me)
    End Sub

    Private Sub AddToMyGroupsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AddToMyGroupsToolStripMenuItem1.Click
        Dim fa As New frmAddSitesGroup
        If getCurrentBrowser() IsNot Nothing Then
            fa.url = getCurrentBrowser.Url.ToString()
        End If
        If getCurrentBrowser() IsNot Nothing Then
            fa.nameSite = getCurrentBrowser.Url.Host
        End If
        fa.Show(Me)
    End Sub

    Private Sub AddToMyGroupsToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles AddToMyGroupsToolStripMenuItem2.Click
        Dim fa As New frmAddSitesGroup
        If getCurrentBrowser() IsNot Nothing Then
            fa.url = getCurrentBrowser.Url.ToString()
        End If
        If getCurrentBrowser() IsNot Nothing Then
            fa.nameSite = getCurrentBrowser.Url.Host
        End If
        fa.Show(Me)
    End Sub


    Private Sub ImportExportUsersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles msImportExport.Click
        Dim fl2 As New frmUserImportExport
        fl2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilt on every opening. It clears the list, re-adds the fixed header item and a separator,
    ''' then lists today's visits by the current user in file order, then a separator and the "more
    ''' history" item. Adding an item is followed by a count check, and the loop exits once Count
    ''' passes 19. That gives 2 fixed items plus at most 18 history entries.
    ''' </summary>
    Private Sub tsNavigatorSiteIcon_ButtonClick(sender As Object, e As EventArgs) Handles tsNavigatorSiteIcon.DropDownOpening
        Dim historyDocXml As XmlDocument = New XmlDocument()
        historyDocXml.Load(historyXml)
        tsNavigatorSiteIcon.DropDownItems.Clear()
        tsNavigatorSiteIcon.DropDownItems.Add(RecentlyOpenToolStripMenuItem)
        tsNavigatorSiteIcon.DropDownItems.Add(New ToolStripSeparator)
        ' The loop casts every child of the history root to XmlElement, so the root must contain
        ' only elements; a comment node would throw InvalidCastException.
        For Each nodeHistory As XmlElement In historyDocXml.DocumentElement.ChildNodes
            Dim dateCurrent As DateTime
            ' When lastVisited does not parse, TryParse leaves DateTime.MinValue, which never
            ' equals today, so the entry is skipped.
            DateTime.TryParse(nodeHistory.GetAttribute("lastVisited"), dateCurrent)
            If dateCurrent.Date = Now.Date AndAlso dUserNameXml(nodeHistory.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                ' The fourth constructor argument sets the item's Name, so each entry carries its
                ' URL both as Name and as tooltip. All entries share items_Click_Menu as their
                ' click handler.
                Dim tsMiHistory As ToolStripMenuItem = New ToolStripMenuItem(nodeHistory.GetAttribute("friendlyName"), showIcon_Img(nodeHistory.GetAttribute("url")), New EventHandler(AddressOf items_Click_Menu), nodeHistory.GetAttribute("url"))
                tsMiHistory.ToolTipText = nodeHistory.GetAttribute("url")
                tsNavigatorSiteIcon.DropDownItems.Add(tsMiHistory)
                If tsNavigatorSiteIcon.DropDownItems.Count > 19 Then
                    Exit For
                End If
            End If
        Next
        tsNavigatorSiteIcon.DropDownItems.Add(New ToolStripSeparator)
        tsNavigatorSiteIcon.DropDownItems.Add(OpenMoreHistoryToolStripMenuItem)
    End Sub

    Private Sub SearchWordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchWordToolStripMenuItem.Click
        Dim frmFind As New frmFindWordOnBody
        frmFind.Show(Me)
    End Sub

    ''' <summary>
    ''' Toggles the side panel. Only on opening does it start tmOpenFav, with a 300 ms interval.
    ''' </summary>
    Private Sub OpenMoreHistoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenMoreHistoryToolStripMenuItem.Click
        If scMainBrowser.Panel2Collapsed Then
            scMainBrowser.Panel2Collapsed = False
            tmOpenFav.Interval = 300
            tmOpenFav.Start()
        Else
            scMainBrowser.Panel2Collapsed = True
        End If
    End Sub

    Private Sub btnFavClose_Click(sender As Object, e As EventArgs) Handles btnFavClose.Click
        If scMainBrowser.Panel2Collapsed = False Then
            scMainBrowser.Panel2Collapsed = True
        End If
    End Sub

    Private Sub btnCloseHistory_Click(sender As Object, e As EventArgs) Handles btnCloseHistory.Click
        If scMainBrowser.Panel2Collapsed = False Then
            scMainBrowser.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Back and forward are enabled from the current browser's history each time the context menu
    ''' opens, so they never show stale state.
    ''' </summary>
    Private Sub menuInsideNoLinkWb_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles menNoLinksCenter.Opening
        If getCurrentBrowser().CanGoBack Then
            BackwardToolStripMenuItem.Enabled = True
        Else
            BackwardToolStripMenuItem.Enabled = False
        End If
        If getCurrentBrowser().CanGoForward Then
            FowardToolStripMenuItem.Enabled = True
        Else
            FowardToolStripMenuItem.Enabled = False
        End If

    End Sub
    Private Sub TabManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TabManagerToolStripMenuItem.Click
        Dim fmTab As New frmTabManager
        fmTab.ShowDialog()
    End Sub

    ''' <summary>
    ''' Toggles the gallery panel. Opening calls showImageFromHistory and closing calls
    ''' closeShowGallery. Any error is shown with its source as the caption.
    ''' </summary>
    Private Sub tsbtnGallery_Click(sender As Object, e As EventArgs) Handles tsbtnGallery.Click
        Try
            If scBellanexBrowser.Panel1Collapsed Then
                scBellanexBrowser.Panel1Collapsed = False
                showImageFromHistory()
            Else
                scBellanexBrowser.Panel1Collapsed = True
                closeShowGallery()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen browser is handed to frmImagesListView through My.Settings.CurrentGecko before
    ''' the dialog opens. Any SelectedTabControl value other than "Center" selects the side browser.
    ''' </summary>
    Private Sub DownloadImagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadImagesToolStripMenuItem.Click
        If My.Settings.SelectedTabControl = "Center" Then
            My.Settings.CurrentGecko = getCurrentBrowser()
            Dim lstImg As New frmImagesListView
            lstImg.ShowDialog()
        Else
            My.Settings.CurrentGecko = getCurrentBrowserSide()
            Dim lstImg As New frmImagesListView
            lstImg.ShowDialog()
        End If
    End Sub

    Private Sub tsMediaFeatures_ButtonClick(sender As Object, e As EventArgs) Handles tsMediaFeatures.ButtonClick
        If tsMediaFeatures.HasDropDownItems Then
            tsMediaFeatures.DropDown.Show(Cursor.Position)
        End If
    End Sub

    Private Sub ManageBookmarksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManageBookmarksToolStripMenuItem.Click
        Try
            Dim organizerFav As New frmOrgFav
            organizerFav.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Queries shorter than three characters filter nothing, except the empty string. Filtering
    ''' removes nodes, so after narrowing from "goog" to "goo" the removed nodes stay gone. Clearing
    ''' the box rebuilds the tree through showHistory, resets the colours and collapses everything.
    ''' Top-level nodes are never filtered; only their descendants are searched.
    ''' </summary>
    Private Sub txtSearchTree_TextChanged(sender As Object, e As EventArgs) Handles txtSearchTree.TextChanged
        Try
            If txtSearchTree.Text.Length >= 3 Then
                For Each tn As TreeNode In historyTreeView.Nodes
                    FindInTreeView(tn.Nodes, txtSearchTree.Text.ToLower)
                Next
            ElseIf txtSearchTree.Text.Length = 0 Then
                showHistory()
                For Each tn As TreeNode In historyTreeView.Nodes
                    PaintInTreeView(tn.Nodes, txtSearchTree.Text.ToLower)
                Next
                historyTreeView.CollapseAll()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' The loop runs over a ToList snapshot, so removing nodes from tncoll does not break the
    ''' enumeration. Each match is highlighted and selected, and the last match visited stays
    ''' selected. A non-matching node is removed with its whole subtree, so a deeper match under it
    ''' is lost. Any exception silently ends the loop at that level.
    ''' </summary>
    Private Sub FindInTreeView(tncoll As TreeNodeCollection, strNode As String)
        Try
            For Each tn As TreeNode In tncoll.Cast(Of TreeNode)().ToList()
                If tn.Text.ToLower.Contains(strNode.ToLower) Then
                    tn.ForeColor = System.Drawing.Color.Black
                    tn.BackColor = System.Drawing.Color.Beige
                    tn.TreeView.SelectedNode = tn
                Else
                    tncoll.Remove(tn)
                End If
                FindInTreeView(tn.Nodes, strNode)
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Recursively restores black-on-white colours over the whole subtree, undoing the highlighting
    ''' done by FindInTreeView.
    ''' </summary>
    Private Sub PaintInTreeView(tncoll As TreeNodeCollection, strNode As String)
        Try
            For Each tn As TreeNode In tncoll
                tn.ForeColor = System.Drawing.Color.Black
                tn.BackColor = System.Drawing.Color.White
                PaintInTreeView(tn.Nodes, strNode)
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Function parseString(rtb As String) As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' Inserts the image by pasting it from the clipboard. It saves the clipboard's text, puts the
    ''' bitmap there, pastes it into rtb1 if the format is accepted, then clears and restores the
    ''' text. Only the text format survives; any other clipboard content is lost. If there was no
    ''' text, CStr gives an empty string, which SetText rejects. That exception lands in the empty
    ''' Catch, so the clipboard is left cleared.
    ''' </summary>
    Public Sub InsertPicture()

        Try
            Dim fp As New OpenFileDialog
            fp.Filter = "PNG (*.png), Bitmaps (*.bmp), GIFs (*.gif), JPEGs (*.jpg)|*.bmp;*.gif;*.jpg;*.png|PNGs (*.png)|*.png|Bitmaps (*.bmp)|*.bmp|GIFs (*.gif)|*.gif|JPEGs (*.jpg)|*.jpg"
            fp.FilterIndex = 1
            If fp.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim s As String = fp.FileName
                Dim tmp As Object = Clipboard.GetData(DataFormats.Text)
                Using pic As New Bitmap(s)
                    Clipboard.SetImage(pic)
                End Using
                Dim type As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)
                If rtb1.CanPaste(type) Then
                    rtb1.Paste(type)
                End If
                Clipboard.Clear()
                Clipboard.SetText(CStr(tmp))
            End If
        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Caches the selection's font family, colour and size in the shared fields that the style
    ''' buttons build new fonts from, and mirrors them into the font box, size box and colour
    ''' dialog. SelectionFont is Nothing when the selection mixes fonts. The first line then throws,
    ''' and all cached values keep their previous state.
    ''' </summary>
    Public Sub UpdateProperties()
        Try

            CurrentFont = rtb1.SelectionFont.FontFamily
            CurrentForeColor = rtb1.SelectionColor
            CurrentSize = rtb1.SelectionFont.Size


            cboFont.Text = CurrentFont.Name.ToString()
            nud1.Text = CurrentSize.ToString()
            cd1.Color = CurrentForeColor
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' The file name alone picks the format, and the chosen filter is ignored. EndsWith is
    ''' case-sensitive, so "notes.TXT" is saved as RTF, and only a lower-case ".txt" ending gives
    ''' plain text.
    ''' </summary>
    Public Sub SaveAsDocument()
        Dim dia As New SaveFileDialog
        dia.Filter = "Word Files|*.rtf|Notepad Files|*.txt"
        If dia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                If dia.FileName.EndsWith(".txt") Then
                    rtb1.SaveFile(dia.FileName, RichTextBoxStreamType.PlainText)
                Else
                    rtb1.SaveFile(dia.FileName)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The editor text is escaped with EscapeDataString and placed in the body parameter of a Gmail
    ''' compose URL with an empty subject. On any exception the message is shown and String.Empty is
    ''' returned.
    ''' </summary>
    Private Function loadPageGmail() As String
        Try
            Dim body As String = Uri.EscapeDataString(CStr(rtb1.Text))
            Dim linkGmail As String = String.Format("https://mail.google.com/mail/u/0/?view=cm&fs=1&to&su={0}&body={1}&ui=2&tf=1&shva=1", "", body)
            Return linkGmail
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return String.Empty
        End Try

    End Function
    ''' <summary>
    ''' The visibility test reads the VB default instance of frmLoadPopUp, not the new popUpMain.
    ''' The wait cursor is reset before ShowDialog, because ShowDialog blocks until the pop-up
    ''' closes.
    ''' </summary>
    Private Sub loadWebBrowser(url As String)
        Dim popUpMain As New frmLoadPopUp
        If frmLoadPopUp.Visible = False Then
            Me.Cursor = Cursors.WaitCursor
            popUpMain.url = url
            popUpMain.translation()
            popUpMain.pnT.Visible = False
            popUpMain.Icon = My.Resources.gmail
            popUpMain.Text = "Gmail"
            popUpMain.g1.Navigate(url)
            popUpMain.cb1.Visible = False
            Me.Cursor = Cursors.Default
            popUpMain.ShowDialog()
        End If
    End Sub
    Private Sub btnGmail_Click(sender As Object, e As EventArgs) Handles btnGmail.Click
        loadWebBrowser(loadPageGmail())
    End Sub

    ''' <summary>
    ''' Only lower-case ".rtf" and ".txt" endings load anything; any other name leaves the editor
    ''' unchanged.
    ''' </summary>
    Private Sub btnLoadFile_Click(sender As Object, e As EventArgs) Handles btnLoadFile.Click
        Dim dia As New OpenFileDialog
        dia.Filter = "Word Files|*.rtf|Notepad Files|*.txt"
        dia.RestoreDirectory = True
        If dia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If dia.FileName.EndsWith(".rtf") Then
                rtb1.LoadFile(dia.FileName, RichTextBoxStreamType.RichText)
            ElseIf dia.FileName.EndsWith(".txt") Then
                rtb1.LoadFile(dia.FileName, RichTextBoxStreamType.PlainText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turning bullets on also sets a 20-pixel indent, and turning them off resets it to 0. On an
    ''' exception the handler leaves before refreshing properties.
    ''' </summary>
    Private Sub btnBullet_Click(sender As Object, e As EventArgs) Handles btnBullet.Click
        Try
            If rtb1.SelectionBullet = True Then
                rtb1.BulletIndent = 0
                rtb1.SelectionBullet = False
            Else
                rtb1.BulletIndent = 20
                rtb1.SelectionBullet = True
            End If
        Catch
            Exit Sub
        End Try
        UpdateProperties()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave1.Click
        SaveAsDocument()
    End Sub

    Private Sub btnUndo_Click(sender As Object, e As EventArgs) Handles btnUndo.Click
        rtb1.Undo()
        UpdateProperties()
    End Sub

    Private Sub btnRedo_Click(sender As Object, e As EventArgs) Handles btnRedo.Click
        rtb1.Redo()
        UpdateProperties()
    End Sub

    ''' <summary>
    ''' Which split container collapses depends on whether the secondary browser's first panel is
    ''' shown. The editor text is cleared either way.
    ''' </summary>
    Private Sub btnCloseE_Click(sender As Object, e As EventArgs) Handles btnCloseE.Click
        If scSecondaryBrowser.Panel1Collapsed = False Then
            scSecondaryBrowser.Panel2Collapsed = True
        Else
            scAllBrowser.Panel2Collapsed = True
        End If
        rtb1.Clear()
    End Sub


    ''' <summary>
    ''' The style is compared for exact equality. A Bold+Italic selection is therefore "not bold"
    ''' and becomes plain Bold, because styles replace each other rather than combine. The new font
    ''' uses the family and size cached by the last UpdateProperties, not the live selection. The
    ''' italic, underline and strikeout handlers below follow the same rules.
    ''' </summary>
    Private Sub ButtonBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlod.Click
        Try
            If rtb1.SelectionFont.Style = FontStyle.Bold Then
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Regular)
            Else
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Bold)
            End If
        Catch
            Exit Sub
        End Try
        UpdateProperties()
    End Sub
    Private Sub ButtonItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItalic.Click
        Try
            If rtb1.SelectionFont.Style = FontStyle.Italic Then
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Regular)
            Else
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Italic)
            End If
        Catch
            Exit Sub
        End Try
        UpdateProperties()
    End Sub
    Private Sub ButtonUnderlined_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnderlined.Click
        Try
            If rtb1.SelectionFont.Style = FontStyle.Underline Then
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Regular)
            Else
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Underline)
            End If
        Catch
            Exit Sub
        End Try
        UpdateProperties()
    End Sub

    Private Sub ButtonStrikeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStrikeout.Click
        Try
            If rtb1.SelectionFont.Style = FontStyle.Strikeout Then
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Regular)
            Else
                rtb1.SelectionFont = New Font(CurrentFont, CurrentSize, FontStyle.Strikeout)
            End If
        Catch
            Exit Sub
        End Try
        UpdateProperties()
    End Sub


    ''' <summary>
    ''' Draws each font name in its own typeface at 14 pt, trying Regular, then Bold, then Italic.
    ''' If the family has none of these, or its name is not installed, or e.Index is -1, the draw
    ''' throws and the empty Catch leaves that item blank. The Finally block disposes the brush on
    ''' every path.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(ByVal sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles cboFont.DrawItem


        e.DrawBackground()

        'this will draw a box around the selected item
        If (e.State And DrawItemState.Focus) = DrawItemState.Focus Then
            e.DrawFocusRectangle()
        End If

        Dim brush As Brush = Nothing

        Try
            brush = New SolidBrush(e.ForeColor)

            Dim sName As String = CStr(cboFont.Items(e.Index))
            Dim sampleFont As Font = Nothing

            Using fam As New FontFamily(sName)

            If fam.IsStyleAvailable(FontStyle.Regular) Then
                sampleFont = New Font(fam, 14, FontStyle.Regular)
            Else
                If fam.IsStyleAvailable(FontStyle.Bold) Then
                    sampleFont = New Font(fam, 14, FontStyle.Bold)
                Else
                    If fam.IsStyleAvailable(FontStyle.Italic) Then
                        sampleFont = New Font(fam, 14, FontStyle.Italic)
                    End If
                End If
            End If

            'draw the font name
            e.Graphics.DrawString(sName, sampleFont, brush, e.Bounds)
            If sampleFont IsNot Nothing Then sampleFont.Dispose()
            End Using

        Catch ex As Exception

        Finally
            If brush IsNot Nothing Then
                brush.Dispose()
            End If
            brush = Nothing
        End Try
    End Sub
End Class
