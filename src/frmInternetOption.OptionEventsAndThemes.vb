' Handles the events of the options window. Each setting control writes its value either to
' My.Settings or to the first attribute of a child node, chosen by position, in an XML settings
' file, and then calls savedShow. User "sys" uses the settingsXml file; every other user uses a
' file named after that user. The capture, copy and source buttons send the center or side tab
' control of frmMain to frmChooseTabPage. Other buttons open dialogs or show and hide panels on
' frmMain. The XML handlers share the settings document and always load it, change one node, then
' save it, in that order.
Imports System.Xml
Partial Public Class frmInternetOption
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Stopping the timer first means each start gives one capture. Both branches do the same work
    ''' on different tab controls, chosen by My.Settings.SelectedTabControl. They copy the screen
    ''' area under the current browser into a bitmap, save it as CapturaTemporal.bmp in the user's
    ''' application data folder, and open frmCaptureGlobalPage.
    ''' </summary>
    Private Sub tmPic_Tick(sender As Object, e As EventArgs) Handles tmPic.Tick
        tmPic.Stop()

        Dim myPath As String

        If My.Settings.SelectedTabControl = "Center" Then
            myPath = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\CapturaTemporal.bmp"
            ' The bitmap is 12 pixels narrower and shorter than the browser's client area, so a
            ' client area of 800 by 600 gives a 788 by 588 bitmap.
            Dim bmp As Bitmap = New Bitmap(frmBrowser.getCurrentBrowser(frmMain.tcCenter200).ClientRectangle.Width - 12, frmBrowser.getCurrentBrowser(frmMain.tcCenter200).ClientRectangle.Height - 12)
            Dim g As Graphics = Graphics.FromImage(bmp)
            ' CopyFromScreen reads pixels from the screen, not from the control, so anything drawn
            ' over the browser at that moment is captured too. The source corner is the browser's
            ' top-left point converted to screen coordinates.
            g.CopyFromScreen(frmBrowser.getCurrentBrowser(frmMain.tcCenter200).PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Width - 12, frmBrowser.getCurrentBrowser(frmMain.tcCenter200).Height - 12))
            bmp.Save(osPath(myPath))
            ' The Graphics and Bitmap are disposed only after Save, which needs the bitmap, and
            ' the file is fully written before frmCaptureGlobalPage opens.
            g.Dispose()
            bmp.Dispose()
            Dim frm As New frmCaptureGlobalPage
            frm.Show()
        Else
            myPath = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\CapturaTemporal.bmp"
            Dim bmp As Bitmap = New Bitmap(frmBrowser.getCurrentBrowser(frmMain.tcSide200).ClientRectangle.Width - 12, frmBrowser.getCurrentBrowser(frmMain.tcSide200).ClientRectangle.Height - 12)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(frmBrowser.getCurrentBrowser(frmMain.tcSide200).PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(frmBrowser.getCurrentBrowser(frmMain.tcSide200).Width - 12, frmBrowser.getCurrentBrowser(frmMain.tcSide200).Height - 12))
            bmp.Save(osPath(myPath))
            g.Dispose()
            bmp.Dispose()
            Dim frm As New frmCaptureGlobalPage
            frm.Show()

        End If

    End Sub

    ''' <summary>
    ''' When getSelectedBrowser returns True the center tab control is used, otherwise the side one.
    ''' In both branches translation runs before the page names are loaded.
    ''' </summary>
    Private Sub btnCapturePart_Click(sender As Object, e As EventArgs) Handles btnCapturePart.Click
        If getSelectedBrowser() Then
            frmChooseTabPage.translation()
            frmChooseTabPage.loadPagesName1(frmMain.tcCenter200)

        Else
            frmChooseTabPage.translation()
            frmChooseTabPage.loadPagesName1(frmMain.tcSide200)

        End If
    End Sub

    Private Sub btnCopySelection_Click(sender As Object, e As EventArgs) Handles btnCopySelection.Click

        If getSelectedBrowser() Then
            frmChooseTabPage.translation()
            frmChooseTabPage.loadPagesName3(frmMain.tcCenter200)
        Else
            frmChooseTabPage.translation()
            frmChooseTabPage.loadPagesName3(frmMain.tcSide200)
        End If
    End Sub
    Private Sub btnTextEditor_Click(sender As Object, e As EventArgs) Handles btnTextEditor.Click
        ' RunSynchronously runs the lambda on the calling UI thread, so frmMain's controls are
        ' changed on the thread that owns them. By the time Wait is reached the task has already
        ' finished.
        Dim newTask As New System.Threading.Tasks.Task(
       Sub()
           ' When the whole secondary area of scAllBrowser is hidden, it is shown with only Panel2
           ' of scSecondaryBrowser open. When it is already shown, both panels of
           ' scSecondaryBrowser are opened.
           If frmMain.scAllBrowser.Panel2Collapsed = True Then
               frmMain.scAllBrowser.Panel2Collapsed = False

               frmMain.scSecondaryBrowser.Panel2Collapsed = False
               frmMain.scSecondaryBrowser.Panel1Collapsed = True
           Else
               frmMain.scAllBrowser.Panel2Collapsed = False
               frmMain.scSecondaryBrowser.Panel2Collapsed = False
               frmMain.scSecondaryBrowser.Panel1Collapsed = False

           End If
           frmMain.cboFont.Text = "Verdana"
           frmMain.rtb1.SelectionFont = New Font("Verdana", 9)
           frmMain.BindCombo()
           frmMain.paintAllButtonEditor()
           ' These bounds apply to frmMain's own nud1, a different control from this form's nud1,
           ' and limit it to 7 through 64.
           frmMain.nud1.Maximum = 64
           frmMain.nud1.Minimum = 7
           frmMain.ToolTips()
       End Sub)
        newTask.RunSynchronously()
        newTask.Wait()
        If newTask.IsCompleted Then
            newTask.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The default cursor is restored on both the normal path and the Catch path. Any exception
    ''' from loading the page names is swallowed without a message. Here the routing follows
    ''' My.Settings.SelectedTabControl, not getSelectedBrowser.
    ''' </summary>
    Private Sub btnSource_Click(sender As Object, e As EventArgs) Handles btnSource.Click
        Try

            Cursor = Cursors.WaitCursor
            If My.Settings.SelectedTabControl = "Center" Then
                frmChooseTabPage.translation()
                frmChooseTabPage.loadPagesName2(frmMain.tcCenter200)
            Else
                frmChooseTabPage.translation()
                frmChooseTabPage.loadPagesName2(frmMain.tcSide200)
            End If
            Cursor = Cursors.Default
        Catch

            Cursor = Cursors.Default
        End Try

    End Sub


    Private Sub btnWholeScreen_Click(sender As Object, e As EventArgs) Handles btnWholeScreen.Click
        If My.Settings.SelectedTabControl = "Center" Then
            frmChooseTabPage.translation()
            frmChooseTabPage.loadPagesName(frmMain.tcCenter200)
        Else
            frmChooseTabPage.translation()
            frmChooseTabPage.loadPagesName(frmMain.tcSide200)
        End If
    End Sub
    ''' <summary>
    ''' The home page is kept in the first attribute of child node 5. For any user other than "sys",
    ''' the file name is path followed directly by the user name and Load.xml. For user guest this
    ''' is path &amp; "guestLoad.xml", so any separator must already be at the end of path.
    ''' </summary>
    Private Sub btnCurrentUrl_Click(sender As Object, e As EventArgs) Handles btnCurrentUrl.Click
        If My.Settings.CurrentUser = "sys" Then
            ' An empty text box ends the handler early, leaving the file and the saved indicator
            ' untouched.
            If Not System.IO.File.Exists(settingsXml) OrElse txtUrlHome.Text.Equals(String.Empty) Then
                Exit Sub
            End If
            ' The shared document is reloaded from disk before each change, so the write starts
            ' from the file's current content rather than from whatever an earlier handler left in
            ' memory.
            settings.Load(settingsXml)
            settings.DocumentElement.ChildNodes(5).Attributes(0).InnerText = txtUrlHome.Text
            ' If cbBellanexHP was checked, clearing it raises its CheckedChanged handler. That
            ' handler writes False to node 14 and, because the box is not empty, keeps the typed
            ' address.
            cbBellanexHP.Checked = False
            settings.Save(settingsXml)
        Else
            If Not System.IO.File.Exists(settingsXml) OrElse txtUrlHome.Text.Equals(String.Empty) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(5).Attributes(0).InnerText = txtUrlHome.Text
            cbBellanexHP.Checked = False
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")
        End If
        savedShow()
    End Sub

    ''' <summary>
    ''' Checked.ToString stores the text True or False, a form that CBool can read back.
    ''' </summary>
    Private Sub cbDeleteHistory_CheckedChanged(sender As Object, e As EventArgs) Handles cbDeleteHistory.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(settingsXml)
            settings.DocumentElement.ChildNodes(4).Attributes(0).Value = cbDeleteHistory.Checked.ToString
            settings.Save(settingsXml)
        Else
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(4).Attributes(0).Value = cbDeleteHistory.Checked.ToString
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")
        End If
        savedShow()
    End Sub

    Private Sub cbPopUp_CheckedChanged(sender As Object, e As EventArgs) Handles cbPopUp.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(settingsXml)
            ' Nodes are addressed by position only. Inserting or reordering children of the root
            ' element would make this write land on a different setting.
            settings.DocumentElement.ChildNodes(12).Attributes(0).Value = cbPopUp.Checked.ToString
            settings.Save(settingsXml)
        Else
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(12).Attributes(0).Value = cbPopUp.Checked.ToString
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")
        End If
        savedShow()
    End Sub

    Private Sub cbCloseAllTab_CheckedChanged(sender As Object, e As EventArgs) Handles cbCloseAllTab.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(settingsXml)
            settings.DocumentElement.ChildNodes(7).Attributes(0).Value = cbCloseAllTab.Checked.ToString
            settings.Save(settingsXml)
        Else
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(7).Attributes(0).Value = cbCloseAllTab.Checked.ToString
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")
        End If
        savedShow()
    End Sub
    ''' <summary>
    ''' ShowDialog blocks this handler until frmDeleteHistory closes.
    ''' </summary>
    Private Sub btnDeleteHistory_Click(sender As Object, e As EventArgs) Handles btnDeleteHistory.Click
        Dim dlh As New frmDeleteHistory
        dlh.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handler writes about:blank to node 5 and puts the same text in the box, so the box
    ''' matches the file. Clearing cbBellanexHP then runs its handler, which stores False in node 14
    ''' and leaves about:blank in place because the box is not empty.
    ''' </summary>
    Private Sub btnBlankUrl_Click(sender As Object, e As EventArgs) Handles btnBlankUrl.Click
        If My.Settings.CurrentUser = "sys" Then
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(settingsXml)
            settings.DocumentElement.ChildNodes(5).Attributes(0).Value = "about:blank"
            settings.Save(settingsXml)
            txtUrlHome.Text = "about:blank"
            cbBellanexHP.Checked = False
        Else
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(5).Attributes(0).Value = "about:blank"
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")
            txtUrlHome.Text = "about:blank"
            cbBellanexHP.Checked = False
        End If
        savedShow()
    End Sub

    Private Sub cbScroll_CheckedChanged(sender As Object, e As EventArgs) Handles cbScroll.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(settingsXml)
            ' Same load, change and save sequence, for the first attribute of node 13.
            settings.DocumentElement.ChildNodes(13).Attributes(0).Value = cbScroll.Checked.ToString
            settings.Save(settingsXml)
        Else
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(13).Attributes(0).Value = cbScroll.Checked.ToString
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")
        End If
        savedShow()
    End Sub
    Private Sub btnDual_Click(sender As System.Object, e As System.EventArgs) Handles btnDual.Click
        Dim newtask As New System.Threading.Tasks.Task(
      Sub()
          frmMain.AbrirVentanaLado()
      End Sub)
        ' The lambda runs on this UI thread before RunSynchronously returns, so opening the side
        ' window happens before the handler ends.
        newtask.RunSynchronously()
        newtask.Wait()
        If newtask.IsCompleted Then
            newtask.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The gallery panel is toggled: a collapsed Panel1 is opened and filled from history, and an
    ''' open one is collapsed and its gallery closed. Errors are shown in a message box with the
    ''' exception's Source as the caption.
    ''' </summary>
    Private Sub btnGallery_Click(sender As Object, e As EventArgs) Handles btnGallery.Click
        Dim newTask As New System.Threading.Tasks.Task(
       Sub()
           Try
               If frmMain.scBellanexBrowser.Panel1Collapsed = True Then
                   frmMain.scBellanexBrowser.Panel1Collapsed = False
                   frmMain.showImageFromHistory()
               Else
                   frmMain.scBellanexBrowser.Panel1Collapsed = True
                   frmMain.closeShowGallery()
               End If
           Catch ex As Exception
               MessageBox.Show(ex.Message, ex.Source)
           End Try
       End Sub)
        newTask.RunSynchronously()
        newTask.Wait()
        If newTask.IsCompleted Or newTask.IsCanceled Then
            newTask.Dispose()
        End If
    End Sub
    Private Sub btnProxy_Click(sender As Object, e As EventArgs) Handles btnProxy.Click
        Dim frm As New frmSettings
        frm.ShowDialog()
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnSearchProvider.Click
        Dim frm As New frmAddEngine
        frm.ShowDialog()
    End Sub
    Private Sub btnFullScreen_Click(sender As Object, e As EventArgs)
        ' This form's window state is captured before anything changes and is put back when
        ' leaving full screen.
        Dim savew As System.Windows.Forms.FormWindowState = Me.WindowState
        ' FormBorderStyle 0 is None, so full screen means borderless and maximized. In any other
        ' state the bars are hidden and frmMain is made borderless and maximized.
        If Not (frmMain.FormBorderStyle = 0 AndAlso frmMain.WindowState = FormWindowState.Maximized) Then
            frmMain.pnTopBar.Visible = False
            frmMain.msBarMenu.Visible = False
            frmMain.msBarFav.Visible = False
            frmMain.tsBottom.Visible = False
            frmMain.FormBorderStyle = 0
            frmMain.WindowState = FormWindowState.Maximized
        Else
            Select Case savew
                Case FormWindowState.Normal
                    Me.WindowState = FormWindowState.Normal

                Case FormWindowState.Maximized
                    Me.WindowState = FormWindowState.Maximized


            End Select
            frmMain.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            ' Leaving full screen restores each bar from the settings document: node 0 for the
            ' menu bar, node 2 for the favourites bar and node 1 for the bottom strip. Their
            ' values must be text CBool accepts, such as True or False.
            frmMain.msBarMenu.Visible = CBool(settings.DocumentElement.ChildNodes(0).Attributes(0).Value)
            frmMain.msBarFav.Visible = CBool(settings.DocumentElement.ChildNodes(2).Attributes(0).Value)
            frmMain.tsBottom.Visible = CBool(settings.DocumentElement.ChildNodes(1).Attributes(0).Value)
            frmMain.pnTopBar.Visible = True
        End If

    End Sub

    Private Sub btnSearchNow_Click(sender As Object, e As EventArgs) Handles btnSearchNow.Click
        SharedThread.Main()
    End Sub

    Private Sub btnBookmarks_Click(sender As Object, e As EventArgs) Handles btnBookmarks.Click

        Dim frm As New frmOrgFav
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' The value is written without testing Checked, so this handler also runs when rb1 is cleared
    ''' because another option was chosen.
    ''' </summary>
    Private Sub rb1_CheckedChanged(sender As Object, e As EventArgs) Handles rb1.CheckedChanged
        My.Settings.SearchUpdates = "Startup"
        savedShow()
    End Sub
    Private Sub rb2_CheckedChanged(sender As Object, e As EventArgs) Handles rb2.CheckedChanged
        My.Settings.SearchUpdates = "Week"
        savedShow()
    End Sub
    Private Sub rb3_CheckedChanged(sender As Object, e As EventArgs) Handles rb3.CheckedChanged
        My.Settings.SearchUpdates = "Never"
        savedShow()
    End Sub

    ''' <summary>
    ''' Node 14 keeps the check state. Checking the box empties txtUrlHome but leaves the stored
    ''' home page in node 5 unchanged.
    ''' </summary>
    Private Sub cbBellanexHp_CheckedChanged(sender As Object, e As EventArgs) Handles cbBellanexHP.CheckedChanged

        If My.Settings.CurrentUser = "sys" Then
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(settingsXml)
            settings.DocumentElement.ChildNodes(14).Attributes(0).Value = cbBellanexHP.Checked.ToString
            settings.Save(settingsXml)
            If cbBellanexHP.Checked = True Then
                txtUrlHome.Text = ""
            ElseIf txtUrlHome.Text = "" Then
                ' The empty text box is refilled from node 5 only after the save, so it shows the
                ' stored home page; an address being typed (which clears the box) is kept.
                txtUrlHome.Text = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
            End If
        Else
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(14).Attributes(0).Value = cbBellanexHP.Checked.ToString
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")
            If cbBellanexHP.Checked = True Then
                txtUrlHome.Text = ""
            ElseIf txtUrlHome.Text = "" Then
                txtUrlHome.Text = settings.DocumentElement.ChildNodes(5).Attributes(0).Value
            End If

        End If
        savedShow()
    End Sub

    ''' <summary>
    ''' The decimal value is stored as text, so a value of 12 is saved as "12" in node 8.
    ''' </summary>
    Private Sub nud1_ValueChanged(sender As Object, e As EventArgs) Handles nud1.ValueChanged

        If My.Settings.CurrentUser = "sys" Then
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(settingsXml)
            settings.DocumentElement.ChildNodes(8).Attributes(0).Value = nud1.Value.ToString
            settings.Save(settingsXml)

        Else
            If Not System.IO.File.Exists(settingsXml) Then
                Exit Sub
            End If
            settings.Load(path + My.Settings.CurrentUser + "Load.xml")
            settings.DocumentElement.ChildNodes(8).Attributes(0).Value = nud1.Value.ToString
            settings.Save(path + My.Settings.CurrentUser + "Load.xml")

        End If
        savedShow()
    End Sub

    Private Sub btnTabManager_Click(sender As Object, e As EventArgs) Handles btnTabManager.Click
        Dim frm As New frmTabManager
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' dualModeOpen simply mirrors the check box, and savedShow runs in both cases.
    ''' </summary>
    Private Sub cbDualMode_CheckedChanged(sender As Object, e As EventArgs) Handles cbDualMode.CheckedChanged
        If cbDualMode.Checked = True Then
            My.Settings.dualModeOpen = True
        Else
            My.Settings.dualModeOpen = False
        End If
        savedShow()
    End Sub

    Private Sub cbMultiTab_CheckedChanged(sender As Object, e As EventArgs) Handles cbMultiTab.CheckedChanged
        If cbMultiTab.Checked = True Then
            My.Settings.multiTab = True
        Else
            My.Settings.multiTab = False
        End If
        savedShow()
    End Sub

    ''' <summary>
    ''' getSelectedBrowser decides whether the page opens as a new tab in the center or the side tab
    ''' control.
    ''' </summary>
    Private Sub llDonate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llDonate.LinkClicked
        If getSelectedBrowser() Then
            frmMain.addNewTabMenuCenter("http://www.browser-home.example/")
        Else
            frmMain.addNewTabMenuSide("http://www.browser-home.example/")
        End If
    End Sub
    ''' <summary>
    ''' For the center browser the full URL is passed in url. For the side browser only the host is
    ''' passed, in nameSite. If there is no current browser, neither is set and the form opens
    ''' empty.
    ''' </summary>
    Private Sub btnGroups_Click(sender As Object, e As EventArgs) Handles btnGroups.Click
        Dim frm As New frmAddSitesGroup
        If getSelectedBrowser() Then
            If Not frmMain.getCurrentBrowser Is Nothing Then
                frm.url = frmMain.getCurrentBrowser.Url.ToString
            End If
        Else
            If Not frmMain.getCurrentBrowserSide Is Nothing Then
                frm.nameSite = frmMain.getCurrentBrowserSide.Url.Host
            End If
        End If
        frm.Show()
    End Sub
    ''' <summary>
    ''' Looks up a stored icon for a page by its host in urlIcon.xml under Data\Sys in the user's
    ''' application data folder. It returns Nothing when the file is missing or no entry matches.
    ''' </summary>
    Private Function showIcon_bmp(hostName As String) As Bitmap
        Dim pathIcon As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Data\Sys\" + "urlIcon.xml"
        If Not System.IO.File.Exists(pathIcon) Then
            Return Nothing
        Else
            ' hostName must be an absolute URI, because the Uri constructor throws on relative or
            ' malformed text.
            Dim uriAux As New Uri(hostName)
            Dim xmlUrlIcon As New XmlDocument
            ' With no resolver, external entities and DTD references in the file are not fetched
            ' during Load.
            xmlUrlIcon.XmlResolver = Nothing
            xmlUrlIcon.Load(pathIcon)

            For Each bookMarkXmlNode As XmlElement In xmlUrlIcon.DocumentElement.ChildNodes
                ' The match is a substring test on the name attribute, so the first element in
                ' document order whose name contains the host wins, even a longer name.
                If bookMarkXmlNode.GetAttribute("name").Contains(uriAux.Host) Then
                    Return Bitmap.FromFile(osPath(bookMarkXmlNode.GetAttribute("path")))
                End If
            Next
            Return Nothing
        End If
    End Function
    Private Function getIcon(gwb As Gecko.GeckoWebBrowser) As Drawing.Icon
        ' The icon is scaled to 16x16 pixels. Without an icon for the host the window keeps its
        ' default icon.
        Dim found As Bitmap = showIcon_bmp(gwb.Url.ToString)
        If found Is Nothing Then Return Nothing
        Dim bm As Bitmap = found.GetThumbnailImage(16, 16, Nothing, IntPtr.Zero)
        bm.MakeTransparent()
        ' GetHicon makes a Windows icon handle from the 16 by 16 bitmap, and Icon.FromHandle wraps
        ' that handle as an Icon.
        Return Icon.FromHandle(bm.GetHicon())
    End Function

    ''' <summary>
    ''' Stopping the timer makes it fire once per start, hiding lblSaved a single time.
    ''' </summary>
    Private Sub tmShowHide_Tick(sender As Object, e As EventArgs) Handles tmShowHide.Tick
        tmShowHide.Stop()
        lblSaved.Visible = False
    End Sub

    Private Sub cbTabAlignment_CheckedChanged(sender As Object, e As EventArgs) Handles cbTabAlignment.CheckedChanged
        If cbTabAlignment.Checked = True Then
            ' Checked puts the tabs at the bottom, and unchecked puts them at the top.
            My.Settings.alignmentTab = TabAlignment.Bottom
        Else
            My.Settings.alignmentTab = TabAlignment.Top
        End If
        savedShow()
    End Sub

    ''' <summary>
    ''' rbS1 through rbS3 each store their own caption text in node 6, so the saved value is the
    ''' button's Text, not an index. These handlers use a local XmlDocument, and for named users
    ''' they build the file path from pathUser plus a backslash.
    ''' </summary>
    Private Sub rbS1_CheckedChanged(sender As Object, e As EventArgs) Handles rbS1.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If System.IO.File.Exists(settingsXml) Then
                Dim xml As New XmlDocument
                xml.XmlResolver = Nothing
                xml.Load(settingsXml)
                xml.DocumentElement.ChildNodes(6).Attributes(0).Value = rbS1.Text
                xml.Save(settingsXml)
            End If
        Else
            If System.IO.File.Exists(pathUser + "\" + My.Settings.CurrentUser + "Load.xml") Then
                Dim xml As New XmlDocument
                xml.XmlResolver = Nothing
                xml.Load(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
                xml.DocumentElement.ChildNodes(6).Attributes(0).Value = rbS1.Text
                xml.Save(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
            End If
        End If
        savedShow()
    End Sub

    ''' <summary>
    ''' Same as rbS1_CheckedChanged, storing rbS2's caption. Like it, this runs whenever the checked
    ''' state changes in either direction.
    ''' </summary>
    Private Sub rbS2_CheckedChanged(sender As Object, e As EventArgs) Handles rbS2.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If System.IO.File.Exists(settingsXml) Then
                Dim xml As New XmlDocument
                xml.XmlResolver = Nothing
                xml.Load(settingsXml)
                xml.DocumentElement.ChildNodes(6).Attributes(0).Value = rbS2.Text
                xml.Save(settingsXml)
            End If
        Else
            If System.IO.File.Exists(pathUser + "\" + My.Settings.CurrentUser + "Load.xml") Then
                Dim xml As New XmlDocument
                xml.XmlResolver = Nothing
                xml.Load(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
                xml.DocumentElement.ChildNodes(6).Attributes(0).Value = rbS2.Text
                xml.Save(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
            End If
        End If
        savedShow()
    End Sub

    Private Sub rbS3_CheckedChanged(sender As Object, e As EventArgs) Handles rbS3.CheckedChanged
        If My.Settings.CurrentUser = "sys" Then
            If System.IO.File.Exists(settingsXml) Then
                Dim xml As New XmlDocument
                xml.XmlResolver = Nothing
                xml.Load(settingsXml)
                xml.DocumentElement.ChildNodes(6).Attributes(0).Value = rbS3.Text
                xml.Save(settingsXml)
            End If
        Else
            If System.IO.File.Exists(pathUser + "\" + My.Settings.CurrentUser + "Load.xml") Then
                Dim xml As New XmlDocument
                xml.XmlResolver = Nothing
                xml.Load(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
                xml.DocumentElement.ChildNodes(6).Attributes(0).Value = rbS3.Text
                xml.Save(pathUser + "\" + My.Settings.CurrentUser + "Load.xml")
            End If
        End If
        savedShow()
    End Sub
#Region "Temas"
    ''' <summary>The program's background pictures, beside its colour themes.</summary>
    Private Sub btnThemes_Click(sender As Object, e As EventArgs) Handles btnThemes.Click
        ' ShowDialog keeps this form waiting until frmThemes closes.
        Dim frm As New frmThemes
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Theme numbers are Gray 0, Orange 1, Green 2 and Blue 3. My.Settings.Save writes the number
    ''' at once. The Checked test stops the button being cleared from overwriting the new choice,
    ''' while savedShow still runs for both buttons.
    ''' </summary>
    Private Sub rbOrange_CheckedChanged(sender As Object, e As EventArgs) Handles rbOrange.CheckedChanged
        If rbOrange.Checked Then
            My.Settings.numberColor = 1
            My.Settings.Save()

        End If
        savedShow()
    End Sub

    Private Sub rbGreen_CheckedChanged(sender As Object, e As EventArgs) Handles rbGreen.CheckedChanged
        If rbGreen.Checked Then
            My.Settings.numberColor = 2
            My.Settings.Save()


        End If
        savedShow()
    End Sub

    Private Sub rbGray_CheckedChanged(sender As Object, e As EventArgs) Handles rbGray.CheckedChanged
        If rbGray.Checked Then
            My.Settings.numberColor = 0
            My.Settings.Save()


        End If
        savedShow()
    End Sub

    Private Sub rbBlue_CheckedChanged(sender As Object, e As EventArgs) Handles rbBlue.CheckedChanged
        If rbBlue.Checked Then
            My.Settings.numberColor = 3
            My.Settings.Save()

        End If
        savedShow()
    End Sub
#End Region

#Region "Idioma"

    ''' <summary>
    ''' Maps a culture name to a language button: es-AR checks Spanish, fr-FR checks French, and any
    ''' other name, such as de-DE, falls back to English. Checking a button raises its
    ''' CheckedChanged event only if it was not already checked.
    ''' </summary>
    Private Sub refreshLg(ByVal lg As String)
        Select Case lg
            Case "es-AR"
                rbSpanish.Checked = True
            Case "fr-FR"
                rbFrench.Checked = True
            Case Else
                rbEnglish.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Only the change to checked calls modifyLg, so clearing Spanish when another language is
    ''' picked does nothing here. For es-AR, refreshLg reaches modifyLg through this event.
    ''' </summary>
    Private Sub rbSpanish_CheckedChanged(sender As Object, e As EventArgs) Handles rbSpanish.CheckedChanged
        If rbSpanish.Checked = True Then
            modifyLg()
        End If

    End Sub

#End Region

End Class
