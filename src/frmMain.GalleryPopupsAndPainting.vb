' Part of frmMain that handles the history, favourite and gallery lists, the pop-up blocker bar,
' user-specific group loading and the custom painting of the form, its panels and its tabs. Most
' actions that open a page first call getSelectedBrowser: True sends the page to
' getCurrentBrowser, False sends it to getCurrentBrowserSide. The tabs, the panel gradients and
' the editor button hover all take their accent colour from
' getNumberColor(My.Settings.numberColor), so changing that setting recolours them on the next
' repaint or hover. Group and start-up data come from XML files. The user "sys" reads the shared
' GroupsXml and settingsXml paths, and every other user reads files under pathUser named after
' My.Settings.CurrentUser.
Imports System.IO
Imports System.ServiceModel
Imports System.Xml
Imports Gecko
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Web.HttpUtility
Imports System.Security.AccessControl
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A double-click opens each selected item's text as a URL in the active browser pane. A
    ''' right-click instead assigns cMenuLv as the form's context menu and shows it.
    ''' </summary>
    Private Sub lv4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lv4.MouseDown
        For Each item As ListViewItem In lv4.SelectedItems
            If item.Selected Then
                If e.Clicks = 2 Then
                    If getSelectedBrowser() Then
                        getCurrentBrowser().Navigate(item.Text)
                    Else
                        getCurrentBrowserSide().Navigate(item.Text)
                    End If
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    ' Assigning the form-level ContextMenuStrip, rather than only showing cMenuLv,
                    ' leaves cMenuLv attached to the form after this click.
                    ContextMenuStrip = cMenuLv
                    ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same behaviour as lv4: a double-click navigates to the item text, and a right-click shows
    ''' cMenuLv.
    ''' </summary>
    Private Sub lv5_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lv5.MouseDown
        For Each item As ListViewItem In lv5.SelectedItems
            If item.Selected Then
                If e.Clicks = 2 Then
                    If getSelectedBrowser() Then
                        getCurrentBrowser().Navigate(item.Text)
                    Else
                        getCurrentBrowserSide().Navigate(item.Text)
                    End If
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    ContextMenuStrip = cMenuLv
                    ContextMenuStrip.Show()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handles only double-clicks. There is no right-click branch here, so lv6 never shows cMenuLv.
    ''' </summary>
    Private Sub lv6_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lv6.MouseDown
        For Each item As ListViewItem In lv6.SelectedItems
            If item.Selected Then
                If e.Clicks = 2 Then
                    If getSelectedBrowser() Then
                        getCurrentBrowser().Navigate(item.Text)
                    Else
                        getCurrentBrowserSide().Navigate(item.Text)
                    End If
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Each click shows the next entry of listHistMost in gb1, with plusHis as a cursor that moves
    ''' forward through the list.
    ''' </summary>
    Private Sub btnShowMostV_Click(sender As Object, e As EventArgs) Handles btnShowMostV.Click
        ' Any exception from the lookup or from Navigate is swallowed. Because the increment comes
        ' after Navigate, a failed step leaves plusHis where it was.
        Try
            gb1.Navigate(listHistMost(plusHis))
            plusHis += 1
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Scrolling the panel forces each of the three gallery browsers that exists to repaint at its
    ''' new position. The null checks let this run before any of them has been created.
    ''' </summary>
    Private Sub pnWebSite_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles pnWebSite.Scroll
        If gb1 IsNot Nothing Then gb1.Refresh()
        If gb2 IsNot Nothing Then gb2.Refresh()
        If gb3 IsNot Nothing Then gb3.Refresh()
    End Sub

    ''' <summary>
    ''' Works like btnShowMostV, but steps through listHistLast in gb2 using its own cursor,
    ''' plusHisL.
    ''' </summary>
    Private Sub btnLastV_Click(sender As Object, e As EventArgs) Handles btnLastV.Click
        Try
            gb2.Navigate(listHistLast(plusHisL))
            plusHisL += 1
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Works like btnShowMostV, but steps through listFav in gb3 using its own cursor, plusFav.
    ''' </summary>
    Private Sub btnFavV_Click(sender As Object, e As EventArgs) Handles btnFavV.Click
        Try
            gb3.Navigate(listFav(plusFav))
            plusFav += 1
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the history view whenever a different history range is picked in the combo box.
    ''' </summary>
    Private Sub cboHistory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHistory.SelectedIndexChanged
        showHistory()
    End Sub
    ''' <summary>
    ''' Opens the add-favourite dialog for the page in the active browser pane, passing both the
    ''' full URL and its host.
    ''' </summary>
    Private Sub tsbtnFav_ButtonClick_1(sender As Object, e As EventArgs) Handles tsbtnFav.ButtonClick
        Dim addFav As New frmAddFavorites
        addFav.StartPosition = FormStartPosition.Manual
        ' Height - (Height - 60) is always 60, so the dialog sits 60 px down and 350 px in from
        ' the form's right edge; a 1200 px wide form puts it at (850, 60).
        addFav.Location = New Point(Me.Width - 350, Me.Height - (Me.Height - 60))
        If getSelectedBrowser() Then
            addFav.url = getCurrentBrowser.Url.ToString
            addFav.urlHost = getCurrentBrowser.Url.Host
            addFav.ShowDialog()
        Else
            addFav.url = getCurrentBrowserSide.Url.ToString
            addFav.urlHost = getCurrentBrowserSide.Url.Host
            addFav.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' Fills tvGroup from a groups XML file. Each child of the root becomes a top-level node with
    ''' image index 4, labelled by its groupName attribute. Each grandchild becomes a child node
    ''' labelled by its name attribute, with an icon chosen by showIcon_Int from its url attribute.
    ''' </summary>
    Private Sub loadUser()


        ' The "sys" user reads the shared GroupsXml and returns early, so the ExpandAll at the end
        ' runs only for other users.
        If My.Settings.CurrentUser = "sys" Then
            If IO.File.Exists(GroupsXml) Then
                Dim xmlGroup As New Xml.XmlDocument
                xmlGroup.Load(GroupsXml)

                ' The For Each casts every node to XmlElement, so the root's children and each
                ' group's children must all be elements for the loop to complete.
                For Each xmlGNode As Xml.XmlElement In xmlGroup.DocumentElement.ChildNodes
                    Dim gMasterNode As New TreeNode(xmlGNode.GetAttribute("groupName"), 4, 4)
                    ' Nodes are appended without clearing tvGroup, so each call adds another copy
                    ' of the groups.
                    tvGroup.Nodes.Add(gMasterNode)

                    For Each xmlNode As Xml.XmlElement In xmlGNode.ChildNodes
                        Dim gChildNode As New TreeNode(xmlNode.GetAttribute("name"), showIcon_Int(xmlNode.GetAttribute("url")), showIcon_Int(xmlNode.GetAttribute("url")))
                        gMasterNode.Nodes.Add(gChildNode)
                    Next xmlNode
                Next xmlGNode
            End If
            Return
        End If

        ' For user bob the file read is pathUser & "\bobGroups.xml".
        If IO.File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Groups.xml") Then
            Dim xmlGroup As New Xml.XmlDocument
            xmlGroup.Load(pathUser & "\" & My.Settings.CurrentUser & "Groups.xml")

            For Each xmlGNode As Xml.XmlElement In xmlGroup.DocumentElement.ChildNodes
                Dim gMasterNode As New TreeNode(xmlGNode.GetAttribute("groupName"), 4, 4)
                tvGroup.Nodes.Add(gMasterNode)

                For Each xmlNode As Xml.XmlElement In xmlGNode.ChildNodes
                    Dim gChildNode As New TreeNode(xmlNode.GetAttribute("name"), showIcon_Int(xmlNode.GetAttribute("url")), showIcon_Int(xmlNode.GetAttribute("url")))
                    gMasterNode.Nodes.Add(gChildNode)

                Next xmlNode
            Next xmlGNode
            xmlGroup = Nothing
            MyGCCollect.smallObject()
        End If

        tvGroup.ExpandAll()
    End Sub
    ''' <summary>
    ''' Appends the configured start-up group name, in parentheses, to the llStartUp link text. The
    ''' name is read from the first attribute of the settings child at index HTLEFT.
    ''' </summary>
    Private Sub groupStartUp()

        If My.Settings.CurrentUser = "sys" Then

            If IO.File.Exists(settingsXml) Then
                Dim xmlDoc2 As New Xml.XmlDocument
                xmlDoc2.Load(settingsXml)
                Dim xmlSetting2 As Xml.XmlElement = xmlDoc2.DocumentElement

                ' The node at HTLEFT must exist and have at least one attribute; otherwise the
                ' indexing throws here.
                If xmlSetting2.ChildNodes(HTLEFT).Attributes(0).Value <> String.Empty Then
                    ' For "sys" the separator is ": ", so "Start" with value "News" becomes
                    ' "Start: (News)". The per-user branch below uses a single space and gives
                    ' "Start (News)". The text is appended rather than replaced, so repeated calls
                    ' keep extending it.
                    llStartUp.Text = llStartUp.Text & ": " & "(" & xmlSetting2.ChildNodes(HTLEFT).Attributes(0).Value & ")"
                Else
                    llStartUp.Text = llStartUp.Text
                End If
            End If
            Return
        End If

        ' Non-sys users read pathUser\<user>Load.xml; for user bob that is pathUser\bobLoad.xml.
        If IO.File.Exists(pathUser & "\" & My.Settings.CurrentUser & "Load.xml") Then
            Dim xmlDoc2 As New Xml.XmlDocument
            xmlDoc2.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            Dim xmlSetting2 As Xml.XmlElement = xmlDoc2.DocumentElement

            If xmlSetting2.ChildNodes(HTLEFT).Attributes(0).Value <> String.Empty Then
                llStartUp.Text = llStartUp.Text & " " & "(" & xmlSetting2.ChildNodes(HTLEFT).Attributes(0).Value & ")"
            Else
                llStartUp.Text = llStartUp.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the dialog for editing the sites group modally. llStartUp's text is not refreshed here
    ''' afterwards.
    ''' </summary>
    Private Sub llStartUp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llStartUp.LinkClicked
        Dim frmGroup As New frmAddSitesGroup
        frmGroup.ShowDialog()
    End Sub
    Private Sub llManageBookmark_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llManageBookmark.LinkClicked
        Dim orgF As New frmOrgFav
        orgF.ShowDialog()
    End Sub
    ''' <summary>
    ''' Hides the group panel by collapsing Panel2 of scMainBrowser. The check skips the assignment
    ''' when it is already collapsed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnCloseGroup.Click
        If Not scMainBrowser.Panel2Collapsed Then scMainBrowser.Panel2Collapsed = True
    End Sub
    Private Sub tsmiMangeUser_Click(sender As Object, e As EventArgs) Handles tsmiMangeUser.Click
        Dim uf As New frmMangeUser
        uf.ShowDialog()
    End Sub

    Private Sub tsNavigatorMenu_Enter(sender As Object, e As EventArgs) Handles tsNavigatorMenu.Enter
        Cursor = Cursors.Hand
    End Sub
    ''' <summary>
    ''' Clears the box when it holds exactly the placeholder t20, so the user can start typing
    ''' straight away.
    ''' </summary>
    Private Sub tsNavigatorCboBar_MouseDown(sender As Object, e As MouseEventArgs) Handles tsNavigatorCboBar.MouseDown
        If tsNavigatorCboBar.Text.Equals(t20) Then
            tsNavigatorCboBar.Text = String.Empty
        End If
    End Sub
    Private Sub tsNavigatorCboBar_MouseEnter(sender As Object, e As EventArgs) Handles tsNavigatorCboBar.MouseEnter
        tsNavigatorCboBar.BackColor = Color.White
        tsNavigatorCboBar.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Restores the themed colours set on MouseEnter. If the current browser's document has an
    ''' element with id "fav47" and the box is empty, it also puts the placeholder t20 back.
    ''' </summary>
    Private Sub tsNavigatorCboBar_MouseLeave(sender As Object, e As EventArgs) Handles tsNavigatorCboBar.MouseLeave
        tsNavigatorCboBar.BackColor = My.Settings.backgroundColor
        tsNavigatorCboBar.ForeColor = My.Settings.foreColor

        ' getCurrentBrowser is used whichever pane is selected, and its Document must be a
        ' GeckoDomDocument for the cast to succeed.
        If CType(getCurrentBrowser.Document, GeckoDomDocument).GetElementById("fav47") IsNot Nothing Then
            If tsNavigatorCboBar.Text.Equals(String.Empty) Then
                tsNavigatorCboBar.Text = t20
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the cookie and security viewer at the mouse position for the page in the active
    ''' browser pane.
    ''' </summary>
    Private Sub tsNavigatorSiteIcon_ButtonClick_1(sender As Object, e As EventArgs) Handles tsNavigatorSiteIcon.ButtonClick
        ' Uses the default form instance of frmCookieViewer, so the same window object is reused
        ' across clicks instead of a new one being made.
        Dim cookieV As frmCookieViewer = frmCookieViewer
        cookieV.StartPosition = FormStartPosition.Manual
        cookieV.Location = Cursor.Position

        If getSelectedBrowser() Then
            ' The browser is stored in My.Settings.CurrentGecko before LoadCookies and
            ' getSecurityInfo run, in that order.
            My.Settings.CurrentGecko = getCurrentBrowser()
            cookieV.LoadCookies()
            cookieV.getSecurityInfo(getCurrentBrowser)
            cookieV.ShowDialog()
        Else
            My.Settings.CurrentGecko = getCurrentBrowserSide()
            cookieV.LoadCookies()
            cookieV.getSecurityInfo(getCurrentBrowserSide)
            cookieV.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Alt+E, Alt+Q and Alt+F trigger the text editor, tab manager and gallery buttons on the
    ''' default frmInternetOption instance through PerformClick. Escape is consumed with no action.
    ''' </summary>
    Private Sub frmMain_PreviewKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then

        Else
            If e.Alt AndAlso e.KeyCode = Keys.E Then
                frmInternetOption.btnTextEditor.PerformClick()
            ElseIf e.Alt AndAlso e.KeyCode = Keys.Q Then
                frmInternetOption.btnTabManager.PerformClick()
            ElseIf e.Alt And e.KeyCode = Keys.F Then
                frmInternetOption.btnGallery.PerformClick()
            ElseIf e.Alt AndAlso e.KeyCode = Keys.F Then
                Dim f As New frmFindWordOnBody
                f.Show(Me)
            End If

        End If
    End Sub

    Private Sub msBarFav_Enter(sender As Object, e As EventArgs) Handles msBarFav.Enter
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Opens the blocked pop-up address once in a new tab of the active pane. It then resets
    ''' countPopUp to 1 and hides the pop-up bar.
    ''' </summary>
    Private Sub AllowOnceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowOnceToolStripMenuItem.Click
        If getSelectedBrowser() Then
            addNewTabUrl(My.Settings.popUpOnce)

        Else
            addNewTabUrlSide(My.Settings.popUpOnce)
        End If
        countPopUp = 1
        tsPopUp.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the blocked pop-up like Allow Once, and also adds the site name to popUpSiteCol so the
    ''' site is recorded as allowed.
    ''' </summary>
    Private Sub AllowPermanentilyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowPermanentilyToolStripMenuItem.Click
        If getSelectedBrowser() Then
            addNewTabUrl(My.Settings.popUpOnce)

        Else
            addNewTabUrlSide(My.Settings.popUpOnce)
        End If
        My.Settings.popUpSiteCol.Add(My.Settings.popUpSiteName)
        countPopUp = 1
        tsPopUp.Visible = False
    End Sub

    ''' <summary>
    ''' Dismisses the pop-up bar without opening anything. countPopUp is reset to 1 as in the other
    ''' pop-up actions.
    ''' </summary>
    Private Sub tsBtnClosePopup_Click(sender As Object, e As EventArgs) Handles tsBtnClosePopup.Click
        countPopUp = 1
        tsPopUp.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the bar and opens the security center with the blocked site name already placed in
    ''' both its _site field and its pop-up text box.
    ''' </summary>
    Private Sub tsBtnAddException_Click(sender As Object, e As EventArgs) Handles tsBtnAddException.Click
        countPopUp = 1
        tsPopUp.Visible = False
        Dim f As New frmSecurityCenter
        f._site = My.Settings.popUpSiteName
        f.txtPopUp.Text = My.Settings.popUpSiteName
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Switches the current user back to "sys" and restarts the application, so the new instance
    ''' starts as "sys".
    ''' </summary>
    Private Sub tmClose_Tick(sender As Object, e As EventArgs) Handles tmClose.Tick
        My.Settings.CurrentUser = "sys"
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Paints the form background with a vertical gradient over the whole client size. The 90°
    ''' angle runs it top to bottom: White at the top, WhiteSmoke at 10% of the height, then a blend
    ''' to LightGray at the bottom.
    ''' </summary>
    Private Sub frmMain_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim rec As New Rectangle(New Point(0, 0), New Size(Me.Width, Me.Height))
        Dim cb As New Drawing2D.ColorBlend
        ' The two Gainsboro colours are replaced by InterpolationColors below; the constructor
        ' only needs them to create the brush.
        Dim g As New Drawing2D.LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90.0F)
        With cb
            .Colors = New Color() {Color.White, Color.WhiteSmoke, Color.LightGray}
            .Positions = New Single() {0.0F, 0.1F, 1.0F}
        End With
        g.InterpolationColors = cb
        e.Graphics.FillRectangle(g, rec)
        g.Dispose()
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Owner-draws a gallery tab. Unselected tabs show accent-coloured text on white, and the
    ''' selected tab is filled with the accent colour, carries white text and is enlarged.
    ''' </summary>
    Private Sub tcShowGallery_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tcShowGallery.DrawItem
        Dim currentTab = tcShowGallery.TabPages(e.Index)
        Dim r As Rectangle = tcShowGallery.GetTabRect(e.Index)

        Dim bBack As New SolidBrush(Color.White)
        Dim bFore As New SolidBrush(getNumberColor(My.Settings.numberColor))

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        If (e.State And DrawItemState.Selected) <> 0 Then
            bBack.Color = getNumberColor(My.Settings.numberColor)
            bFore.Color = Color.White
            ' Inflate(2, 2) grows the rectangle 2 px on every side, so a 100×24 tab at (0,0)
            ' becomes (-2,-2) with size 104×28.
            r.Inflate(2, 2)
        End If

        ' Side tabs are drawn by moving the origin to the tab centre and rotating, so the text
        ' runs along the tab's long edge: 270° for left tabs, 90° for right.
        If tcShowGallery.Alignment = TabAlignment.Left Or tcShowGallery.Alignment = TabAlignment.Right Then
            Dim angle As Single = 90
            If tcShowGallery.Alignment = TabAlignment.Left Then
                angle = 270
            End If
            Dim pt As New PointF(r.Left + r.Width \ 2, r.Top + r.Height \ 2)
            e.Graphics.TranslateTransform(pt.X, pt.Y)
            e.Graphics.RotateTransform(angle)
            ' The rectangle is rebuilt around the new origin with width and height swapped. For a
            ' tab at (10,20) sized 30×80, the centre is (25,60) and the new rectangle is (-40,-15)
            ' sized 80×30.
            r = New Rectangle(-r.Height \ 2, -r.Width \ 2, r.Height, r.Width)
        End If

        e.Graphics.FillRectangle(bBack, r)
        e.Graphics.DrawString(currentTab.Text, e.Font, bFore, r, sf)
        ' Resets the transform so the rotation does not carry over into the next tab drawn with
        ' this Graphics.
        e.Graphics.ResetTransform()
        bBack.Dispose()
        bFore.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the panel with an accent-to-white vertical gradient: the accent colour at the top,
    ''' reaching white at 20% of the height.
    ''' </summary>
    Private Sub pnG1_Paint(sender As Object, e As PaintEventArgs) Handles pnG1.Paint
        Try
            ' The brush is sized to e.ClipRectangle, so the gradient spans whatever region is
            ' being repainted rather than the whole panel.
            Dim rec As Rectangle = e.ClipRectangle
            Dim cb = New Drawing2D.ColorBlend()
            Dim path As New Drawing2D.GraphicsPath()


            cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            cb.Positions = New Single() {0.0F, 0.2F, 1.0F}

            Dim linGrBrush As New LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linGrBrush.InterpolationColors = cb
            e.Graphics.FillRectangle(linGrBrush, rec)
            linGrBrush.Dispose()
            path.Dispose()
            ' An empty clip rectangle makes the LinearGradientBrush constructor throw; the Try
            ' swallows it and nothing is drawn.
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch : End Try

    End Sub
    ''' <summary>
    ''' Same accent-to-white gradient as pnG1, drawn over the clip rectangle.
    ''' </summary>
    Private Sub pnG2_Paint(sender As Object, e As PaintEventArgs) Handles pnG2.Paint
        Try
            Dim rec As Rectangle = e.ClipRectangle
            Dim cb = New Drawing2D.ColorBlend()
            Dim path As New Drawing2D.GraphicsPath()


            cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            cb.Positions = New Single() {0.0F, 0.2F, 1.0F}

            Dim linGrBrush As New LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linGrBrush.InterpolationColors = cb
            e.Graphics.FillRectangle(linGrBrush, rec)
            linGrBrush.Dispose()
            path.Dispose()
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Maps the numberColor setting to an accent colour: 0 grey, 1 peach, 2 green, 3 blue. Any
    ''' other value leaves c at its default, Color.Empty.
    ''' </summary>
    Private Function getNumberColor(i As Integer) As Color
        Dim c As Color
        Select Case i
            Case 0
                c = Color.FromArgb(224, 224, 224)
            Case 1
                c = Color.FromArgb(255, 224, 192)
            Case 2
                c = Color.FromArgb(192, 255, 192)
            Case 3
                c = Color.FromArgb(192, 224, 255)
        End Select
        Return c
    End Function
    ''' <summary>
    ''' Uses the reverse of the other panels' gradient: white for the top 10% of the clip rectangle,
    ''' blending to the accent colour at the bottom.
    ''' </summary>
    Private Sub pnlMain_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlMain.Paint
        Try
            Dim rec As Rectangle = e.ClipRectangle
            Dim cb = New Drawing2D.ColorBlend
            Dim path As New Drawing2D.GraphicsPath
            cb.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
            cb.Positions = New Single() {0.0F, 0.1F, 1.0F}
            Dim linGrBrush As New LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linGrBrush.InterpolationColors = cb
            e.Graphics.FillRectangle(linGrBrush, rec)
            linGrBrush.Dispose()
            path.Dispose()
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch : End Try

    End Sub

    ''' <summary>
    ''' Wires hover highlighting onto the text editor's buttons. Each call attaches another pair of
    ''' handlers to every listed button.
    ''' </summary>
    Friend Sub paintAllButtonEditor()
        paintB(btnCloseE)
        paintB(btnUndo)
        paintB(btnRedo)
        paintB(btnBlod)
        paintB(btnItalic)
        paintB(btnUnderlined)
        paintB(btnStrikeout)
        paintB(btnColor)
        paintB(btnCut)
        paintB(btnPaste)
        paintB(btnCopy)
        paintB(btnInsertImage)
        paintB(btnSave)
        paintB(btnBackColorWord)
        paintB(bntScreenShot)

        paintB(ButtonRight)
        paintB(ButtonLeft)
        paintB(ButtonCenter)
    End Sub
    ''' <summary>
    ''' Subscribes one button to the shared enter and leave handlers, which find the button through
    ''' sender.
    ''' </summary>
    Private Sub paintB(ByVal b As Button)
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave
    End Sub
    ''' <summary>
    ''' Reads the setting on every hover, so a changed accent colour shows on the next mouse enter.
    ''' </summary>
    Private Sub bMouseEnter(sender As Object, e As EventArgs)
        CType(sender, Button).BackColor = getNumberColor(My.Settings.numberColor)
    End Sub
    ''' <summary>
    ''' Returns the button to Transparent on leave, so the parent's background shows through.
    ''' </summary>
    Private Sub bMouseLeave(sender As Object, e As EventArgs)
        CType(sender, Button).BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Same owner-draw logic as tcShowGallery_DrawItem, applied to the favourites and history tabs,
    ''' including the rotation for side-aligned tabs.
    ''' </summary>
    Private Sub tcFavHis_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tcFavHis.DrawItem
        Dim currentTab = tcFavHis.TabPages(e.Index)
        Dim r As Rectangle = tcFavHis.GetTabRect(e.Index)
        Dim bBack As New SolidBrush(Color.White)
        Dim bFore As New SolidBrush(getNumberColor(My.Settings.numberColor))
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        If (e.State And DrawItemState.Selected) <> 0 Then
            bBack.Color = getNumberColor(My.Settings.numberColor)
            bFore.Color = Color.White
            r.Inflate(2, 2)
        End If
        If tcFavHis.Alignment = TabAlignment.Left Or tcFavHis.Alignment = TabAlignment.Right Then
            Dim angle As Single = 90
            If tcFavHis.Alignment = TabAlignment.Left Then
                angle = 270
            End If
            Dim pt As New PointF(r.Left + r.Width \ 2, r.Top + r.Height \ 2)
            e.Graphics.TranslateTransform(pt.X, pt.Y)
            e.Graphics.RotateTransform(angle)
            r = New Rectangle(-r.Height \ 2, -r.Width \ 2, r.Height, r.Width)
        End If
        e.Graphics.FillRectangle(bBack, r)
        e.Graphics.DrawString(currentTab.Text, e.Font, bFore, r, sf)
        e.Graphics.ResetTransform()
        bBack.Dispose()
        bFore.Dispose()
    End Sub
    ''' <summary>
    ''' Same accent-to-white gradient as the other panels, sized to the clip rectangle, with
    ''' exceptions swallowed.
    ''' </summary>
    Private Sub pnFav_Paint(sender As Object, e As PaintEventArgs) Handles pnFav.Paint
        Try
            Dim rec As Rectangle = e.ClipRectangle
            Dim cb = New Drawing2D.ColorBlend()
            Dim path As New Drawing2D.GraphicsPath()
            cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            cb.Positions = New Single() {0.0F, 0.2F, 1.0F}
            Dim linGrBrush As New LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linGrBrush.InterpolationColors = cb
            e.Graphics.FillRectangle(linGrBrush, rec)
            linGrBrush.Dispose()
            path.Dispose()
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Same accent-to-white gradient as the other panels, sized to the clip rectangle, with
    ''' exceptions swallowed.
    ''' </summary>
    Private Sub pnSearch_Paint(sender As Object, e As PaintEventArgs) Handles pnSearch.Paint
        Try
            Dim rec As Rectangle = e.ClipRectangle
            Dim cb = New Drawing2D.ColorBlend()
            Dim path As New Drawing2D.GraphicsPath()
            cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            cb.Positions = New Single() {0.0F, 0.2F, 1.0F}
            Dim linGrBrush As New LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linGrBrush.InterpolationColors = cb
            e.Graphics.FillRectangle(linGrBrush, rec)
            linGrBrush.Dispose()
            path.Dispose()
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Same accent-to-white gradient as the other panels, sized to the clip rectangle, with
    ''' exceptions swallowed.
    ''' </summary>
    Private Sub pnBottom_Paint(sender As Object, e As PaintEventArgs) Handles pnBottom.Paint
        Try
            Dim rec As Rectangle = e.ClipRectangle
            Dim cb = New Drawing2D.ColorBlend()
            Dim path As New Drawing2D.GraphicsPath()
            cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            cb.Positions = New Single() {0.0F, 0.2F, 1.0F}
            Dim linGrBrush As New LinearGradientBrush(rec, Color.Gainsboro, Color.Gainsboro, 90.0F)
            linGrBrush.InterpolationColors = cb
            e.Graphics.FillRectangle(linGrBrush, rec)
            linGrBrush.Dispose()
            path.Dispose()
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch : End Try
    End Sub
End Class
