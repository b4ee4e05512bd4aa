' Implements a custom-drawn browser tab strip on top of TabControl: it paints every tab itself,
' treats the last tab as a new-tab button, draws a close icon on the selected or hovered tab, and
' lets tabs be reordered by dragging. Mouse moves set HotTabIndex, which drives both hover
' painting and the close handling in WndProc. In WndProc a left-button press on the close square
' disposes the page's browser or panel, removes the page and picks a neighbour, while a press on
' the last tab asks the main form for a new page. refreshTabs walks the content pages after
' construction and clicks to set captions, icons and tooltips from each page's Gecko browser or
' panel, found by the child keys gwb, pnBrowser and dcb. Painting runs in two passes,
' OnPaintBackground for borders and OnPaint for gradients and content, with each tab rendered to a
' bitmap that is rotated for side alignments; drag reordering needs OnMouseDown to record
' _SourceTabPage before OnMouseMove and OnMouseUp read it.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Resources
Public Class TabControlButton
    Inherits TabControl
    ''' <summary>
    ''' -1 means no tab is under the mouse; the HotTabIndex property wraps this field so that
    ''' changes repaint.
    ''' </summary>
    Dim _hotTabIndex As Integer = -1
    ''' <summary>
    ''' Mirrors the Win32 TCHITTESTINFO layout, a POINT followed by flags, so it can be passed by
    ''' reference to the TCM_HITTEST overload of SendMessage; the constructor sets the point and
    ''' zeroes the flags for the call to fill.
    ''' </summary>
    Private Structure TCHITTESTINFO
        Public Sub New(ByVal x As Integer, ByVal y As Integer)
            pt = New Point(x, y)
            flags = 0
        End Sub
        Public pt As Point
        Public flags As TCHITTESTFLAGS
    End Structure

    <Flags>
    Private Enum TCHITTESTFLAGS
        TCHT_NOWHERE = &H1
        TCHT_ONITEMICON = &H2
        TCHT_ONITEMLABEL = &H4
        ''' <summary>
        ''' TCHT_ONITEM is 2 + 4 = 6, the icon and label bits together, so testing against it
        ''' matches a hit on either part.
        ''' </summary>
        TCHT_ONITEM = TCHT_ONITEMICON + TCHT_ONITEMLABEL
    End Enum
    ''' <summary>
    ''' Fallback captions for the new-tab, close and home-page tooltips; translation overwrites all
    ''' three with whatever the resource lookup returns.
    ''' </summary>
    Dim t1 As String = "New tab"
    Dim t2 As String = "Close tab"
    Dim t3 As String = "Enter or search websites"

    Public Sub New()
        ' UserPaint hands all tab drawing to OnPaintBackground and OnPaint, double buffering with
        ' AllPaintingInWmPaint keeps the two passes from flickering, and ResizeRedraw repaints the
        ' whole strip on resize.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or  _
                    ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        ' Strings are loaded before refreshTabs so any tooltip it sets uses translated text; at
        ' construction there are no pages yet, so the refresh loop has nothing to visit.
        Call translation()
        Call refreshTabs()
    End Sub
    Sub translation()
        ' Looks up the three captions, using their English text as keys, in the TButton resource
        ' set of this assembly for the current UI culture.
        Dim rs As New ResourceManager("Bellanex.TButton", GetType(TabControlButton).Assembly)
        t1 = rs.GetString("New tab")
        t2 = rs.GetString("Close tab")
        t3 = rs.GetString("Enter or search websites")
    End Sub
#Region "colorSetings"
    ''' <summary>
    ''' These fields have no As clause, so as class fields they are typed Object; local type
    ''' inference does not apply to fields.
    ''' </summary>
    Dim _CloserColorActive = Color.Black
    Dim _CloserColor = Color.FromArgb(&H75, &H63, &H3D)
    Dim _TextColor = Color.White
    Dim _TextColorDisabled = Color.WhiteSmoke
    Dim _BorderColor = Color.Transparent
    Dim _BorderColorHot = Color.FromArgb(155, 167, 183)
    ''' <summary>
    ''' Starts from the saved setting; Color.Empty in this field tells the getter below to follow
    ''' the setting.
    ''' </summary>
    Dim m_Backcolor As Color = My.Settings.backgroundColor
    <Browsable(True), Description("The background color used to display text and graphics in a control.")>
    Public Overrides Property BackColor As Color
        Get
            ' Empty comes from ResetBackColor, after which the getter tracks the saved setting
            ' again instead of a fixed value.
            If m_Backcolor.Equals(Color.Empty) Then
                Dim parentControl As Control = Me.Parent
                Return My.Settings.backgroundColor
            Else
                Return m_Backcolor
            End If
        End Get
        Set(ByVal value As Color)
            ' Only a real change stores the value, repaints and raises BackColorChanged, so
            ' assigning the same color again, as OnPaint does on every paint, costs nothing.
            If Not (m_Backcolor.Equals(value)) Then
                m_Backcolor = value
                Me.Invalidate()
                MyBase.OnBackColorChanged(EventArgs.Empty)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The designer writes BackColor only when it differs from the saved setting, so forms that use
    ''' the default carry no hard-coded color.
    ''' </summary>
    Function ShouldSerializeBackColor() As Boolean
        Return Not m_Backcolor.Equals(My.Settings.backgroundColor)
    End Function

    ''' <summary>
    ''' Clearing to Empty rather than copying the setting's current value makes the getter follow
    ''' later changes of that setting.
    ''' </summary>
    Overrides Sub ResetBackColor()
        m_Backcolor = Color.Empty
        Me.Invalidate()
    End Sub
    Private ReadOnly Property CloseButtonHeight As Integer
        Get
            ' The close square is as tall as one text line; WndProc also widens the horizontal tab
            ' padding by half of this value.
            Return FontHeight
        End Get
    End Property

    Private Property HotTabIndex As Integer
        Get
            Return _hotTabIndex
        End Get
        Set(value As Integer)
            ' Comparing first keeps mouse moves within one tab from repainting on every event;
            ' only entering a different tab, or leaving all tabs, invalidates.
            If _hotTabIndex <> value Then
                _hotTabIndex = value
                Me.Invalidate()
            End If
        End Set
    End Property
#End Region
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ' Re-runs the font handling once the handle exists, so the native control gets WM_SETFONT
        ' before the settings-driven layout below.
        Me.OnFontChanged(EventArgs.Empty)
        Me.Alignment = My.Settings.alignmentTab
        Me.Multiline = My.Settings.multiTab
        ' Fixed mode makes every tab 185 by 28 pixels, the size the drawing and close-button math
        ' below is sized for; alignment and multiline come from saved settings.
        Me.SizeMode = TabSizeMode.Fixed
        Me.ItemSize = New Size(185, 28)
    End Sub
#Region "DrawingTabControls"
    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        Dim hFont As IntPtr = Me.Font.ToHfont()
        ' An lParam of -1 is nonzero, which asks the native control to redraw with the new font at
        ' once.
        SendMessage(Me.Handle, WM_SETFONT, hFont, New IntPtr(-1))
        ' On Windows ToHfont makes a new GDI font, deleted once the next one replaces it or the
        ' handle goes. Mono on Linux hands back the Font's own object and has no DeleteObject.
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            If _hFont <> IntPtr.Zero Then DeleteObject(_hFont)
            _hFont = hFont
        End If
        ' After the font swap the control is told that fonts changed, and its styles are reapplied
        ' so tab metrics follow the new font.
        SendMessage(Me.Handle, WM_FONTCHANGE, IntPtr.Zero, IntPtr.Zero)
        Me.UpdateStyles()
    End Sub

    Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
        ' Deleting the stored font once the window is gone, then zeroing the field, keeps a later
        ' OnFontChanged from deleting the same handle a second time.
        MyBase.OnHandleDestroyed(e)
        If _hFont <> IntPtr.Zero Then
            DeleteObject(_hFont)
            _hFont = IntPtr.Zero
        End If
    End Sub

    ''' <summary>
    ''' The hot tab is the one whose rectangle holds the point, or -1 off all tabs, which clears
    ''' the hot highlight. (A TCM_HITTEST SendMessage answers 0 for every point under Mono.)
    ''' </summary>
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim hot As Integer = -1
        ' The last matching tab wins; with the mouse inside the third tab's rectangle hot becomes
        ' 2, and outside every rectangle it stays -1.
        For i As Integer = 0 To TabCount - 1
            If GetTabRect(i).Contains(e.Location) Then hot = i
        Next
        HotTabIndex = hot

        ' During a left-button drag that began in OnMouseDown, the cursor shows where the source
        ' page would move: west over an earlier tab, east over a later one, and No over the
        ' new-tab tab or empty strip, which GetTabPageFromXY never returns.
        If (e.Button = MouseButtons.Left) AndAlso Not (_SourceTabPage Is Nothing) Then
            Dim destinationTabPage As TabPage = GetTabPageFromXY(e.X, e.Y)
            If Not (destinationTabPage Is Nothing) Then
                Dim tabRectangle As Rectangle = Me.GetTabRect(Me.TabPages.IndexOf(destinationTabPage))
                If Me.TabPages.IndexOf(destinationTabPage) < Me.TabPages.IndexOf(_SourceTabPage) Then
                    Me.Cursor = Cursors.PanWest
                ElseIf Me.TabPages.IndexOf(destinationTabPage) > Me.TabPages.IndexOf(_SourceTabPage) Then
                    Me.Cursor = Cursors.PanEast
                Else
                    Me.Cursor = Cursors.Default
                End If
            Else
                Me.Cursor = Cursors.No
            End If
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Protected Overrides Sub OnMouseHover(e As EventArgs)
        MyBase.OnMouseHover(e)

        Try
            ' Shows the page address as the tooltip over most of the tab and the close hint over
            ' the close square; with no hot tab, TabPages(-1) throws and the empty Catch leaves
            ' the tooltip as it was.
            Dim p As Point = PointToClient(Cursor.Position)
            Dim r As Rectangle = GetCloseButtonRect(HotTabIndex)

            If TabPages(HotTabIndex).Controls.ContainsKey("gwb") Then
                ' Takes the first child as the browser, so a gwb page must keep its browser at
                ' child index 0.
                Dim wb As Gecko.GeckoWebBrowser = DirectCast(TabPages(HotTabIndex).Controls(0), Gecko.GeckoWebBrowser)
                If Not r.Contains(p) Then
                    Me.Cursor = Cursors.Default
                    TabPages(HotTabIndex).ToolTipText = wb.Url.ToString()
                Else
                    Me.Cursor = Cursors.Hand
                    TabPages(HotTabIndex).ToolTipText = t2 & " (Ctrl + W)"
                End If
            End If

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Builds a tab caption from the page title. A title over 18 characters becomes its first 18
    ''' plus "...", so a 25-character title gives 21 characters. A shorter title is padded with 21
    ''' spaces and cut to 21, so "News" becomes "News" plus 17 spaces. An empty title falls back to
    ''' the URL, cut the same way.
    ''' </summary>
    Private Sub urlLength(ByVal wb As Gecko.GeckoWebBrowser, ByVal tp As TabPage)
        ' Static keeps the limit across calls. A title of exactly 18 characters is not over it, so
        ' it takes the padded branch and becomes its 18 characters plus 3 spaces.
        Static tl As Integer = 18
        Dim newTitle As String
        newTitle = wb.DocumentTitle & "                     "
        If wb.DocumentTitle.Length > tl Then
            tp.Text = wb.DocumentTitle.Substring(0, 18) & "..."
        Else
            ' The 21 appended spaces make newTitle at least 21 long, so this test always holds and
            ' every short title ends up exactly 21 characters.
            If newTitle.Length > tl Then
                tp.Text = newTitle.Substring(0, 21)
            End If
        End If
        ' Runs last so an empty title replaces the all-blank caption; a 30-character URL becomes
        ' its first 18 characters plus "...", and a 10-character URL is shown whole.
        If wb.DocumentTitle.Length = 0 Then
            If wb.Url.ToString.Length > 18 Then
                tp.Text = wb.Url.ToString.Substring(0, 18) & "..."
            Else
                tp.Text = wb.Url.ToString
            End If
        End If
    End Sub

    Function getControlNumber(ByVal i As Integer) As Integer
        ' Returns the TabIndex of the page's gwb browser, matched by reference among the page's
        ' children; when there is no gwb child, or it is not a Gecko browser, TryCast yields
        ' Nothing, no child matches and the result is 0.
        Dim wbToFind As Gecko.GeckoWebBrowser = TryCast(TabPages(i).Controls("gwb"), Gecko.GeckoWebBrowser)
        Dim wbfound As Integer = 0
        For Each ctr As Control In TabPages(i).Controls
            If ctr.Equals(wbToFind) Then
                wbfound = ctr.TabIndex
                Return wbfound
            End If
        Next
        Return wbfound
    End Function

    Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
        Try
            MyBase.OnMouseDown(e)
            ' Records the clicked page as the drag source for OnMouseMove and OnMouseUp; the base
            ' call runs first, and only a selected tab with a non-empty rectangle qualifies.
            If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso Not (Me.SelectedTab Is Nothing) Then
                If Not (Me.GetTabRect(Me.SelectedIndex).IsEmpty) Then _SourceTabPage = Me.SelectedTab
            End If
            ' Each click re-syncs captions, icons and tooltips; the empty Catch discards any
            ' failure so the handler never throws.
            Call refreshTabs()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Visits content pages 0 to TabCount - 2, skipping the last tab, which is the new-tab button.
    ''' Every visited page records in the settings whether this strip, named tcCenter200, or the
    ''' side strip is active. Only the selected page also sets the main form's title.
    ''' </summary>
    Private Sub refreshTabs()
        Try
            ' Makes the selected page the hot tab, so after a click it is painted hot until the
            ' mouse moves again.
            HotTabIndex = TabPages.IndexOf(SelectedTab)
            For i As Integer = 0 To TabCount - 2
                If HotTabIndex = i Then
                    If SelectedTab.Controls.ContainsKey("gwb") Then
                        Dim wb As Gecko.GeckoWebBrowser = DirectCast(TabPages(i).Controls(0), Gecko.GeckoWebBrowser)
                        If Me.Name = "tcCenter200" Then
                            My.Settings.SelectedTabControl = "Center"
                        Else
                            My.Settings.SelectedTabControl = "Side"
                        End If
                        If wb Is Nothing Then
                            'nothing
                        Else
                            ' A document holding an element with id fav47 is treated as the home
                            ' page and gets the home icon and search tooltip; the Exit Sub ends
                            ' the whole refresh there, so pages after it keep their old captions.
                            If wb.Document.GetElementById("fav47") IsNot Nothing Then
                                ' Each pass adds another copy of the home icon to the ImageList
                                ' and points the page at the new last index, so the list grows by
                                ' one image per such refresh.
                                ImageList.Images.Add(My.Resources.iHomePage)
                                TabPages(i).ImageIndex = ImageList.Images.Count - 1
                                TabPages(i).ToolTipText = t3
                                Exit Sub
                            Else
                                ' The window title is the page title, " - ", then the product
                                ' name; only the selected page reaches this line.
                                frmMain.Text = wb.DocumentTitle & " - " & Application.ProductName
                                urlLength(wb, TabPages(i))
                                TabPages(i).ToolTipText = wb.Url.ToString
                                ' The icon index comes from the main form's favicon lookup by URL;
                                ' DrawTabContent draws no icon for an index outside the ImageList.
                                TabPages(i).ImageIndex = frmMain.faviconIndex(wb.Url.ToString)
                            End If
                        End If
                    ElseIf TabPages(i).Controls.ContainsKey("pnBrowser") Then
                        If Me.Name = "tcCenter200" Then
                            My.Settings.SelectedTabControl = "Center"
                        Else
                            My.Settings.SelectedTabControl = "Side"
                        End If
                        ' Settings panels get the home icon and a fixed caption instead of a page
                        ' title.
                        ImageList.Images.Add(My.Resources.iHomePage)
                        TabPages(i).ImageIndex = ImageList.Images.Count - 1
                        TabPages(i).Text = "bellanex:settings"
                    ElseIf TabPages(i).Controls.ContainsKey("dcb") Then
                        If Me.Name = "tcCenter200" Then
                            My.Settings.SelectedTabControl = "Center"
                        Else
                            My.Settings.SelectedTabControl = "Side"
                        End If
                        ' Download pages follow the settings pattern with their own fixed caption.
                        ImageList.Images.Add(My.Resources.iHomePage)
                        TabPages(i).ImageIndex = ImageList.Images.Count - 1
                        TabPages(i).Text = "bellanex:downloads"
                    End If
                Else
                    ' Unselected pages get the same caption, icon and tooltip handling as the
                    ' selected one, without touching the window title.
                    If TabPages(i).Controls.ContainsKey("gwb") Then
                        If Me.Name = "tcCenter200" Then
                            My.Settings.SelectedTabControl = "Center"
                        Else
                            My.Settings.SelectedTabControl = "Side"
                        End If
                        Dim wb As Gecko.GeckoWebBrowser = DirectCast(TabPages(i).Controls(0), Gecko.GeckoWebBrowser)
                        If wb Is Nothing Then
                            'nothing
                        Else
                            If wb.Document.GetElementById("fav47") IsNot Nothing Then
                                ImageList.Images.Add(My.Resources.iHomePage)
                                TabPages(i).ImageIndex = ImageList.Images.Count - 1
                                TabPages(i).ToolTipText = t3
                                Exit Sub
                            Else
                                urlLength(wb, TabPages(i))
                                TabPages(i).ImageIndex = frmMain.faviconIndex(wb.Url.ToString)
                                TabPages(i).ToolTipText = wb.Url.ToString
                            End If
                        End If
                    ElseIf TabPages(i).Controls.ContainsKey("pnBrowser") Then
                        If Me.Name = "tcCenter200" Then
                            My.Settings.SelectedTabControl = "Center"
                        Else
                            My.Settings.SelectedTabControl = "Side"
                        End If
                        ImageList.Images.Add(My.Resources.iHomePage)
                        TabPages(i).ImageIndex = ImageList.Images.Count - 1
                        TabPages(i).Text = "bellanex:settings"
                    ElseIf TabPages(i).Controls.ContainsKey("dcb") Then
                        If Me.Name = "tcCenter200" Then
                            My.Settings.SelectedTabControl = "Center"
                        Else
                            My.Settings.SelectedTabControl = "Side"
                        End If
                        ImageList.Images.Add(My.Resources.iHomePage)
                        TabPages(i).ImageIndex = ImageList.Images.Count - 1
                        TabPages(i).Text = "bellanex:downloads"
                    End If
                End If
            Next
        Catch
        End Try
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        ' Leaving the control clears the hover state, which repaints the strip without the hover
        ' text or close icon on unselected tabs.
        HotTabIndex = -1
    End Sub
    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        ' j is the last index, the new-tab tab, which gets the stretched bottom-line border
        ' instead of a box.
        Dim j As Integer = TabCount - 1
        For i As Integer = 0 To TabCount - 1
            If i = j Then
                DrawTabBackgroundAdd(e.Graphics, i)
            Else
                DrawTabBackground(e.Graphics, i)
            End If
        Next
    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The setter repaints only on a change, so this forces white once and does nothing on
        ' later paints.
        BackColor = Color.White
        Dim j As Integer = TabCount - 1
        For i As Integer = 0 To TabCount - 1
            If i = j Then
                Try
                    ' The new-tab tab is a fixed 20 by 27 box shifted 2 pixels up and left of its
                    ' tab rectangle; its vertical gradient stays white to 80% and turns to the
                    ' chosen accent color at the bottom.
                    Dim newTabNew As New Rectangle(New Point(GetTabRect(i).Location.X - 2, GetTabRect(i).Location.Y - 2), New Size(20, 27))
                    Dim colors_new As New ColorBlend()
                    Dim shape_new As New GraphicsPath()

                    colors_new.Colors = New Color() {Color.White, Color.White,
                                                     getNumberColor(My.Settings.numberColor)}
                    colors_new.Positions = New Single() {0.0F, 0.8F, 1.0F}
                    ' The two Gainsboro colors are replaced by InterpolationColors; the 90 degree
                    ' angle runs the blend from top to bottom.
                    Dim blender_new As New LinearGradientBrush(newTabNew, Color.Gainsboro, Color.Gainsboro, 90.0F)
                    blender_new.InterpolationColors = colors_new

                    e.Graphics.FillRectangle(blender_new, newTabNew)
                    blender_new.Dispose()
                    shape_new.Dispose()
                    Using borderPen As New Pen(Color.FromArgb(&HAA, &HBB, &HCC))
                        e.Graphics.DrawRectangle(borderPen, newTabNew)
                    End Using

                    e.Graphics.SmoothingMode = SmoothingMode.HighQuality
                    Me.DrawTabContentLast(e.Graphics, i)

                Catch
                    ' Any drawing failure, such as asking for the rectangle of an index that has
                    ' just gone, stops painting the remaining tabs for this pass.
                    Exit For
                End Try
            Else
                Try
                    ' Content tabs keep their width and lose 1 pixel of height, shifted 2 pixels
                    ' up and left; their gradient starts with the accent color at the top and
                    ' reaches white at 20%.
                    Dim tabBounds As New Rectangle(New Point(GetTabRect(i).Location.X - 2, GetTabRect(i).Location.Y - 2), New Size(GetTabRect(i).Width, GetTabRect(i).Height - 1))
                    Dim colors As New ColorBlend()
                    Dim shape As New GraphicsPath()

                    colors.Colors = New Color() {getNumberColor(My.Settings.numberColor),
                                                 Color.White, Color.White}
                    colors.Positions = New Single() {0.0F, 0.2F, 1.0F}
                    Dim blender As New LinearGradientBrush(tabBounds, Color.Gainsboro, Color.Gainsboro, 90.0F)
                    blender.InterpolationColors = colors

                    e.Graphics.FillRectangle(blender, tabBounds)
                    blender.Dispose()
                    Using borderPen As New Pen(Color.FromArgb(&HAA, &HBB, &HCC))
                        ' addTabBorder fills the empty path with an outline shaped for the current
                        ' alignment.
                        e.Graphics.DrawPath(borderPen, addTabBorder(shape, tabBounds))
                    End Using
                    shape.Dispose()

                    e.Graphics.SmoothingMode = SmoothingMode.HighQuality
                    Me.DrawTabContent(e.Graphics, i)

                Catch
                    Exit For
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Maps the saved color number 0 to 3 to grey, orange, green or blue accents; any other number
    ''' falls through the Select and returns the default Color value.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                Return Color.FromArgb(224, 224, 224)
            Case 1
                Return Color.FromArgb(255, 224, 192)
            Case 2
                Return Color.FromArgb(192, 255, 192)
            Case 3
                Return Color.FromArgb(192, 224, 255)
        End Select
    End Function

    ''' <summary>
    ''' True when the strip holds at least n tabs, the new-tab tab included.
    ''' </summary>
    Public Function GetTotal(ByVal n As Integer) As Boolean
        Return TabCount >= n
    End Function

    Private iPaint As Integer = 0
    ''' <summary>
    ''' Hands out the five pastel colors in turn, one per call, with iPaint as the cursor: calls 1
    ''' to 6 return entries 0, 1, 2, 3, 4 and then 0 again, because an iPaint of 5 is reset to 0
    ''' before the Select.
    ''' </summary>
    Public Function getColor() As Color
        Dim colorTabBackground() As Color = New Color() {
                 Color.FromArgb(192, 255, 192), Color.FromArgb(255, 224, 192), Color.FromArgb(255, 192, 192),
                Color.FromArgb(255, 255, 192), Color.FromArgb(224, 224, 224)}
        If iPaint > 4 Then
            iPaint = 0
        End If
        Select Case iPaint
            Case 0
                iPaint += 1
                Return colorTabBackground(0)
            Case 1
                iPaint += 1
                Return colorTabBackground(1)
            Case 2
                iPaint += 1
                Return colorTabBackground(2)
            Case 3
                iPaint += 1
                Return colorTabBackground(3)
            Case 4
                iPaint += 1
                Return colorTabBackground(4)
        End Select
    End Function

    Sub closeOther(ByVal id As Integer)
        ' Casts the first child of page id to a Panel before the loop. While page id is selected
        ' and a page carries the fixed browser caption, it disposes that panel, removes the page,
        ' selects the page before it and passes the panel to MyGCCollect.collectMe.
        Dim wb As Panel = DirectCast(TabPages(id).Controls(0), Panel)
        For Each ext As TabPage In Me.TabPages
            If ext.Text.Equals("bellanex:browser") Then
                If Me.SelectedIndex = id Then
                    If wb Is Nothing Then
                        'nothing
                    Else
                        wb.Dispose()
                        Me.TabPages.RemoveAt(id)
                        SelectedIndex = id - 1
                        MyGCCollect.collectMe(wb)
                    End If
                End If
            End If
        Next
    End Sub
#End Region
#Region "windows_messages"
    Private _dragStartPosition As Point = Point.Empty
    Private _SourceTabPage As TabPage = Nothing
    Private _hFont As IntPtr = IntPtr.Zero
    Private Const WM_NULL As Integer = 0
    Private Const WM_SETFONT As Integer = &H30
    Private Const WM_FONTCHANGE As Integer = &H1D
    Private Const WM_MOUSEDOWN As Integer = &H201
    Private Const TCM_FIRST As Integer = &H1300
    Private Const TCM_HITTEST As Integer = TCM_FIRST + 13
    Private Const TCM_SETPADDING As Integer = &H132B

    <DllImport("gdi32.dll")>
    Private Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByRef lParam As TCHITTESTINFO) As Int32
    End Function

    Protected Overrides Sub WndProc(ByRef m As Message)

        ' The native control asks for tab padding here, and the horizontal value grows by half the
        ' close square so text leaves room for the icon. With Padding.X 6, FontHeight 16 and
        ' Padding.Y 3, lo = 6 + 16 \ 2 = 14, and the packed lParam is 3 << 16 Or 14 = 196622.
        If m.Msg = TCM_SETPADDING Then
            m.LParam = MAKELPARAM(Padding.X + CloseButtonHeight \ 2, Padding.Y)
        End If

        ' 0x201 is the left-button-down message; handling it here, before the base control selects
        ' a tab, lets a press on the close square remove the page instead. Design mode is excluded
        ' so the designer keeps normal tab selection.
        If m.Msg = WM_MOUSEDOWN AndAlso Not Me.DesignMode Then
            Try
                ' HotTabIndex comes from the last hit test in OnMouseMove, not from the current
                ' point. With no hot tab it is -1, TabPages(-1) throws, and the Catch skips the
                ' rest.
                Dim p As Point = PointToClient(Cursor.Position)
                Dim r As Rectangle = GetCloseButtonRect(HotTabIndex)

                ' What a close does depends on the page type, found by child key; r is the hot
                ' tab's close square and p is the cursor in client coordinates.
                If TabPages(HotTabIndex).Controls.ContainsKey("gwb") Then
                    Dim wb As Gecko.GeckoWebBrowser = DirectCast(TabPages(HotTabIndex).Controls(0), Gecko.GeckoWebBrowser)
                    ' More than two pages means at least one other content page remains besides
                    ' the new-tab tab.
                    If r.Contains(p) AndAlso (TabPages.Count > 2) Then
                        ' The last content page sits just before the new-tab tab, so closing it
                        ' selects the page before. Closing any other page keeps the same index,
                        ' which now holds the next page. With four content pages plus the new-tab
                        ' tab, closing index 3 selects 2, and closing index 1 selects what was
                        ' index 2.
                        If HotTabIndex = TabPages.Count - 2 Then
                            If wb Is Nothing Then
                                'nothing
                            Else
                                ' The browser is stopped and disposed before its page is removed,
                                ' then passed to MyGCCollect.collectMe.
                                wb.Stop()
                                wb.Dispose()
                                TabPages.RemoveAt(HotTabIndex)
                                SelectedIndex = HotTabIndex - 1
                                MyGCCollect.collectMe(wb)
                                ' Turning the message into WM_NULL, which window procedures
                                ' ignore, keeps the base control from acting on the press at the
                                ' removed tab's position.
                                m.Msg = WM_NULL
                            End If
                        Else
                            If wb Is Nothing Then
                                'nothing
                            Else
                                wb.Stop()
                                wb.Dispose()
                                TabPages.RemoveAt(HotTabIndex)
                                SelectedIndex = HotTabIndex
                                MyGCCollect.collectMe(wb)
                                m.Msg = WM_NULL
                            End If
                        End If
                    ElseIf r.Contains(p) AndAlso (HotTabIndex = 0) AndAlso (TabPages.Count = 2) Then
                        If Me.Name = "tcCenter200" Then
                            frmMain.Close()
                        Else
                            If wb Is Nothing Then
                                'nothing
                            Else
                                wb.Stop()
                                wb.Dispose()
                                TabPages.RemoveAt(HotTabIndex)
                            End If
                            ' If the secondary split's second pane is showing, its first pane is
                            ' collapsed; otherwise the secondary browser area is hidden in the
                            ' outer split.
                            If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                                frmMain.scSecondaryBrowser.Panel1Collapsed = True
                            ElseIf frmMain.scSecondaryBrowser.Panel2Collapsed = True Then
                                frmMain.scAllBrowser.Panel2Collapsed = True
                            End If
                            MyGCCollect.collectMe(wb)
                            m.Msg = WM_NULL
                        End If
                    End If
                ElseIf TabPages(HotTabIndex).Controls.ContainsKey("pnBrowser") Then
                    ' Settings pages close the same way but only dispose the panel; with more than
                    ' two pages, the page before is always selected.
                    Dim wb As Panel = DirectCast(TabPages(HotTabIndex).Controls("pnBrowser"), Panel)
                    If r.Contains(p) AndAlso (TabPages.Count > 2) Then
                        If wb Is Nothing Then
                            'nothing
                        Else
                            wb.Dispose()
                            TabPages.RemoveAt(HotTabIndex)
                            SelectedIndex = HotTabIndex - 1
                            MyGCCollect.collectMe(wb)
                            m.Msg = WM_NULL
                        End If
                    ElseIf r.Contains(p) AndAlso (HotTabIndex = 0) AndAlso (TabPages.Count = 2) Then
                        If Me.Name = "tcCenter200" Then
                            frmMain.Close()
                        Else
                            If Not wb Is Nothing Then
                                TabPages.RemoveAt(HotTabIndex)
                            End If
                            If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                                frmMain.scSecondaryBrowser.Panel1Collapsed = True
                            ElseIf frmMain.scSecondaryBrowser.Panel2Collapsed = True Then
                                frmMain.scAllBrowser.Panel2Collapsed = True
                            End If
                            MyGCCollect.collectMe(wb)
                        End If
                    End If
                ElseIf TabPages(HotTabIndex).Controls.ContainsKey("dcb") Then
                    ' Download pages are removed without disposing their panel, and in the
                    ' two-page case the split panes are adjusted whether or not this is the centre
                    ' strip.
                    Dim wb As Panel = DirectCast(TabPages(HotTabIndex).Controls("dcb"), Panel)
                    If r.Contains(p) AndAlso (TabPages.Count > 2) Then
                        If wb Is Nothing Then
                            'nothing
                        Else
                            TabPages.RemoveAt(HotTabIndex)
                            SelectedIndex = HotTabIndex - 1
                            MyGCCollect.collectMe(wb)
                            m.Msg = WM_NULL
                        End If
                    ElseIf r.Contains(p) AndAlso (HotTabIndex = 0) AndAlso (TabPages.Count = 2) Then
                        If Me.Name = "tcCenter200" Then
                            frmMain.Close()
                        Else
                            If Not wb Is Nothing Then
                                TabPages.RemoveAt(HotTabIndex)
                            End If
                        End If
                        If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                            frmMain.scSecondaryBrowser.Panel1Collapsed = True
                        ElseIf frmMain.scSecondaryBrowser.Panel2Collapsed = True Then
                            frmMain.scAllBrowser.Panel2Collapsed = True
                        End If
                        MyGCCollect.collectMe(wb)
                    End If
                ElseIf TabPages(HotTabIndex).Controls.ContainsKey("tmBrowser") Then
                    ' Pages keyed tmBrowser follow the settings-page pattern and dispose the panel
                    ' when other pages remain.
                    Dim wb As Panel = DirectCast(TabPages(HotTabIndex).Controls("tmBrowser"), Panel)
                    If r.Contains(p) AndAlso (TabPages.Count > 2) Then
                        If wb Is Nothing Then
                            'nothing
                        Else
                            wb.Dispose()
                            TabPages.RemoveAt(HotTabIndex)
                            SelectedIndex = HotTabIndex - 1
                            MyGCCollect.collectMe(wb)
                            m.Msg = WM_NULL
                        End If
                    ElseIf r.Contains(p) AndAlso (HotTabIndex = 0) AndAlso (TabPages.Count = 2) Then
                        If Me.Name = "tcCenter200" Then
                            frmMain.Close()
                        Else
                            If Not wb Is Nothing Then
                                TabPages.RemoveAt(HotTabIndex)
                                m.Msg = WM_NULL
                            End If
                        End If
                        If frmMain.scSecondaryBrowser.Panel2Collapsed = False Then
                            frmMain.scSecondaryBrowser.Panel1Collapsed = True
                        ElseIf frmMain.scSecondaryBrowser.Panel2Collapsed = True Then
                            frmMain.scAllBrowser.Panel2Collapsed = True
                        End If
                        MyGCCollect.collectMe(wb)
                    End If
                Else
                    ' A press anywhere on the last tab, the new-tab button, asks the main form for
                    ' a new page in this strip, refreshes captions and calls
                    ' MyGCCollect.mediumObject; the message still reaches the base control.
                    If HotTabIndex = TabPages.Count - 1 Then
                        If Me.Name = "tcCenter200" Then
                            Call frmMain.addNewTab()
                            refreshTabs()
                            MyGCCollect.mediumObject()
                        Else
                            Call frmMain.addNewTabSide()
                            refreshTabs()
                            MyGCCollect.mediumObject()
                        End If
                    End If
                End If
            Catch
                ' Any exception, including TabPages(-1) when no tab is hot, falls back to normal
                ' handling of the message and skips the second base call below.
                MyBase.WndProc(m)
                Exit Sub
            End Try
        End If
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        ' Adding or removing pages changes the custom-painted strip, so a visible control
        ' repaints.
        If [Visible] Then Invalidate()
    End Sub

    Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
        MyBase.OnControlRemoved(e)
        If [Visible] Then Invalidate()
    End Sub

    ''' <summary>
    ''' Mono keeps showing the page it showed before another page was inserted in front of it, so
    ''' each layout shows the selected page only (TabPage.Visible itself is a no-op there).
    ''' </summary>
    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        For Each p As TabPage In TabPages
            DirectCast(p, Control).Visible = p Is SelectedTab
        Next
    End Sub

    ''' <summary>
    ''' Disabled pages cannot be selected. Any allowed selection closes frm2 and frmOnlineSearch.
    ''' Under a modal dialog Mono reports every control of the window as disabled: a page counts as
    ''' disabled only while the strip itself is enabled.
    ''' </summary>
    Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
        MyBase.OnSelecting(e)
        If e.Action = TabControlAction.Selecting AndAlso Not (e.TabPage Is Nothing) AndAlso Not e.TabPage.Enabled AndAlso Me.Enabled Then
            e.Cancel = True
        Else
            frm2.Close()
            frmOnlineSearch.Close()
        End If
    End Sub

    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)
    End Sub

    Private Function GetTabPageFromXY(ByVal x As Integer, ByVal y As Integer) As TabPage
        ' Stops before the last page, so the new-tab tab is never a drag destination; returns
        ' Nothing for points off every content tab.
        For j As Integer = 0 To TabPages.Count - 2
            If GetTabRect(j).Contains(x, y) Then
                Return TabPages(j)
            End If
        Next
        Return Nothing
    End Function

    Protected Overrides Sub OnMouseUp(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        If (e.Button = System.Windows.Forms.MouseButtons.Left) AndAlso Not (Me._SourceTabPage Is Nothing) Then
            Dim destinationTabPage As TabPage = Me.GetTabPageFromXY(e.X, e.Y)
            ' Dropping on the source itself, or off the content tabs, leaves the order unchanged.
            If Not (destinationTabPage Is Nothing) AndAlso Not (destinationTabPage.Equals(_SourceTabPage)) Then
                Dim tabRectangle As Rectangle = Me.GetTabRect(Me.TabPages.IndexOf(destinationTabPage))
                If Me.TabPages.IndexOf(destinationTabPage) < Me.TabPages.IndexOf(_SourceTabPage) Then
                    ' Moving left puts the source before the destination: with A B C D, dragging D
                    ' onto B removes D, B stays at index 1, and inserting at 1 gives A D B C.
                    Me.TabPages.Remove(_SourceTabPage)
                    Me.TabPages.Insert(Me.TabPages.IndexOf(destinationTabPage), _SourceTabPage)
                    Me.SelectedTab = _SourceTabPage
                ElseIf Me.TabPages.IndexOf(destinationTabPage) > Me.TabPages.IndexOf(Me._SourceTabPage) Then
                    ' Moving right puts the source after the destination: dragging A onto C
                    ' removes A, C moves to index 1, and inserting at 2 gives B C A D.
                    Me.TabPages.Remove(Me._SourceTabPage)
                    Me.TabPages.Insert(Me.TabPages.IndexOf(destinationTabPage) + 1, Me._SourceTabPage)
                    Me.SelectedTab = Me._SourceTabPage
                End If
            End If
        End If
        ' The drag source is cleared on every button release, so a later move without a fresh
        ' press shows no drag cursor.
        Me._SourceTabPage = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Protected Overrides Sub OnDragOver(drgevent As System.Windows.Forms.DragEventArgs)
        MyBase.OnDragOver(drgevent)
        ' Only a TabPage payload is accepted, as a move; anything else shows the no-drop effect.
        If drgevent.Data.GetDataPresent(GetType(TabPage)) Then
            drgevent.Effect = System.Windows.Forms.DragDropEffects.Move
        Else
            drgevent.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub

    Protected Overrides Sub OnDragDrop(drgevent As System.Windows.Forms.DragEventArgs)
        MyBase.OnDragDrop(drgevent)
        If drgevent.Data.GetDataPresent(GetType(TabPage)) Then
            drgevent.Effect = System.Windows.Forms.DragDropEffects.Move
            Dim tp As TabPage = DirectCast(drgevent.Data.GetData(GetType(TabPage)), TabPage)
            If Not HotTabIndex.Equals(tp) Then
                ' The drop lands at the hot tab's index. When the page comes from this strip and
                ' sat before that index, removing it shifts the target down by one, so moving
                ' index 1 onto hot index 4 inserts at 3. A hot index of -1 is clamped to 0.
                Dim target As Integer = HotTabIndex
                If tp.Parent.Equals(Me) AndAlso Me.TabPages.IndexOf(tp) < target Then
                    target -= 1
                End If
                If (target < 0) Then target = 0
                ' Removal goes through the page's own parent, so a page dragged from another strip
                ' leaves that strip before it joins this one.
                DirectCast(tp.Parent, TabControl).TabPages.Remove(tp)
                Me.TabPages.Insert(target, tp)
                Me.SelectedTab = tp
            End If
        End If
    End Sub

    Private Sub StartDragDrop()
        ' An empty start point means no drag is pending. The start point is grown by
        ' SystemInformation.DragSize on each side, and only once the cursor leaves that box does
        ' the selected page go to DoDragDrop; the start point is then cleared, so one press starts
        ' at most one drag.
        If Not _dragStartPosition.IsEmpty Then
            Dim tp As TabPage = Me.SelectedTab
            If Not tp Is Nothing Then
                Dim startRect As Rectangle = New Rectangle(_dragStartPosition, Size.Empty)
                startRect.Inflate(SystemInformation.DragSize)
                Dim location As Point = Control.MousePosition
                location = Me.PointToClient(location)
                If Not startRect.Contains(location) Then
                    Me.DoDragDrop(tp, DragDropEffects.All)
                    _dragStartPosition = Point.Empty
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the first page whose tab rectangle holds the point, the new-tab tab included, or
    ''' Nothing.
    ''' </summary>
    Private Function GetTabPageByTab(ByVal pt As Point) As TabPage
        Dim found As TabPage = Nothing
        For i As Integer = 0 To TabPages.Count - 1
            Dim r As Rectangle = GetTabRect(i)
            If r.Contains(pt) Then
                found = TabPages(i)
                Exit For
            End If
        Next
        Return found
    End Function

    ''' <summary>
    ''' Linear search by Equals; -1 when the page is not in this strip.
    ''' </summary>
    Private Function FindIndex(ByVal page As TabPage) As Integer
        For i As Integer = 0 To TabPages.Count - 1
            Dim t As TabPage = TabPages(i)
            If t.Equals(page) Then
                Return i
            End If
        Next
        Return -1
    End Function
#End Region

#Region "DRAW"
    Private Sub DrawTabContentLast(ByVal graphics As Graphics, ByVal id As Integer)
        ' The new-tab tab's icon and tooltip are set only when it is selected or hot; the DrawText
        ' call with an empty string only paints the background color into the bitmap.
        Dim selected As Boolean = id = SelectedIndex OrElse id = HotTabIndex
        Dim textColor As Color = If(id = SelectedIndex, Color.Black, ForeColor)
        Dim tabBackColor As Color = If(id = SelectedIndex, Color.Transparent, BackColor)
        Dim tabBounds As Rectangle = GetTabRect(id)
        ' TabAlignment values 2 and 3 are Left and Right, so side tabs are drawn into a bitmap
        ' with width and height swapped and rotated afterwards.
        Dim isRotated As Boolean = CInt(Alignment) >= 2

        Dim textBounds As Rectangle = If(isRotated, New Rectangle(0, 0, tabBounds.Height, tabBounds.Width), New Rectangle(Point.Empty, tabBounds.Size))

        Dim bounds As Rectangle = textBounds
        bounds.Width -= FontHeight

        Dim img As Image = Nothing
        If Not (ImageList Is Nothing) Then
            ' The plus icon comes from resources, but only when an ImageList is set, so a strip
            ' without one draws no icon here.
            img = My.Resources.newTab
        End If
        Using bmp As Bitmap = New Bitmap(textBounds.Width, textBounds.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                TextRenderer.DrawText(g, "", Font, bounds, textColor, tabBackColor)
                If selected Then
                    If Not (img Is Nothing) Then
                        Dim bmpRect As Rectangle = New Rectangle(Padding.X, 0, img.Width, img.Height)
                        ' The icon starts 4 pixels left of Padding.X and is centred vertically; a
                        ' 16-pixel icon in a 28-pixel tab lands 6 pixels down.
                        bmpRect.Offset(-4, (textBounds.Height - bmpRect.Height) \ 2)

                        g.DrawImage(img, bmpRect)
                    End If
                    Me.TabPages(id).ToolTipText = t1 & " (Ctrl + T)"
                End If
            End Using

            If isRotated Then
                If Alignment = TabAlignment.Left Then
                    ' Left tabs turn 270 degrees and right tabs 90, so the content runs along the
                    ' side.
                    bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Else
                    bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
                End If
            End If

            graphics.DrawImage(bmp, tabBounds)
        End Using
    End Sub

    Private Sub DrawAddButton(ByVal graphics As Graphics, ByVal bounds As Rectangle)
        ' Draws a bold plus centred in bounds, creating and disposing the font on each call.
        Using font As New Font("Meiryo", 13, FontStyle.Bold)
            TextRenderer.DrawText(graphics, "+", font, bounds, Color.Black, Color.Transparent, TextFormatFlags.SingleLine Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
        End Using
    End Sub

    Private Sub DrawTabBackgroundAdd(ByVal graphics As Graphics, ByVal id As Integer)
        Dim tabBounds As New Rectangle()
        If id = SelectedIndex Then
            tabBounds = GetTabRect(id)
            graphics.FillRectangle(Brushes.Transparent, tabBounds)

        Else
            Dim path As New GraphicsPath()
            tabBounds = GetTabRect(id)
            ' The unselected new-tab area is widened to the whole control width and lowered by 3
            ' pixels, and freeTab draws only its bottom edge, which gives a line under the rest of
            ' the strip.
            tabBounds.Width = Me.Width
            tabBounds.Height -= 3
            graphics.FillRectangle(Brushes.Transparent, tabBounds)
            Using borderPen As New Pen(Color.FromArgb(&HAA, &HBB, &HCC))
                graphics.DrawPath(borderPen, freeTab(path, tabBounds))
            End Using
            path.Dispose()
        End If
    End Sub

    Private Function freeTab(ByVal path As GraphicsPath, ByVal tabBounds As Rectangle) As GraphicsPath
        ' Adds one line along the bottom edge, from right to left; the caller passes an empty path
        ' and disposes it.
        path.AddLine(tabBounds.Right, tabBounds.Bottom, tabBounds.X, tabBounds.Bottom)
        Return path
    End Function
    Private Function MAKELPARAM(ByVal lo As Integer, ByVal hi As Integer) As IntPtr
        ' Packs two 16-bit values into a message parameter: hi goes to the upper half, and lo is
        ' masked to its lower 16 bits.
        Dim ret As Integer = (hi << 16) Or (lo And &HFFFF)
        Return New IntPtr(ret)
    End Function
    Private Sub DrawTabBackground(ByVal graphics As Graphics, ByVal id As Integer)
        If id = SelectedIndex Then
            Dim tabBounds As Rectangle = GetTabRect(id)
            graphics.FillRectangle(Brushes.Transparent, tabBounds)
        Else
            Dim path As New GraphicsPath()
            Dim tabBounds As Rectangle = GetTabRect(id)
            ' Unselected tabs get a box 3 pixels narrower and shorter than their rectangle, which
            ' leaves a gap between neighbours; the selected tab gets no box.
            tabBounds.Width -= 3
            tabBounds.Height -= 3
            graphics.FillRectangle(Brushes.Transparent, tabBounds)
            Using borderPen As New Pen(Color.FromArgb(&HAA, &HBB, &HCC))
                graphics.DrawRectangle(borderPen, tabBounds)
            End Using
            path.Dispose()

        End If
    End Sub

    Private Sub DrawTabContent(ByVal graphics As Graphics, ByVal id As Integer)
        Dim selected As Boolean = id = SelectedIndex OrElse id = HotTabIndex
        Dim isRotated As Boolean = CInt(Alignment) >= 2

        Dim img As Image = Nothing
        If Not (ImageList Is Nothing) Then
            Dim tp As TabPage = TabPages(id)
            ' The index is checked against the list, so a stale or -1 ImageIndex draws no icon; a
            ' key, when set and present, wins over the index.
            If tp.ImageIndex > -1 AndAlso tp.ImageIndex < ImageList.Images.Count Then
                img = ImageList.Images(tp.ImageIndex)
            End If
            ' Mono leaves ImageKey Nothing when no key was set.
            If Not String.IsNullOrEmpty(tp.ImageKey) AndAlso ImageList.Images.ContainsKey(tp.ImageKey) Then
                img = ImageList.Images(tp.ImageKey)
            End If
        End If

        Dim tabBounds As Rectangle = GetTabRect(id)
        Dim textBounds As Rectangle = If(isRotated, New Rectangle(0, 0, tabBounds.Height, tabBounds.Width), New Rectangle(Point.Empty, tabBounds.Size))

        Dim bounds As Rectangle = textBounds
        ' The text area leaves room for the close square on the right and, with an icon, starts
        ' after the icon: in a 185-pixel tab with FontHeight 15 and a 16-pixel icon, the text gets
        ' 152 pixels starting at x 18.
        bounds.Width -= FontHeight

        If Not (img Is Nothing) Then
            bounds.Width -= img.Width + 2
            bounds.X += img.Width + 2
        End If

        Dim textColor As Color = If(id = SelectedIndex, Color.Black, ForeColor)
        Dim tabBackColor As Color = If(id = SelectedIndex, Color.White, BackColor)
        Dim hotTextColor As Color = Color.DimGray
        ' Selected tabs use new bold text and hot tabs new regular text; other tabs fall back to
        ' the control's Font, which is why only the created fonts are disposed at the end.
        Dim myFont As Font = If(id = SelectedIndex, New Font("Segoe UI", 8, FontStyle.Bold), Font)
        Dim hotbackColor As Color = If(id = HotTabIndex, Color.White, BackColor)
        Dim hotfont As Font = If(id = HotTabIndex, New Font("Segoe UI", 8, FontStyle.Regular), Font)
        Using bmp As Bitmap = New Bitmap(textBounds.Width, textBounds.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                ' Every tab first gets the dim grey hover rendering, and the selected tab then
                ' draws over it in black on white.
                TextRenderer.DrawText(g, TabPages(id).Text, hotfont, bounds, Color.DimGray, hotbackColor)


                If id = SelectedIndex Then
                    TextRenderer.DrawText(g, TabPages(id).Text, myFont, bounds, textColor, tabBackColor)
                    ' The drawn close icon is 14 pixels square, 4 pixels left of the close area
                    ' and centred vertically: in a 185 by 28 tab with FontHeight 15 it starts at x
                    ' 166, y 7.
                    Dim closebuttonbounds As New Rectangle(textBounds.Right - CloseButtonHeight, 0, 14, 14)
                    closebuttonbounds.Offset(-4, (textBounds.Height - closebuttonbounds.Height) \ 2)

                    DrawCloseButtonOnMouseHover(g, closebuttonbounds)
                ElseIf id = HotTabIndex Then
                    Dim closebuttonbounds As New Rectangle(textBounds.Right - CloseButtonHeight, 0, 14, 14)
                    closebuttonbounds.Offset(-4, (textBounds.Height - closebuttonbounds.Height) \ 2)

                    DrawCloseButtonOnMouseLeave(g, closebuttonbounds)
                End If

                If Not (img Is Nothing) Then
                    ' The icon box starts 2 pixels left of Padding.X, is 2 pixels wider than the
                    ' image and is centred vertically.
                    Dim bmpRect As Rectangle = New Rectangle(Padding.X, 0, img.Width + 2, img.Height)
                    bmpRect.Offset(-2, (textBounds.Height - bmpRect.Height) \ 2)

                    g.DrawImage(img, bmpRect)
                End If
            End Using

            If isRotated Then
                If Alignment = TabAlignment.Left Then
                    bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Else
                    bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
                End If
            End If

            graphics.DrawImage(bmp, tabBounds)
        End Using
        ' Disposes only the fonts created above; the control's own Font stays alive.
        If id = SelectedIndex Then myFont.Dispose()
        If id = HotTabIndex Then hotfont.Dispose()
    End Sub

    Private Sub DrawCloseButtonOnMouseHover(ByVal graphics As Graphics, ByVal bounds As Rectangle)
        graphics.SmoothingMode = SmoothingMode.AntiAlias
        ' This and DrawCloseButtonOnMouseLeave draw the same icon; the selected tab uses this one
        ' and a hot unselected tab uses the other.
        graphics.DrawIcon(My.Resources.Close__2_, bounds)
    End Sub
    Public Function addTabBorder(ByVal path As GraphicsPath, ByVal tabBounds As Rectangle) As GraphicsPath
        ' Builds an outline for each alignment, leaving open the side that meets the page for Top,
        ' Left and Right, while Bottom is closed; Top gets its top-left corner arc in a 10-pixel
        ' box and a small 2-pixel arc at top-right. Any other alignment returns the path
        ' unchanged.
        Select Case Alignment
            Case TabAlignment.Top
                path.AddLine(tabBounds.X, tabBounds.Bottom, tabBounds.X, tabBounds.Y + 10)
                path.AddArc(tabBounds.X, tabBounds.Y, 10, 10, 180, 90)
                path.AddLine(tabBounds.X + 15, tabBounds.Y, tabBounds.Right - 10, tabBounds.Y)
                path.AddArc(tabBounds.Right - 2, tabBounds.Y, 2, 2, 270, 90)
                path.AddLine(tabBounds.Right, tabBounds.Y + 10, tabBounds.Right, tabBounds.Bottom)
                Return path

            Case TabAlignment.Bottom
                path.AddLine(tabBounds.X, tabBounds.Bottom, tabBounds.X, tabBounds.Y)
                path.AddLine(tabBounds.X, tabBounds.Y, tabBounds.Right - 10, tabBounds.Y)
                path.AddArc(tabBounds.Right - 2, tabBounds.Y, 2, 2, 270, 90)
                path.AddLine(tabBounds.Right, tabBounds.Y + 10, tabBounds.Right, tabBounds.Bottom)
                path.AddLine(tabBounds.Right, tabBounds.Bottom, tabBounds.X, tabBounds.Bottom)
                Return path

            Case TabAlignment.Left
                path.AddLine(tabBounds.Right, tabBounds.Bottom, tabBounds.X + 10, tabBounds.Bottom)
                path.AddArc(tabBounds.X, tabBounds.Bottom - 20, 20, 20, 90, 90)
                path.AddLine(tabBounds.X, tabBounds.Bottom - 10, tabBounds.X, tabBounds.Y + 10)
                path.AddArc(tabBounds.X, tabBounds.Y, 20, 20, 180, 90)
                path.AddLine(tabBounds.X + 10, tabBounds.Y, tabBounds.Right, tabBounds.Y)
                Return path

            Case TabAlignment.Right
                path.AddLine(tabBounds.X, tabBounds.Y, tabBounds.Right - 10, tabBounds.Y)
                path.AddArc(tabBounds.Right - 20, tabBounds.Y, 20, 20, 270, 90)
                path.AddLine(tabBounds.Right, tabBounds.Y + 10, tabBounds.Right, tabBounds.Bottom - 10)
                path.AddArc(tabBounds.Right - 20, tabBounds.Bottom - 20, 20, 20, 0, 90)
                path.AddLine(tabBounds.Right - 10, tabBounds.Bottom, tabBounds.X, tabBounds.Bottom)
                Return path

        End Select
        Return path
    End Function
    Private Sub DrawCloseButtonOnMouseLeave(ByVal graphics As Graphics, ByVal bounds As Rectangle)
        graphics.SmoothingMode = SmoothingMode.AntiAlias
        graphics.DrawIcon(My.Resources.Close__2_, bounds)
    End Sub

    Private Function GetCloseButtonRect(ByVal id As Integer) As Rectangle
        Try
            ' When GetTabRect throws, as it does for index -1, the Catch ends the function with
            ' the default empty rectangle, which contains no point, so callers see no close hit.
            Dim r As Rectangle = GetTabRect(id)
            ' The hit square has side CloseButtonHeight and sits at the top centre for Left tabs,
            ' the bottom centre for Right tabs, and otherwise at the right edge, centred
            ' vertically. For a tab at 0, 0, 185, 28 with FontHeight 15 it is 170, 6, 15, 15. It
            ' is computed separately from the 14-pixel icon drawn in DrawTabContent.
            Dim c As New Rectangle(r.Left, r.Top, CloseButtonHeight, CloseButtonHeight)

            Select Case Alignment
                Case TabAlignment.Left
                    c.Offset((r.Width - c.Width) \ 2, 0)
                Case TabAlignment.Right
                    c.Offset(((r.Width - c.Width) \ 2), r.Height - c.Height)
                Case Else
                    c.Offset(r.Width - c.Width, ((r.Height - c.Height) \ 2))
            End Select
            Return c

        Catch ex As Exception
        End Try
    End Function
#End Region
End Class
