' Implements the title-bar buttons, the hover colouring and cursor handling, the gradient painting
' of the top bars, and dragging and edge-resizing of the main form. Dragging and resizing share
' one mechanism: the mouse capture is released and a non-client button-down message is sent, so
' Windows runs its own move or size loop. frmMain_MouseMove records which edge band the pointer is
' in, in resizeDir, and frmMain_MouseDown later turns that value into a hit-test code through
' resizeForm. Closing the window first reads Boolean flags from the current user's settings XML to
' choose between prompting about open tabs and clearing that user's history, and then hides the
' form rather than closing it.
Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.IO
Imports System.Security.Permissions


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The sys user reads settingsXml and every other user reads pathUser\&lt;user&gt;Load.xml. The
    ''' eighth child element's first attribute must hold a string that CBool accepts, or the
    ''' conversion throws. When that flag is False and tcCenter200 has more than two tabs,
    ''' frmCloseAllTab is shown modally and the handler returns early, skipping the history cleanup
    ''' and the hide. In every other case frmAds is shown without blocking, and execution continues.
    ''' </summary>
    Private Sub btnTclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTclose.Click

        If My.Settings.CurrentUser = "sys" Then
            Dim xDocument As New XmlDocument()
            xDocument.Load(settingsXml)

            If Not CBool(xDocument.DocumentElement.ChildNodes(7).Attributes(0).Value) Then

                If tcCenter200.TabCount > 2 Then
                    Dim newfrm As New frmCloseAllTab
                    newfrm.ShowDialog()
                    Return

                Else
                    Dim newfrm As New frmAds With {.StartPosition = FormStartPosition.CenterScreen}
                    newfrm.Show()

                End If
            Else
                Dim newfrm As New frmAds With {.StartPosition = FormStartPosition.CenterScreen}
                newfrm.Show()

            End If

        Else
            Dim xDocument As New XmlDocument()
            xDocument.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")

            If Not CBool(xDocument.DocumentElement.ChildNodes(7).Attributes(0).Value) Then

                If Me.tcCenter200.TabCount > 2 Then
                    Dim newfrm As New frmCloseAllTab
                    newfrm.ShowDialog()
                    Return

                Else
                    Dim newfrm As New frmAds With {.StartPosition = FormStartPosition.CenterScreen}
                    newfrm.Show()

                End If
            Else
                Dim newfrm As New frmAds With {.StartPosition = FormStartPosition.CenterScreen}
                newfrm.Show()

            End If
        End If

        ' The same settings file is loaded again. Its fifth child element's first attribute
        ' decides whether this user's history entries, cookies and Gecko history are removed.
        If My.Settings.CurrentUser = "sys" Then

            Dim xDocument As New XmlDocument()
            xDocument.Load(settingsXml)

            If CBool(xDocument.DocumentElement.ChildNodes(4).Attributes(0).Value.ToString) Then

                If System.IO.File.Exists(historyXml) Then
                    Dim xDocumentHistory As New XmlDocument()
                    xDocumentHistory.Load(historyXml)
                    ' ToList takes a snapshot of the children, so that removing nodes inside the
                    ' loop does not change the collection being enumerated. Every child of the
                    ' history root must be an element, or the cast throws.
                    For Each xTag As XmlElement In xDocumentHistory.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                        ' An entry is removed when dUserNameXml, given the entry's UserName
                        ' attribute, returns a value equal to the current user name.
                        If dUserNameXml(xTag.GetAttribute("UserName")).Equals("sys") Then
                            xDocumentHistory.DocumentElement.RemoveChild(xTag)
                        End If

                    Next
                    xDocumentHistory.Save(historyXml)
                End If

                deleteCookies()
                deleteHistoryGecko()

            End If

        Else
            Dim xDocument As New XmlDocument()
            xDocument.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")

            If CBool(xDocument.DocumentElement.ChildNodes(4).Attributes(0).Value.ToString) Then

                If System.IO.File.Exists(historyXml) Then
                    Dim xDocumentHistory As New XmlDocument()
                    xDocumentHistory.Load(historyXml)
                    For Each xTag As XmlElement In xDocumentHistory.DocumentElement.ChildNodes.Cast(Of XmlElement)().ToList()
                        If dUserNameXml(xTag.GetAttribute("UserName")).Equals(My.Settings.CurrentUser) Then
                            xDocumentHistory.DocumentElement.RemoveChild(xTag)
                        End If

                    Next
                    xDocumentHistory.Save(historyXml)
                End If
                deleteCookies()
                deleteHistoryGecko()

            End If
        End If

        ' These are default form instances. frmOnlineSearch appears twice in the list, but it is
        ' closed only once, because on the second pass it is no longer visible.
        For Each frm As Form In {frmCookieViewer, _
                                 frmAddFavorites, _
                                 frmLogIn, _
                                 frmTurboWindow, _
                                 frmOnlineSearch, _
                                 frmPopUp, _
                                 frmSearchImages, _
                                 frmOnlineSearch}
            If frm.Visible Then
                frm.Close()
            End If
        Next

        ' Hiding keeps the main form and its state alive. The application is not ended here.
        Me.Hide()


    End Sub

    ''' <summary>
    ''' Toggles between maximized and normal, and swaps the button's tooltip text between t28 and
    ''' t27 so it matches the new state.
    ''' </summary>
    Private Sub btnTmaxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTmaxi.Click

        If Me.WindowState = Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal

            tt1.SetToolTip(btnTmaxi, t27)
        Else
            Me.WindowState = FormWindowState.Maximized

            tt1.SetToolTip(btnTmaxi, t28)
        End If
        btnTmaxi.Refresh()
    End Sub


    ''' <summary>
    ''' Does nothing when the form is already minimized.
    ''' </summary>
    Private Sub btnMinimizeT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimizeT.Click
        If Me.WindowState = Windows.Forms.FormWindowState.Maximized Or _
