' Builds the favorites link bar from an XML file and handles the right-click menu of its entries,
' the history tree, the bar-visibility toggles and the side menu's edit, file, help and navigation
' items. showFavOnLinkBar fills msBarFav. On each mouse-up over an entry, b_MouseUp stores the
' entry's text and URL in Name and adress. The context-menu handlers, renameLink and
' deleteFavoritFromBar then read those two values, so a mouse-up on an entry must come before
' those actions. Most commands call getSelectedBrowser and then act on getCurrentBrowser when it
' returns True, or on getCurrentBrowserSide when it returns False. Bar toggles write their new
' state back to a settings XML file chosen by the current user.
Imports System.IO

Imports Gecko
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Imports System.Xml
Imports System.Xml.Serialization
Imports System.Web

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Métodos"

    ''' <summary>
    ''' Rebuilds msBarFav from favXml and walks each child of the root element. A child with a
    ''' non-empty folderName becomes a drop-down item that holds its own child favorites. A child
    ''' with an empty folderName has its favorites placed straight on the bar. At both levels an
    ''' element is shown only if its UserName, passed through dUserNameXml, equals
    ''' My.Settings.CurrentUser. If favXml does not exist, nothing is cleared and the bar keeps its
    ''' old items.
    ''' </summary>
    Public Sub showFavOnLinkBar()
        Dim doc As New XmlDocument

        If File.Exists(favXml) Then
            doc.Load(favXml)
            msBarFav.Items.Clear()
            ' Items.Clear also removes the fixed items, so they are added back first and always
            ' lead the bar, ahead of every folder and favorite.
            msBarFav.Items.Add(tsBarFavorites)
            msBarFav.Items.Add(tsBarAddFav)
            msBarFav.Items.Add(ToolStripSeparator4)
            createBar()

            For Each folder As XmlElement In doc.DocumentElement.ChildNodes
                ' GetAttribute returns an empty string for a missing attribute. An element with no
                ' folderName attribute therefore takes the second branch, and its children go
                ' straight onto the bar.
                If Not folder.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(folder.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    Dim folderItem As New ToolStripMenuItem(folder.GetAttribute("folderName"), imgList.Images(1))
                    folderItem.ForeColor = My.Settings.foreColor
                    msBarFav.Items.Add(folderItem)

                    For Each fav As XmlElement In folder.ChildNodes
                        If dUserNameXml(fav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            ' The URL goes in as the item's Name (the fourth constructor argument)
                            ' and is also set as its ToolTipText. b_MouseUp reads the URL back
                            ' from ToolTipText, so the tooltip must keep holding the URL. A click
                            ' runs items_Click.
                            Dim favItem As New ToolStripMenuItem(fav.GetAttribute("name"), showIcon_Img(fav.GetAttribute("url")), New EventHandler(AddressOf items_Click), fav.GetAttribute("url"))
                            favItem.ToolTipText = fav.GetAttribute("url")
                            ' Favorites inside a folder drop-down use black text. Favorites on the
                            ' bar itself and folder headers use My.Settings.foreColor.
                            favItem.ForeColor = Color.Black
                            folderItem.DropDownItems.Add(favItem)
                            AddHandler favItem.MouseUp, AddressOf b_MouseUp
                        End If
                    Next
                ElseIf folder.GetAttribute("folderName").Equals(String.Empty) AndAlso dUserNameXml(folder.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    ' These favorites are appended after whatever folders came earlier in the
                    ' file, so the order of elements in favXml decides the order on the bar.
                    For Each fav As XmlElement In folder.ChildNodes
                        If dUserNameXml(fav.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            Dim favItem As New ToolStripMenuItem(fav.GetAttribute("name"), showIcon_Img(fav.GetAttribute("url")), New EventHandler(AddressOf items_Click), fav.GetAttribute("url"))
                            favItem.ToolTipText = fav.GetAttribute("url")
                            favItem.ForeColor = My.Settings.foreColor
                            msBarFav.Items.Add(favItem)
                            AddHandler favItem.MouseUp, AddressOf b_MouseUp
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on mouse-up with any button. It always records the entry's tooltip (its URL) in adress
    ''' and its text in Name. Only a right button opens favContextMenu at the cursor. Any exception,
    ''' such as a sender that cannot be cast to ToolStripMenuItem, is swallowed and nothing is
    ''' recorded.
    ''' </summary>
    Private Sub b_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim link As ToolStripMenuItem = sender
            adress = link.ToolTipText
            ' Together with adress, this text is matched later against the name and url attributes
            ' by the rename and delete routines.
            Name = link.Text
            If e.Button = Windows.Forms.MouseButtons.Right Then
                favContextMenu.Show(MousePosition)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows frmRenameSite modally. On OK, it renames the matching element in linksXml, saves the
    ''' file and sets Name to the new text, so a later rename or delete of the same entry matches.
    ''' If no element matches, the file is still saved unchanged. Any exception, including a missing
    ''' linksXml, is swallowed.
    ''' </summary>
    Private Sub renameLink()
        Dim renameForm As frmRenameSite
        Dim doc As XmlDocument

        Try
            renameForm = New frmRenameSite
            If renameForm.ShowDialog() = DialogResult.OK Then
                doc = New XmlDocument
                doc.Load(linksXml)

                For Each link As XmlElement In doc.DocumentElement.ChildNodes
                    ' Only direct children of the root are compared, with exact, case-sensitive
                    ' equality. Exit For stops at the first match, so a second element with the
                    ' same name and url keeps its old name.
                    If link.GetAttribute("name").Equals(Name) AndAlso link.GetAttribute("url").Equals(adress) Then
                        link.SetAttribute("name", renameForm.newName.Text)
                        Exit For
                    End If
                Next

                doc.Save(linksXml)
                Name = renameForm.newName.Text
            End If

            ' Close and Dispose run on both OK and Cancel. The IsNot Nothing test passes whenever
            ' this point is reached, because a failed constructor would already have jumped to the
            ' Catch.
            renameForm.Close()
            If renameForm IsNot Nothing Then
                renameForm.Dispose()
                renameForm = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes from favXml the favorites that match the entry last recorded by b_MouseUp, saving
    ''' the file after each removal, then refreshes the bar. There is no File.Exists check and no
    ''' Try here, so a missing or unreadable favXml raises an exception to the caller. Favorites are
    ''' searched only one level below the root's children, the same depth showFavOnLinkBar reads
    ''' them from.
    ''' </summary>
    Private Sub deleteFavoritFromBar()
        Dim query As String = String.Empty
        Dim doc As New XmlDocument
        doc.Load(favXml)

        Dim order As XmlElement = doc.DocumentElement
        For Each orderChildren As XmlElement In order.ChildNodes
            ' The entry's text and address, kept in Name and adress by b_MouseUp, are compared with
            ' the name and url attributes of the entries inside each folder that belong to the
            ' current user.
            For Each favChild As XmlElement In orderChildren.ChildNodes
                If favChild.GetAttribute("name").Equals(Name) AndAlso favChild.GetAttribute("url").Equals(adress) AndAlso dUserNameXml(favChild.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                    orderChildren.RemoveChild(favChild)
                    doc.Save(favXml)
                End If
            Next
        Next

        ' The bar is only rebuilt while it is shown; a hidden bar is rebuilt from the
        ' file when it is shown again.
        If msBarFav.Visible = True Then
            showFavOnLinkBar()
        End If
    End Sub

#End Region

#Region "Barra de Favoritos"

    ''' <summary>
    ''' Works together with deleteFavoritFromBar: changes made to favXml while the bar was hidden
    ''' appear here when Visible becomes True. Hiding the bar does not rebuild it.
    ''' </summary>
    Private Sub linkBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles msBarFav.VisibleChanged
        If msBarFav.Visible Then
            showFavOnLinkBar()
        End If
    End Sub

    ''' <summary>
    ''' adress is the URL of the bar entry last released with the mouse. Here it is navigated
    ''' without the IsValidUrl check that the other open items use.
    ''' </summary>
    Private Sub openToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openToolStripMenuItem1.Click
        getCurrentBrowser().Navigate(adress)
    End Sub

    Private Sub openInNewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openInNewTabToolStripMenuItem.Click
        ' getCurrentBrowser is called after addNewTab, so the address goes to whichever browser is
        ' current once the tab has been added.
        addNewTab()
        getCurrentBrowser().Navigate(adress)
    End Sub

    ''' <summary>
    ''' Wrapping the address in double quotes keeps a URL that contains spaces together as one
    ''' command-line argument.
    ''' </summary>
    Private Sub openInNewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openInNewWindowToolStripMenuItem.Click
        ' A new window is a new process, as the other "new window" items start it; the address is
        ' handed on as its argument.
        Process.Start(New ProcessStartInfo With {.FileName = Path.Combine(Environment.CurrentDirectory, "bellanex.exe"), .Arguments = """" & adress & """"})
    End Sub

    ''' <summary>
    ''' Opens frmOrgFav modally, so the main form waits until it closes. The rename items and the
    ''' other delete item do the same.
    ''' </summary>
    Private Sub deleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteToolStripMenuItem.Click
        Dim org As New frmOrgFav
        org.ShowDialog()
    End Sub

    Private Sub renameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renameToolStripMenuItem.Click
        Dim org As New frmOrgFav
        org.ShowDialog()
    End Sub

    ''' <summary>
    ''' AbrirVentanaLado runs first, and getCurrentBrowserSide is read after it. The address
    ''' therefore goes to the side browser that is current once AbrirVentanaLado has run.
    ''' </summary>
    Private Sub AbrirEnVentanaLadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnVentanaLadoToolStripMenuItem.Click
        AbrirVentanaLado()
        getCurrentBrowserSide().Navigate(adress)
    End Sub

    ''' <summary>
    ''' No address is passed, so the new process starts without an argument.
    ''' </summary>
    Private Sub openInNewWindowToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openInNewWindowToolStripMenuItem2.Click
        ' bellanex.exe is looked up in the current working directory, which may differ from the
        ' executable's folder.
        Process.Start(Path.Combine(Environment.CurrentDirectory, "bellanex.exe"))
    End Sub

    ''' <summary>
    ''' Only calls AbrirVentanaLado; no address is navigated.
    ''' </summary>
    Private Sub AbrirEnVentanaAbajoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnVentanaAbajoToolStripMenuItem1.Click
        AbrirVentanaLado()
    End Sub

    Private Sub renameToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renameToolStripMenuItem1.Click
        Dim org As New frmOrgFav
        org.ShowDialog()
    End Sub

    Private Sub deleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteToolStripMenuItem1.Click
        Dim org As New frmOrgFav
        org.ShowDialog()
    End Sub

    ''' <summary>
    ''' Does nothing when IsValidUrl rejects adress. Otherwise the URL goes to getCurrentBrowser
    ''' when getSelectedBrowser returns True, and to getCurrentBrowserSide when it returns False.
    ''' </summary>
    Private Sub openToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openToolStripMenuItem2.Click
        If IsValidUrl(adress) Then
            If getSelectedBrowser() Then
                getCurrentBrowser().Navigate(adress)
            Else
                getCurrentBrowserSide().Navigate(adress)
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the same IsValidUrl check, adress opens in a new tab through addNewTabUrl or
    ''' addNewTabUrlSide, chosen by getSelectedBrowser.
    ''' </summary>
    Private Sub openInNewWindowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openInNewWindowToolStripMenuItem1.Click
        If IsValidUrl(adress) Then
            If getSelectedBrowser() Then
                addNewTabUrl(adress)
            Else
                addNewTabUrlSide(adress)
            End If
        End If
    End Sub

    Private Sub AbrirEnVentanaAbajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnVentanaAbajoToolStripMenuItem.Click
        ' A new window is a new process, as the other "new window" items start it; the address is
        ' handed on as its argument.
        Process.Start(New ProcessStartInfo With {.FileName = Path.Combine(Environment.CurrentDirectory, "bellanex.exe"), .Arguments = """" & adress & """"})
    End Sub

    ''' <summary>
    ''' Same steps as the other side-window item: AbrirVentanaLado runs, then the side browser
    ''' navigates to adress.
    ''' </summary>
    Private Sub AbrirEnVentanaArribaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnVentanaArribaToolStripMenuItem.Click
        AbrirVentanaLado()
        getCurrentBrowserSide().Navigate(adress)
    End Sub

#End Region

#Region "Historial"

    ''' <summary>
    ''' Acts only when e.Clicks is 2, the second press of a double click. Node text that IsValidUrl
    ''' rejects is ignored. The empty Catch also absorbs the exception raised when no node is
    ''' selected, because SelectedNode is then Nothing.
    ''' </summary>
    Private Sub historyTreeView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles historyTreeView.MouseDown
        Try
            Dim url As String = String.Empty
            If e.Clicks = 2 Then
                If Not IsValidUrl(historyTreeView.SelectedNode.Text) Then
                    Exit Sub
                End If
                url = historyTreeView.SelectedNode.Text
                If getSelectedBrowser() Then
                    getCurrentBrowser().Navigate(url)
                Else
                    getCurrentBrowserSide().Navigate(url)
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same rule as the double-click path: the selected node's text must pass IsValidUrl
    ''' before it opens in the active pane.
    ''' </summary>
    Private Sub openToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openToolStripMenuItem3.Click
        Dim url As String = historyTreeView.SelectedNode.Text
        If IsValidUrl(url) Then
            If getSelectedBrowser() Then
                getCurrentBrowser().Navigate(url)
            Else
                getCurrentBrowserSide().Navigate(url)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The node text goes to addNewTabUrl or addNewTabUrlSide without an IsValidUrl check.
    ''' </summary>
    Private Sub openInNewTabToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openInNewTabToolStripMenuItem2.Click
        Dim url As String = historyTreeView.SelectedNode.Text
        If getSelectedBrowser() Then
            addNewTabUrl(url)
        Else
            addNewTabUrlSide(url)
        End If
    End Sub

    ''' <summary>
    ''' frmAddFavorites receives both the full text and the Host of the parsed Uri. It is shown
    ''' modeless, so the main form stays usable while it is open.
    ''' </summary>
    Private Sub tsAddToFavoritesFromHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsAddToFavoritesFromHistory.Click
        If historyTreeView.SelectedNode Is Nothing Then Exit Sub
        Dim url As String = historyTreeView.SelectedNode.Text
        ' Node text that is not an absolute URI is ignored.
        Dim siteUri As Uri = Nothing
        If Not Uri.TryCreate(url, UriKind.Absolute, siteUri) Then Exit Sub
        Dim addFav As New frmAddFavorites
        addFav.url = url
        addFav.urlHost = siteUri.Host
        addFav.Show()
    End Sub

    ''' <summary>
    ''' Handles tsdeleteHistory.Click; all the work is done in deleteHistory.
    ''' </summary>
    Private Sub deleteToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsdeleteHistory.Click
        deleteHistory()
    End Sub

#End Region

#Region "Ventana"

    ''' <summary>
    ''' Toggles the link bar, mirrors the new state in the menu check mark, and stores it as the
    ''' string True or False in the first attribute of the root's third child. The user "sys" writes
    ''' to settingsXml through the shared settings document. Any other user writes to
    ''' pathUser\&lt;user&gt;Load.xml, and if that file is missing nothing changes, not even the
    ''' bar. Making the bar visible fires linkBar_VisibleChanged, which rebuilds it before the file
    ''' is saved.
    ''' </summary>
    Private Sub linksBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles linksBarToolStripMenuItem.Click
        Dim documents As New Xml.XmlDocument

        If My.Settings.CurrentUser = "sys" Then
            settings.Load(settingsXml)
            msBarFav.Visible = Not msBarFav.Visible
            linksBarToolStripMenuItem.Checked = msBarFav.Visible

            ' Child index 2 holds the link bar's state. The menu bar uses index 0 and the command
            ' bar index 1, so the order of those elements must stay the same in both files.
            CType(settings.DocumentElement.ChildNodes(2).Attributes(0), XmlAttribute).Value = CType(msBarFav.Visible, String)
            settings.Save(settingsXml)
        Else
            If File.Exists(pathUser + "\" + My.Settings.CurrentUser + "Load.xml") Then
                documents.Load(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
                msBarFav.Visible = Not msBarFav.Visible
                linksBarToolStripMenuItem.Checked = msBarFav.Visible

                CType(documents.DocumentElement.ChildNodes(2).Attributes(0), XmlAttribute).Value = CType(msBarFav.Visible, String)
                documents.Save(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the link bar toggle, using child index 0 for msBarMenu. The
    ''' per-user branch has no File.Exists check, so a missing per-user file makes Load throw before
    ''' anything is toggled.
    ''' </summary>
    Private Sub menuBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBarToolStripMenuItem.Click
        Dim documents As New Xml.XmlDocument

        If My.Settings.CurrentUser = "sys" Then

            settings.Load(settingsXml)

            msBarMenu.Visible = Not msBarMenu.Visible
            menuBarToolStripMenuItem.Checked = msBarMenu.Visible

            settings.DocumentElement.ChildNodes(0).Attributes(0).Value = CType(msBarMenu.Visible, String)
            settings.Save(settingsXml)
        Else
            documents.Load(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
            msBarMenu.Visible = Not msBarMenu.Visible
            menuBarToolStripMenuItem.Checked = msBarMenu.Visible

            CType(documents.DocumentElement.ChildNodes(0).Attributes(0), XmlAttribute).Value = CType(msBarMenu.Visible, String)
            documents.Save(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern for tsBottom, using child index 1. As with the menu bar, the
    ''' per-user file is loaded without an existence check.
    ''' </summary>
    Private Sub commandBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles commandBarToolStripMenuItem.Click
        Dim documents As XmlDocument
        documents = New XmlDocument

        If My.Settings.CurrentUser = "sys" Then
            settings.Load(settingsXml)
            tsBottom.Visible = Not tsBottom.Visible
            commandBarToolStripMenuItem.Checked = tsBottom.Visible

            CType(settings.DocumentElement.ChildNodes(1).Attributes(0), XmlAttribute).Value = CType(tsBottom.Visible, String)

            settings.Save(settingsXml)
        Else

            documents.Load(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")

            tsBottom.Visible = Not tsBottom.Visible
            commandBarToolStripMenuItem.Checked = tsBottom.Visible

            CType(documents.DocumentElement.ChildNodes(1).Attributes(0), XmlAttribute).Value = CType(tsBottom.Visible, String)

            documents.Save(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
        End If
    End Sub

#End Region

#Region "Captura y Código Fuente"

    ''' <summary>
    ''' Copies the active browser's on-screen pixels into a bitmap, saves it in the user's
    ''' application data folder, then opens frmCaptureGlobalPage. Only what is visible on screen is
    ''' captured. When SelectedTabControl equals "Center" the center browser is used; any other
    ''' value selects the side browser.
    ''' </summary>
    Private Sub CapturarTodaLaPaginaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNavigatorWholePageEdit.Click
        ' When the edit drop-down button is pressed, its drop-down gets AutoClose before the
        ' screen is read.
        If tsNavigatorCoreEdit.DropDownButtonPressed Then
            tsNavigatorCoreEdit.DropDown.AutoClose = True
        End If

        If My.Settings.SelectedTabControl = "Center" Then
            Dim capturePath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\CapturaTemporal.bmp"
            ' The bitmap is HTTOP pixels smaller than the client area in width and height. The
            ' copied block is HTTOP smaller than the full control size and starts at the control's
            ' top-left screen point. Pixels that fall outside the bitmap are clipped.
            Dim capture As New Bitmap(getCurrentBrowser().ClientRectangle.Width - HTTOP, getCurrentBrowser().ClientRectangle.Height - HTTOP)
            Dim gr As Graphics = Graphics.FromImage(capture)
            gr.CopyFromScreen(getCurrentBrowser().PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(getCurrentBrowser().Width - HTTOP, getCurrentBrowser().Height - HTTOP))
            ' Every capture overwrites the same CapturaTemporal.bmp path, after osPath is applied.
            ' The file is written and released before the capture form opens.
            capture.Save(osPath(capturePath))
            gr.Dispose()
            capture.Dispose()
            Dim captureForm As New frmCaptureGlobalPage
            captureForm.Show(Me)
        Else
            Dim capturePath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\CapturaTemporal.bmp"
            Dim capture As New Bitmap(getCurrentBrowserSide().ClientRectangle.Width - HTTOP, getCurrentBrowserSide().ClientRectangle.Height - HTTOP)
            Dim gr As Graphics = Graphics.FromImage(capture)
            gr.CopyFromScreen(getCurrentBrowserSide().PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(getCurrentBrowserSide().Width - HTTOP, getCurrentBrowserSide().Height - HTTOP))
            capture.Save(osPath(capturePath))
            gr.Dispose()
            capture.Dispose()
            Dim captureForm As New frmCaptureGlobalPage
            captureForm.Show(Me)
        End If
    End Sub

    Private Sub TomarFotoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNavigatorRegionPageEdit.Click
        Dim snapshot As New frm1
        snapshot.Show()
        If Not scSecondaryBrowser.Panel2Collapsed Then
            scSecondaryBrowser.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the active browser's selection to the clipboard, replacing what it held, and pastes
    ''' it into rtb1. The branches then make sure scAllBrowser's Panel2 and scSecondaryBrowser's
    ''' Panel2 are shown. If the whole secondary area was collapsed, it opens showing only Panel2.
    ''' If Panel1 of scSecondaryBrowser was visible, Panel2 is added beside it. If Panel2 was
    ''' already alone, it stays that way.
    ''' </summary>
    Private Sub CopiarSeleccionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNavigatorSelectionEdit.Click
        If My.Settings.SelectedTabControl = "Center" Then
            getCurrentBrowser().CopySelection()
            rtb1.Paste()
            If scAllBrowser.Panel2Collapsed Then
                scAllBrowser.Panel2Collapsed = False
                scSecondaryBrowser.Panel2Collapsed = False
                scSecondaryBrowser.Panel1Collapsed = True
            ElseIf Not scAllBrowser.Panel2Collapsed AndAlso Not scSecondaryBrowser.Panel1Collapsed Then
                scSecondaryBrowser.Panel2Collapsed = False
            ElseIf Not scAllBrowser.Panel2Collapsed AndAlso Not scSecondaryBrowser.Panel2Collapsed AndAlso scSecondaryBrowser.Panel1Collapsed Then
                scSecondaryBrowser.Panel1Collapsed = True
                scSecondaryBrowser.Panel2Collapsed = False
            End If
            scSecondaryBrowser.Panel2Collapsed = False
        Else
            getCurrentBrowserSide().CopySelection()
            rtb1.Paste()
            If scAllBrowser.Panel2Collapsed Then
                scAllBrowser.Panel2Collapsed = False
                scSecondaryBrowser.Panel2Collapsed = False
                scSecondaryBrowser.Panel1Collapsed = True
            ElseIf Not scAllBrowser.Panel2Collapsed AndAlso Not scSecondaryBrowser.Panel1Collapsed Then
                scSecondaryBrowser.Panel2Collapsed = False
            ElseIf Not scAllBrowser.Panel2Collapsed AndAlso Not scSecondaryBrowser.Panel2Collapsed AndAlso scSecondaryBrowser.Panel1Collapsed Then
                scSecondaryBrowser.Panel1Collapsed = True
                scSecondaryBrowser.Panel2Collapsed = False
            End If
        End If

        ' After the paste, rtb1's selection font is set to Verdana 9 and cboFont shows Verdana.
        ' BindCombo runs, and nud1 is limited to the range 7 to 48.
        cboFont.Text = "Verdana"
        rtb1.SelectionFont = New Font("Verdana", 9.0F)
        BindCombo()
        nud1.Maximum = 48
        nud1.Minimum = 7
        ToolTips()
    End Sub

    ''' <summary>
    ''' Shows the default frmSourceUrl instance and has its GeckoSource view the source of
    ''' getCurrentBrowser's URL. The wait cursor is reset on both the normal path and the error
    ''' path. Any exception is shown in a message box.
    ''' </summary>
    Private Sub CodigoFuenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNavigatorSourceEdit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            My.Forms.frmSourceUrl.ShowIcon = False
            My.Forms.frmSourceUrl.Show()
            My.Forms.frmSourceUrl.GeckoSource.ViewSource(getCurrentBrowser().Url.ToString())
            My.Forms.frmSourceUrl.GeckoSource.Dock = DockStyle.Bottom
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

#End Region

#Region "Pestañas"

    ''' <summary>
    ''' Closes the tab at tcCenter200's selected index; only the center tab control is affected.
    ''' </summary>
    Private Sub CerrarPestañaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CerrarPestañaToolStripMenuItem.Click
        closeTab(tcCenter200.SelectedIndex)
    End Sub

    Private Sub CloseOtherTabsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The loop runs down from TabCount - 2, so the last tab page is never closed, and the selected
        ' tab is skipped. Any failure, such as a page whose first control is not a
        ' GeckoWebBrowser, ends the loop.
        For index As Integer = tcCenter200.TabCount - 2 To 0 Step -1
            Try
                Dim browser As GeckoWebBrowser = CType(tcCenter200.TabPages(index).Controls(0), GeckoWebBrowser)
                If browser IsNot Nothing AndAlso tcCenter200.SelectedIndex <> index Then
                    browser.Stop()
                    tcCenter200.TabPages.RemoveAt(index)
                ElseIf browser Is Nothing AndAlso tcCenter200.SelectedIndex <> index Then
                    tcCenter200.TabPages.RemoveAt(index)
                End If
            Catch
                Exit For
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Passes getCurrentBrowser's URL and host to frmAddFavorites, which opens centered on its
    ''' parent and modeless. An empty URL string opens nothing.
    ''' </summary>
    Private Sub AgregarAFavoritosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarAFavoritosToolStripMenuItem.Click
        If getCurrentBrowser() IsNot Nothing AndAlso getCurrentBrowser().Url.ToString() <> "" Then
            Dim addFav As New frmAddFavorites With {.url = getCurrentBrowser().Url.ToString(), .urlHost = getCurrentBrowser().Url.Host, .StartPosition = FormStartPosition.CenterParent}
            addFav.Show()
        End If
    End Sub

    Private Sub RecargarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecargarToolStripMenuItem.Click
        If getCurrentBrowser() IsNot Nothing Then
            getCurrentBrowser().Reload()
        End If
    End Sub

    ''' <summary>
    ''' Like the close-other-tabs loop, this stops at TabCount - 2, so the last tab page is never
    ''' reloaded. TryCast skips pages whose first control is not a GeckoWebBrowser instead of
    ''' throwing.
    ''' </summary>
    Private Sub ReloadAllTabsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadAllTabsToolStripMenuItem.Click
        For index As Integer = 0 To tcCenter200.TabCount - 2
            Dim browser As GeckoWebBrowser = TryCast(tcCenter200.TabPages(index).Controls(0), GeckoWebBrowser)
            If browser IsNot Nothing Then
                browser.Reload()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds a new empty tab to the center or side control, depending on what getSelectedBrowser
    ''' returns.
    ''' </summary>
    Private Sub closeTabToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeTabToolStripMenuItem1.Click
        If getSelectedBrowser() Then
            addNewTab()
        Else
            addNewTabSide()
        End If
    End Sub

    ''' <summary>
    ''' Only the URL is passed to addNewSilentTab; no other state of the current page is handed
    ''' over.
    ''' </summary>
    Private Sub DuplicateTabToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateTabToolStripMenuItem.Click
        If getCurrentBrowser() IsNot Nothing Then
            Dim url As String = getCurrentBrowser().Url.ToString()
            addNewSilentTab(url)
        End If
    End Sub

    ''' <summary>
    ''' Duplicates into a separate process whose argument is the quoted AbsoluteUri of the current
    ''' URL. With no current browser, the process starts with an empty argument string.
    ''' </summary>
    Private Sub duplicateTabToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles duplicateTabToolStripMenuItem1.Click
        Dim exePath As String = Path.Combine(Environment.CurrentDirectory, "bellanex.exe")
        Dim url As String = String.Empty
        If getCurrentBrowser() IsNot Nothing Then
            url = """" & getCurrentBrowser().Url.AbsoluteUri & """"
        End If
        Process.Start(New ProcessStartInfo With {.FileName = exePath, .Arguments = url})
    End Sub

    Private Sub NuevaVentanaAbajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevaVentanaAbajoToolStripMenuItem.Click
        AbrirVentanaLado()
    End Sub

#End Region

#Region "Edición"

    ''' <summary>
    ''' Cut checks CanCutSelection first, while copy and paste call straight through to the chosen
    ''' browser.
    ''' </summary>
    Private Sub cutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideCut.Click
        If getSelectedBrowser() Then
            If getCurrentBrowser().CanCutSelection Then
                getCurrentBrowser().CutSelection()
            End If
        Else
            If getCurrentBrowserSide().CanCutSelection Then
                getCurrentBrowserSide().CutSelection()
            End If
        End If
    End Sub

    Private Sub copyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideCopy.Click
        If getSelectedBrowser() Then
            getCurrentBrowser().CopySelection()
        Else
            getCurrentBrowserSide().CopySelection()
        End If
    End Sub

    Private Sub pasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSidePaste.Click
        If getSelectedBrowser() Then
            getCurrentBrowser().Paste()
        Else
            getCurrentBrowserSide().Paste()
        End If
    End Sub

    ''' <summary>
    ''' Select all is the only edit item that checks the chosen browser for Nothing before calling
    ''' it.
    ''' </summary>
    Private Sub selectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideSelectAll.Click
        If getSelectedBrowser() Then
            If getCurrentBrowser() IsNot Nothing Then
                getCurrentBrowser().SelectAll()
            End If
        Else
            If getCurrentBrowserSide() IsNot Nothing Then
                getCurrentBrowserSide().SelectAll()
            End If
        End If
    End Sub

#End Region

#Region "Archivo"

    ''' <summary>
    ''' Print and print preview both load the active page's URL into frmPrintPreview's
    ''' wbPrintPreview by navigating to it, then show the form modeless.
    ''' </summary>
    Private Sub printToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSidePrint.Click
        Dim preview As New frmPrintPreview
        If getSelectedBrowser() Then
            preview.wbPrintPreview.Navigate(getCurrentBrowser().Url.ToString())
        Else
            preview.wbPrintPreview.Navigate(getCurrentBrowserSide().Url.ToString())
        End If
        preview.Show()
    End Sub

    Private Sub printPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSidePrintPreview.Click
        Dim preview As New frmPrintPreview
        If getSelectedBrowser() Then
            preview.wbPrintPreview.Navigate(getCurrentBrowser().Url.ToString())
        Else
            preview.wbPrintPreview.Navigate(getCurrentBrowserSide().Url.ToString())
        End If
        preview.Show()
    End Sub

    Private Sub propertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideProperties.Click
        If getSelectedBrowser() Then
            getCurrentBrowser().ShowPageProperties()
        Else
            getCurrentBrowserSide().ShowPageProperties()
        End If
    End Sub

    ''' <summary>
    ''' The filter only offers extensions; the chosen path goes straight to the active browser's
    ''' SaveDocument. Cancel saves nothing.
    ''' </summary>
    Private Sub showSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideSaveAs.Click
        Dim saveDialog As New SaveFileDialog
        saveDialog.Filter = "HTML Files (*.html)|*.html|HTM Files (*.htm)|*.htm|Text Files (*.txt)|*.txt"
        If saveDialog.ShowDialog() = DialogResult.OK Then
            If getSelectedBrowser() Then
                getCurrentBrowser().SaveDocument(saveDialog.FileName)
            Else
                getCurrentBrowserSide().SaveDocument(saveDialog.FileName)
            End If
        End If
    End Sub

#End Region

#Region "Ventana de Ayuda"

    Private Sub helpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideHelp.Click
        Dim frmHelp As New frmFeedback
        frmHelp.ShowDialog()
    End Sub

    ''' <summary>
    ''' The active browser is stored in My.Settings.CurrentGecko before the dialog opens. The
    ''' security info and cookie items hand it over the same way.
    ''' </summary>
    Private Sub aboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideAcercaDe.Click
        If getSelectedBrowser() Then
            My.Settings.CurrentGecko = getCurrentBrowser()
        Else
            My.Settings.CurrentGecko = getCurrentBrowserSide()
        End If
        Dim about As New frmAbout
        about.ShowDialog()
    End Sub

    Private Sub InformaciónDeSeguridadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideSecurityInfo.Click
        If getSelectedBrowser() Then
            My.Settings.CurrentGecko = getCurrentBrowser()
        Else
            My.Settings.CurrentGecko = getCurrentBrowserSide()
        End If

        Dim secure As New frmSecureWeb
        secure.ShowDialog()
    End Sub

#End Region

#Region "Ventana de Favoritos"

    Private Sub organizeFavoritsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideOrganizeFav.Click
        Dim org As New frmOrgFav
        org.Show()
    End Sub

    ''' <summary>
    ''' Uses the default frmCookieViewer instance, reached through the form's type name, instead of
    ''' a new one. It fills that instance with security info and cookies for the active browser
    ''' before showing it modally.
    ''' </summary>
    Private Sub tsbtnSecureWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSecureWeb.Click
        Dim cookieForm As frmCookieViewer = frmCookieViewer

        If getSelectedBrowser() Then
            My.Settings.CurrentGecko = getCurrentBrowser()
            cookieForm.getSecurityInfo(getCurrentBrowser())
            cookieForm.LoadCookies()
            cookieForm.ShowDialog()
        Else
            My.Settings.CurrentGecko = getCurrentBrowserSide()
            cookieForm.getSecurityInfo(getCurrentBrowserSide())
            cookieForm.LoadCookies()
            cookieForm.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Both the favorites and history items set scMainBrowser's Panel1 from the state of Panel2. If
    ''' Panel2 is collapsed, Panel1 is shown; otherwise Panel1 is collapsed, and the SplitContainer
    ''' then shows Panel2 alone.
    ''' </summary>
    Private Sub favoritesViewMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideSeeFav.Click
        If scMainBrowser.Panel2Collapsed = True Then
            scMainBrowser.Panel1Collapsed = False
        Else
            scMainBrowser.Panel1Collapsed = True
        End If

    End Sub

    Private Sub historyViewMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideSeeHistory.Click
        If scMainBrowser.Panel2Collapsed = True Then
            scMainBrowser.Panel1Collapsed = False
        Else
            scMainBrowser.Panel1Collapsed = True
        End If
    End Sub

#End Region

#Region "Ventana Cookies"

    Private Sub deleteBrowserHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideDeleteHistory.Click
        Dim deleteForm As New frmDeleteHistory
        deleteForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Creates a new frmCookieViewer and passes it My.Settings.CurrentGecko. It does not call
    ''' LoadCookies before showing the dialog.
    ''' </summary>
    Private Sub internetOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideCookiesExplorer.Click

        If getSelectedBrowser() Then
            My.Settings.CurrentGecko = getCurrentBrowser()
        Else
            My.Settings.CurrentGecko = getCurrentBrowserSide()
        End If

        Dim cook As New frmCookieViewer
        cook.getSecurityInfo(My.Settings.CurrentGecko)
        cook.ShowDialog()
    End Sub

#End Region

#Region "Vistas Deshacer y Rehacer"

    ''' <summary>
    ''' Back and forward first check CanGoBack or CanGoForward on the chosen browser, so at either
    ''' end of the history the click does nothing.
    ''' </summary>
    Private Sub backToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideGoBack.Click
        If getSelectedBrowser() Then
            If getCurrentBrowser.CanGoBack Then
                getCurrentBrowser().GoBack()
            End If
        Else
            If getCurrentBrowserSide.CanGoBack Then
                getCurrentBrowserSide().GoBack()
            End If

        End If
    End Sub

    Private Sub forwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSideGoFwd.Click
        If getSelectedBrowser() Then
            If getCurrentBrowser.CanGoForward Then
                getCurrentBrowser().GoForward()
            End If
        Else
            If getCurrentBrowserSide.CanGoForward Then
                getCurrentBrowserSide().GoForward()
            End If
        End If
    End Sub

#End Region

End Class