Me.WindowState = Windows.Forms.FormWindowState.Normal Then

            Me.WindowState = FormWindowState.Minimized
        End If

        btnMinimizeT.Refresh()
    End Sub



    ''' <summary>
    ''' Places frmLogIn so that its top-right corner sits at the mouse pointer. For sys the login
    ''' fields are enabled. For any other user they are disabled, and llCloseS shows "&lt;user&gt; -
    ''' t23" instead.
    ''' </summary>
    Private Sub btnTUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTUser.Click

        If My.Settings.CurrentUser = "sys" Then
            frmLogIn.llCloseS.Visible = False
            frmLogIn.btnLogin.Enabled = True
            frmLogIn.lblDescription.Visible = True
            frmLogIn.txtUser.Enabled = True
            frmLogIn.txtPassword.Enabled = True
            frmLogIn.StartPosition = FormStartPosition.Manual
            frmLogIn.Location = New Point(MousePosition.X - frmLogIn.Width, MousePosition.Y)
            frmLogIn.Show()
        Else
            frmLogIn.llCloseS.Visible = True
            frmLogIn.llCloseS.Text = String.Format("{0} - {1}", CStr(My.Settings.CurrentUser), CStr(t23))
            frmLogIn.lblDescription.Visible = False
            frmLogIn.btnLogin.Enabled = False
            frmLogIn.txtUser.Enabled = False
            frmLogIn.txtPassword.Enabled = False
            frmLogIn.StartPosition = FormStartPosition.Manual
            frmLogIn.Location = New Point(MousePosition.X - frmLogIn.Width, MousePosition.Y)
            frmLogIn.Show()
        End If

        btnTUser.Refresh()
    End Sub

    ''' <summary>
    ''' Each call adds another set of handlers to the four title buttons. Calling it twice would
    ''' make every handler fire twice.
    ''' </summary>
    Private Sub getButList()

        cButton(btnTUser)
        cButton(btnMinimizeT)
        cButton(btnTclose)
        cButton(btnTmaxi)
    End Sub

    Private Sub cButton(ByVal b As Button)

        AddHandler b.MouseEnter, AddressOf cEvents1
        AddHandler b.MouseLeave, AddressOf cEvents2
        AddHandler b.Click, AddressOf cEvents
    End Sub

    Private Sub cEvents(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bT As Button = DirectCast(sender, Button)
        bT.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' On mouse enter, the button takes the accent colour that getNumberColor derives from
    ''' My.Settings.numberColor. cEvents2 sets it back to white on mouse leave.
    ''' </summary>
    Private Sub cEvents1(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bT As Button = DirectCast(sender, Button)
        bT.Refresh()
        Me.Cursor = Cursors.Default
        bT.BackColor = getNumberColor(My.Settings.numberColor)
    End Sub
    Private Sub cEvents2(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bT As Button = DirectCast(sender, Button)
        bT.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Shows a no-horizontal-move cursor while a splitter is being dragged and restores the default
    ''' cursor once it has moved. Like cButton, each call adds handlers again.
    ''' </summary>
    Private Sub scMoving(ByVal sc As SplitContainer)
        AddHandler sc.SplitterMoving, AddressOf sc1_SplitterMoving
        AddHandler sc.SplitterMoved, AddressOf sc1_SplitterMoved
    End Sub

    Private Sub getListSCMoving()
        scMoving(scMainBrowser)

        scMoving(scAllBrowser)
    End Sub
    Private Sub sc1_SplitterMoving(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterCancelEventArgs)
        Cursor.Current = Cursors.NoMoveHoriz

    End Sub
    Private Sub sc1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub pnlMain_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMain.MouseHover
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tcShowGallery_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcShowGallery.MouseHover
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub pnTopBar_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnTopBar.MouseHover
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub pnlBarUp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlBarUp.MouseHover
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnCut_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCut.MouseHover, btnCopy.MouseHover, btnPaste.MouseHover, btnBackColorWord.MouseHover, btnInsertImage.MouseHover, btnPrint.MouseHover, bntScreenShot.MouseHover, btnSave1.MouseHover
        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Records in My.Settings.SelectedTabControl which tab control the pointer last rested on, as
    ''' "Center" or "Side".
    ''' </summary>
    Private Sub tcCenter200_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcCenter200.MouseHover
        My.Settings.SelectedTabControl = CType("Center", String)

    End Sub

    Private Sub tcSide200_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcSide200.MouseHover
        My.Settings.SelectedTabControl = CType("Side", String)

    End Sub

    Enum ProgressBarColor
        Green = 1
        Red = 2
        Yellow = 3
    End Enum
    ''' <summary>
    ''' Fills the bar with a vertical gradient, drawn at 90 degrees, from the accent colour at the
    ''' top to white at 20% of the height, and white below that. For a bar 30 px high the colour
    ''' fades out over the top 6 px. The Gainsboro colours passed to the constructor are replaced by
    ''' InterpolationColors. The rectangle is the panel's location shifted by -5 and +4, used in the
    ''' panel's own drawing coordinates. Any exception raised while painting is swallowed.
    ''' </summary>
    Private Sub pnTopBar_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnTopBar.Paint
        Try


        Dim rect As New Rectangle(New Point(pnTopBar.Location.X - 5, pnTopBar.Location.Y + 4), New Size(pnTopBar.Width, pnTopBar.Height))
        Dim blend As New ColorBlend
        Dim Pat As New GraphicsPath()
        blend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        blend.Positions = {CSng(0), CSng(0.2), CSng(1)}
        Dim lGrBrush As New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90)
        lGrBrush.InterpolationColors = blend
        e.Graphics.FillRectangle(lGrBrush, rect)
        Using borderPen As New Pen(Color.FromArgb(170, 187, 204))
            e.Graphics.DrawRectangle(borderPen, rect)
        End Using
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        lGrBrush.Dispose()
        Pat.Dispose()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Here the gradient is laid out over e.ClipRectangle, so its 20% band is measured from the top
    ''' of the area being repainted, not from the top of the panel. There is no Try block around
    ''' this painting.
    ''' </summary>
    Private Sub pnlBarUp_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBarUp.Paint
        Dim rect As Rectangle = e.ClipRectangle
        Dim blend As New ColorBlend
        Dim Pat As New GraphicsPath()
        blend.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        blend.Positions = {CSng(0), CSng(0.2), CSng(1)}
        Dim lGrBrush As New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90)
        lGrBrush.InterpolationColors = blend
        e.Graphics.FillRectangle(lGrBrush, rect)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        lGrBrush.Dispose()
        Pat.Dispose()

    End Sub

    ''' <summary>
    ''' MoveForm hands the drag over to Windows, and SendMessage returns only after that loop ends.
    ''' The double-click check runs afterwards and only ever maximizes the form, never restores it.
    ''' </summary>
    Private Sub pnTopBar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnTopBar.MouseDown

        MoveForm()
        If e.Clicks = 2 AndAlso Me.WindowState <> FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized

        End If
    End Sub

    ''' <summary>
    ''' Clears any edge direction left over from frmMain_MouseMove once the pointer is over the top
    ''' bar, so a later press on the form does not start a resize.
    ''' </summary>
    Private Sub pnTopBar_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnTopBar.MouseMove
        resizeDir = ResizeDirection.None
    End Sub


#Region "Form Resize"
    ''' <summary>
    ''' Each value except None is mapped by resizeForm to the matching hit-test constant.
    ''' </summary>
    Enum ResizeDirection
        None = 0
        Left = 1
        TopLeft = 2
        Top = 3
        TopRight = 4
        Right = 5
        BottomRight = 6
        Bottom = 7
        BottomLeft = 8
    End Enum



    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, 2, 0)
    End Sub

    ''' <summary>
    ''' None, or any value that is not listed, leaves Direct at -1, and no message is sent.
    ''' BottomLeft uses the hit-test code one below HTBOTTOMRIGHT.
    ''' </summary>
    Private Sub resizeForm(ByVal direction As ResizeDirection)

        Dim Direct As Integer = -1
        Select Case direction
            Case ResizeDirection.Left : Direct = HTLEFT
            Case ResizeDirection.TopLeft : Direct = HTTOPLEFT
            Case ResizeDirection.Top : Direct = HTTOP
            Case ResizeDirection.TopRight : Direct = HTTOPRIGHT
            Case ResizeDirection.Right : Direct = HTRIGHT
            Case ResizeDirection.BottomRight : Direct = HTBOTTOMRIGHT
            Case ResizeDirection.Bottom : Direct = HTBOTTOM
            Case ResizeDirection.BottomLeft : Direct = HTBOTTOMRIGHT - 1
        End Select

        If Direct <> -1 Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, Direct, 0)
        End If
    End Sub

    ''' <summary>
    ''' A resize starts only with the left button while the form is not maximized. It uses whatever
    ''' direction the last MouseMove stored.
    ''' </summary>
    Private Sub frmMain_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        If (e.Button = MouseButtons.Left) And (Not Me.WindowState = FormWindowState.Maximized) Then
            resizeForm(resizeDir)
        End If
    End Sub

    ''' <summary>
    ''' Corners are tested before edges, so a point in two bands at once counts as a corner. The
    ''' left and top bands are 0 to 5 px, and the right and bottom bands start above Width-6 and
    ''' Height-6. With an 800x600 form, the point (797, 3) satisfies 797 &gt; 794 and 3 &lt; 6, so
    ''' it gives TopRight. The point (400, 596) satisfies 596 &gt; 594, so it gives Bottom.
    ''' </summary>
    Private Sub frmMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If e.Location.X < 6 And e.Location.Y < 6 Then
            resizeDir = ResizeDirection.TopLeft
        ElseIf e.Location.X < 6 And e.Location.Y > Me.Height - 6 Then
            resizeDir = ResizeDirection.BottomLeft
        ElseIf e.Location.X > Me.Width - 6 And e.Location.Y > Me.Height - 6 Then
            resizeDir = ResizeDirection.BottomRight
        ElseIf e.Location.X > Me.Width - 6 And e.Location.Y < 6 Then
            resizeDir = ResizeDirection.TopRight
        ElseIf e.Location.X < 6 Then
            resizeDir = ResizeDirection.Left
        ElseIf e.Location.X > Me.Width - 6 Then
            resizeDir = ResizeDirection.Right
        ElseIf e.Location.Y < 6 Then
            resizeDir = ResizeDirection.Top
        ElseIf e.Location.Y > Me.Height - 6 Then
            resizeDir = ResizeDirection.Bottom
        Else
            resizeDir = ResizeDirection.None
        End If

    End Sub

#End Region

End Class
