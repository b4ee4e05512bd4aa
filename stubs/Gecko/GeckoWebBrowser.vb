' Stands in for the GeckoFx engine: a plain stand-in, not a renderer.
' The browser control: it loads pages and shows their title, address and text, with working links,
' in a read-only text view.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms
Imports Gecko.Events
Imports HtmlAgilityPack

Namespace Gecko

    ''' <summary>
    ''' Shows a page as plain text in a read-only rich text box instead of laying it out, unlike the
    ''' Gecko engine: the title and address lines come first, then the body's text, with links
    ''' coloured blue and followed on a click. Start raises Navigating, then loads on a pool thread
    ''' when it can post back to the UI thread (inline otherwise), and Finish sets history, document
    ''' and view and raises the remaining events in one pass. A load id makes Finish drop the result
    ''' of any load that a later load or Stop has replaced. Mouse input on the view is mapped back
    ''' to page elements through the text runs that Render records.
    ''' </summary>
    <TypeConverter(GetType(GeckoWebBrowser.SettingConverter))>
    Public Class GeckoWebBrowser
        Inherits Control

        Private Const NewEntry As Integer = -1, SameEntry As Integer = -2
        Private Shared ReadOnly Browsers As New List(Of WeakReference)
        Private Shared ReadOnly Blocks As New HashSet(Of String) From {
            "address", "article", "aside", "blockquote", "dd", "div", "dl", "dt", "fieldset", "figure", "footer", "form",
            "h1", "h2", "h3", "h4", "h5", "h6", "header", "hr", "li", "main", "nav", "ol", "p", "pre", "section", "table", "tr", "ul"}
        ''' <summary>
        ''' Script, style, frames and embedded objects are skipped and never run or drawn here,
        ''' whereas Gecko executes scripts, applies styles and renders the contents of frames and
        ''' objects.
        ''' </summary>
        Private Shared ReadOnly Hidden As New HashSet(Of String) From {"head", "script", "style", "noscript", "template", "iframe", "object"}

        Private ReadOnly _view As New PageView With {
            .ReadOnly = True, .Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None,
            .BackColor = SystemColors.Window, .DetectUrls = False, .HideSelection = False}
        Private ReadOnly _baseFont As Font
        Private ReadOnly _history As New List(Of Uri)
        Private _index As Integer = -1
        Private _load As PageLoad
        Private _loadId As Integer
        Private _runs As New List(Of KeyValuePair(Of Integer, HtmlNode)) ' start of each text piece and its element
        Private _bodyStart As Integer, _length As Integer
        Private _hover As HtmlNode
        Private _downAt As Point

        Public Sub New()
            _baseFont = _view.Font
            Controls.Add(_view)
            AddHandler _view.MouseMove, AddressOf View_MouseMove
            AddHandler _view.MouseDown, Sub(s, e) _downAt = e.Location
            AddHandler _view.MouseUp, AddressOf View_MouseUp
            AddHandler _view.MouseWheel, AddressOf View_MouseWheel
            AddHandler _view.KeyDown, AddressOf View_KeyDown
            AddHandler _view.Click, Sub(s, e) OnClick(e)
            _Document = New GeckoDomDocument(Me, _Url, "")
            SyncLock Browsers
                Browsers.Add(New WeakReference(Me))
            End SyncLock
        End Sub

#Region "Events"
        Public Event Navigating As EventHandler(Of GeckoNavigatingEventArgs)
        Public Event Navigated As EventHandler(Of GeckoNavigatedEventArgs)
        Public Event DocumentTitleChanged As EventHandler
        Public Event ProgressChanged As EventHandler(Of GeckoProgressEventArgs)
        Public Event StatusTextChanged As EventHandler
        Public Event SecurityStateChanged As EventHandler
        Public Event CanGoBackChanged As EventHandler
        Public Event CanGoForwardChanged As EventHandler
        Public Event DocumentCompleted As EventHandler(Of GeckoDocumentCompletedEventArgs)
        Public Event NSSError As EventHandler(Of GeckoNSSErrorEventArgs)
        Public Event CreateWindow As EventHandler(Of GeckoCreateWindowEventArgs)
        Public Event CreateWindow2 As EventHandler(Of GeckoCreateWindow2EventArgs)
        Public Event DomClick As EventHandler(Of DomMouseEventArgs)
        Public Event DomContextMenu As EventHandler(Of DomMouseEventArgs)
        Public Event DomMouseOver As EventHandler(Of DomMouseEventArgs)
        Public Event DomMouseScroll As EventHandler(Of DomMouseEventArgs)
        Public Event DomKeyDown As EventHandler(Of DomKeyEventArgs)
#End Region

#Region "State"
        Public ReadOnly Property Url As Uri = New Uri("about:blank")
        Public ReadOnly Property DocumentTitle As String = ""
        ''' <summary>The address of the link (or image) under the pointer; empty elsewhere.</summary>
        Public ReadOnly Property StatusText As String = ""
        Public ReadOnly Property Document As GeckoDomDocument
        Public ReadOnly Property SecurityState As GeckoSecurityState = GeckoSecurityState.Insecure
        Public ReadOnly Property Window As New GeckoWindow()

        ''' <summary>The stand-in has no HTTP activity observer; the value is only kept.</summary>
        Public Property UseHttpActivityObserver As Boolean
        ''' <summary>When False, a right click nobody handled shows the control's ContextMenuStrip.</summary>
        Public Property NoDefaultContextMenu As Boolean

        Public ReadOnly Property IsBusy As Boolean
            Get
                Return _load IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return _index > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return _index >= 0 AndAlso _index < _history.Count - 1
            End Get
        End Property

        ''' <summary>The page is read-only: there is never anything to cut.</summary>
        Public ReadOnly Property CanCutSelection As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property CanCopyImageContents As Boolean
            Get
                Return HoveredImage() IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property CanCopyImageLocation As Boolean
            Get
                Return HoveredImage() IsNot Nothing
            End Get
        End Property

        ''' <summary>The object XPCOM code asks for the browser's nsIDocShell.</summary>
        Public ReadOnly Property WebBrowserFocus As Object
            Get
                Return New DocShell(Me)
            End Get
        End Property
#End Region

#Region "Navigation"
        Public Sub Navigate(url As String)
            Dim target = ToUri(url)
            If target Is Nothing Then
                Start(New Uri("about:blank"), ErrorPage("The address is not valid.", url), False, NewEntry)
            Else
                Start(target, Nothing, False, NewEntry)
            End If
        End Sub

        Public Sub LoadHtml(html As String)
            Start(New Uri("about:blank"), If(html, ""), False, SameEntry)
        End Sub

        ''' <summary>Loads the address and shows its source as plain text.</summary>
        Public Sub ViewSource(url As String)
            Start(If(ToUri(url), New Uri("about:blank")), Nothing, True, NewEntry)
        End Sub

        Public Sub Reload()
            Start(Url, Nothing, False, SameEntry)
        End Sub

        Public Sub GoBack()
            If CanGoBack Then Start(_history(_index - 1), Nothing, False, _index - 1)
        End Sub

        Public Sub GoForward()
            If CanGoForward Then Start(_history(_index + 1), Nothing, False, _index + 1)
        End Sub

        Public Sub [Stop]()
            If _load Is Nothing Then Return
            _load.Abort()
            _load = Nothing
            _loadId += 1
        End Sub

        ''' <summary>
        ''' Raises Navigating, then loads on a pool thread and finishes (state and the other events) on the
        ''' UI thread, so Navigate returns before any later event.
        ''' </summary>
        Private Sub Start(target As Uri, html As String, source As Boolean, entry As Integer)
            Dim e As New GeckoNavigatingEventArgs(target)
            RaiseEvent Navigating(Me, e)
            If e.Cancel Then Return
            [Stop]()
            _loadId += 1
            Dim id = _loadId
            Dim load As New PageLoad(target, html)
            _load = load
            Dim post = Poster()
            If post Is Nothing Then
                load.Run()
                Finish(id, load, source, entry)
                Return
            End If
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    load.Run()
                    Try
                        post(Sub() Finish(id, load, source, entry))
                    Catch ex As Exception ' the control or its thread is gone: nobody waits for the page
                    End Try
                End Sub)
        End Sub

        ''' <summary>How to get back to the UI thread: its synchronization context, else this control's message queue.</summary>
        Private Function Poster() As Action(Of Action)
            Dim context = TryCast(SynchronizationContext.Current, WindowsFormsSynchronizationContext)
            If context IsNot Nothing Then Return Sub(a) context.Post(Sub(s) a(), Nothing)
            Try
                If Not IsHandleCreated Then CreateHandle()
                Return Sub(a) BeginInvoke(a)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Sub Finish(id As Integer, load As PageLoad, source As Boolean, entry As Integer)
            If id <> _loadId OrElse IsDisposed Then Return
            _load = Nothing
            If load.DownloadName IsNot Nothing Then
                LauncherDialog.Raise(Me, New LauncherDialogEvent(load.Uri.AbsoluteUri, load.DownloadName))
                Return
            End If
            If load.CertError IsNot Nothing Then
                Dim e As New GeckoNSSErrorEventArgs(load.Uri, load.CertError)
                RaiseEvent NSSError(Me, e)
                If e.Handled Then Return
            End If

            Dim html = load.Html
            If load.ErrorText IsNot Nothing Then
                html = ErrorPage(If(load.CertError, load.ErrorText), load.Uri.ToString())
            ElseIf source OrElse load.IsText Then
                html = "<html><head><title>" & Net.WebUtility.HtmlEncode(If(source, load.Uri.ToString(), "")) &
                       "</title></head><body><pre>" & Net.WebUtility.HtmlEncode(html) & "</pre></body></html>"
            End If

            _Url = load.Uri
            If entry = NewEntry OrElse entry >= _history.Count OrElse (entry = SameEntry AndAlso _index < 0) Then
                _history.RemoveRange(_index + 1, _history.Count - _index - 1)
                _history.Add(_Url)
                _index = _history.Count - 1
            ElseIf entry >= 0 Then
                _index = entry
            End If
            If _index >= 0 Then _history(_index) = _Url

            Dim oldState = SecurityState
            _SecurityState = If(load.CertError IsNot Nothing, GeckoSecurityState.Broken,
                                If(_Url.Scheme = Uri.UriSchemeHttps, GeckoSecurityState.Secure, GeckoSecurityState.Insecure))
            _Document = New GeckoDomDocument(Me, _Url, html)
            _DocumentTitle = _Document.Title
            _StatusText = ""
            _hover = Nothing
            _view.RightMargin = 0
            Render()

            RaiseEvent Navigated(Me, New GeckoNavigatedEventArgs())
            If SecurityState <> oldState Then RaiseEvent SecurityStateChanged(Me, EventArgs.Empty)
            RaiseEvent DocumentTitleChanged(Me, EventArgs.Empty)
            ' Progress is reported once, as 100 of 100 after the page is shown, whereas Gecko
            ' raises ProgressChanged repeatedly while a page loads.
            RaiseEvent ProgressChanged(Me, New GeckoProgressEventArgs(100, 100))
            RaiseEvent StatusTextChanged(Me, EventArgs.Empty)
            RaiseEvent CanGoBackChanged(Me, EventArgs.Empty)
            RaiseEvent CanGoForwardChanged(Me, EventArgs.Empty)
            RaiseEvent DocumentCompleted(Me, New GeckoDocumentCompletedEventArgs())
        End Sub

        ''' <summary>The address as a browser's address bar takes it: "x.com" means http://x.com. Nothing if it is not valid.</summary>
        Private Shared Function ToUri(url As String) As Uri
            Dim text = If(url, "").Trim()
            If text = "" Then Return New Uri("about:blank")
            Dim result As Uri = Nothing
            If Uri.TryCreate(text, UriKind.Absolute, result) AndAlso
               (result.IsFile OrElse {"http", "https", "about"}.Contains(result.Scheme)) Then Return result
            If Path.IsPathRooted(text) Then Return New Uri(Path.GetFullPath(text))
            If Uri.TryCreate("http://" & text, UriKind.Absolute, result) Then Return result
            Return Nothing
        End Function

        Private Shared Function ErrorPage(message As String, address As String) As String
            Return "<html><head><title>Problem loading page</title></head><body><h1>Problem loading page</h1><p>" &
                   Net.WebUtility.HtmlEncode(message) & "</p><p>" & Net.WebUtility.HtmlEncode(address) & "</p></body></html>"
        End Function

        Friend Shared Sub StopAll()
            For Each browser In LiveBrowsers()
                browser.Stop()
            Next
        End Sub

        Friend Shared Sub ClearAllHistory()
            For Each browser In LiveBrowsers()
                Dim back = browser.CanGoBack, forward = browser.CanGoForward
                browser._history.Clear()
                If browser._index >= 0 Then browser._history.Add(browser.Url)
                browser._index = browser._history.Count - 1
                If back Then browser.RaiseCanGoBackChanged()
                If forward Then browser.RaiseCanGoForwardChanged()
            Next
        End Sub

        Private Sub RaiseCanGoBackChanged()
            RaiseEvent CanGoBackChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub RaiseCanGoForwardChanged()
            RaiseEvent CanGoForwardChanged(Me, EventArgs.Empty)
        End Sub

        Private Shared Function LiveBrowsers() As List(Of GeckoWebBrowser)
            SyncLock Browsers
                Browsers.RemoveAll(Function(w) Not w.IsAlive)
                Return Browsers.Select(Function(w) TryCast(w.Target, GeckoWebBrowser)).Where(Function(b) b IsNot Nothing).ToList()
            End SyncLock
        End Function
#End Region

#Region "Showing the page"
        ''' <summary>Writes title, address and the body's text into the view, links in blue.</summary>
        Friend Sub Render()
            Dim text As New StringBuilder()
            _runs = New List(Of KeyValuePair(Of Integer, HtmlNode)) From {New KeyValuePair(Of Integer, HtmlNode)(0, Nothing)}
            text.Append(DocumentTitle).Append(vbLf).Append(Url.ToString()).Append(vbLf).Append(vbLf)
            _bodyStart = text.Length
            If Document.BodyNode IsNot Nothing Then AddText(Document.BodyNode, text, False)
            _length = text.Length
            ' Written as RTF in one go: colouring the links one by one through the selection is slow.
            Dim rtf As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 " & _view.Font.Name & ";}}{\colortbl;\red0\green0\blue255;}\f0\fs" &
                                         CInt(_view.Font.SizeInPoints * 2) & " ")
            For i = 0 To _runs.Count - 1
                Dim link = LinkOf(_runs(i).Value) IsNot Nothing
                If link Then rtf.Append("\cf1 ")
                AppendRtf(rtf, text.ToString(_runs(i).Key, RunEnd(i) - _runs(i).Key))
                If link Then rtf.Append("\cf0 ")
            Next
            _view.Rtf = rtf.Append("}").ToString()
        End Sub

        Private Shared Sub AppendRtf(rtf As StringBuilder, text As String)
            For Each c In text
                Select Case c
                    Case "\"c, "{"c, "}"c : rtf.Append("\"c).Append(c)
                    Case vbLf(0) : rtf.Append("\par" & vbLf)
                    Case vbTab(0) : rtf.Append("\tab ")
                    Case Else
                        If AscW(c) < 128 Then rtf.Append(c) Else rtf.Append("\u").Append(CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0))).Append("?")
                End Select
            Next
        End Sub

        Private Sub AddText(node As HtmlNode, text As StringBuilder, pre As Boolean)
            If node.NodeType = HtmlNodeType.Text Then
                Dim piece = HtmlEntity.DeEntitize(DirectCast(node, HtmlTextNode).Text)
                If Not pre Then
                    piece = Regex.Replace(piece, "\s+", " ")
                    If text.Length = 0 OrElse Char.IsWhiteSpace(text(text.Length - 1)) Then piece = piece.TrimStart()
                End If
                Append(text, piece, node.ParentNode)
            ElseIf node.NodeType = HtmlNodeType.Element AndAlso Not Hidden.Contains(node.Name) Then
                Select Case node.Name
                    Case "br"
                        text.Append(vbLf)
                    Case "img"
                        ' An image appears only as bracketed text built from its alt attribute and
                        ' is never fetched or drawn, whereas Gecko renders the picture.
                        Append(text, "[" & If(node.GetAttributeValue("alt", ""), "image").Trim() & "]", node)
                    Case Else
                        Dim block = Blocks.Contains(node.Name)
                        If block Then EndLine(text)
                        If node.Name = "li" Then text.Append("* ")
                        For Each child In node.ChildNodes
                            AddText(child, text, pre OrElse node.Name = "pre")
                        Next
                        ' A table becomes text, one line per row with a tab after each cell,
                        ' whereas Gecko lays its cells out as a grid.
                        If node.Name = "td" OrElse node.Name = "th" Then text.Append(vbTab)
                        If block Then EndLine(text)
                End Select
            End If
        End Sub

        Private Sub Append(text As StringBuilder, piece As String, element As HtmlNode)
            If piece = "" Then Return
            _runs.Add(New KeyValuePair(Of Integer, HtmlNode)(text.Length, element))
            text.Append(piece)
            _runs.Add(New KeyValuePair(Of Integer, HtmlNode)(text.Length, Nothing))
        End Sub

        Private Shared Sub EndLine(text As StringBuilder)
            If text.Length > 0 AndAlso text(text.Length - 1) <> vbLf(0) Then text.Append(vbLf)
        End Sub

        Private Function RunEnd(i As Integer) As Integer
            Return If(i + 1 < _runs.Count, _runs(i + 1).Key, _length)
        End Function

        ''' <summary>The element whose text is at the point, or Nothing.</summary>
        Private Function NodeAt(p As Point) As HtmlNode
            If _view.TextLength = 0 Then Return Nothing
            Dim index = _view.GetCharIndexFromPosition(p)
            Dim at = _view.GetPositionFromCharIndex(index)
            If Math.Abs(p.X - at.X) > _view.Font.Height OrElse p.Y < at.Y - 2 OrElse p.Y > at.Y + _view.Font.Height + 2 Then Return Nothing
            For i = _runs.Count - 1 To 0 Step -1
                If _runs(i).Key <= index Then Return If(index < RunEnd(i), _runs(i).Value, Nothing)
            Next
            Return Nothing
        End Function

        Private Shared Function LinkOf(node As HtmlNode) As HtmlNode
            If node Is Nothing Then Return Nothing
            Return node.AncestorsAndSelf().FirstOrDefault(Function(n) (n.Name = "a" OrElse n.Name = "area") AndAlso n.Attributes("href") IsNot Nothing)
        End Function

        ''' <summary>What an event is aimed at: the innermost element with an id, or the link, else the element itself.
        ''' As in the engine, an element of an svg drawing is no HTML element.</summary>
        Private Function TargetOf(node As HtmlNode) As GeckoElement
            If node Is Nothing Then Return Document.Body
            Dim link = LinkOf(node)
            Dim target = If(node.AncestorsAndSelf().FirstOrDefault(Function(n) n Is link OrElse n.Id <> ""), node)
            If target.AncestorsAndSelf().Any(Function(n) n.Name = "svg") Then Return New GeckoElement(Document, target)
            Return Document.Wrap(target)
        End Function

        Private Function Resolve(href As String) As String
            Dim result As Uri = Nothing
            Return If(Uri.TryCreate(Url, HtmlEntity.DeEntitize(href).Trim(), result), result.AbsoluteUri, href)
        End Function

        Private Function HoveredImage() As HtmlNode
            Return If(_hover IsNot Nothing AndAlso _hover.Name = "img", _hover, Nothing)
        End Function

        Private Function MouseArgs(e As MouseEventArgs, node As HtmlNode, button As GeckoMouseButton, Optional detail As Integer = 0) As DomMouseEventArgs
            Return New DomMouseEventArgs(TargetOf(node), button, e.X, e.Y, detail)
        End Function

        Private Sub View_MouseMove(sender As Object, e As MouseEventArgs)
            Dim node = NodeAt(e.Location)
            If node Is _hover Then Return
            _hover = node
            Dim link = LinkOf(node)
            _view.Cursor = If(link IsNot Nothing, Cursors.Hand, Cursors.IBeam)
            Dim status = If(link IsNot Nothing, Resolve(link.GetAttributeValue("href", "")),
                            If(HoveredImage() IsNot Nothing, Resolve(node.GetAttributeValue("src", "")), ""))
            If status <> StatusText Then
                _StatusText = status
                RaiseEvent StatusTextChanged(Me, EventArgs.Empty)
            End If
            If node IsNot Nothing Then RaiseEvent DomMouseOver(Me, MouseArgs(e, node, GeckoMouseButton.Left))
        End Sub

        Private Sub View_MouseUp(sender As Object, e As MouseEventArgs)
            Dim node = NodeAt(e.Location)
            If e.Button = MouseButtons.Right Then
                Dim args = MouseArgs(e, node, GeckoMouseButton.Right)
                RaiseEvent DomContextMenu(Me, args)
                If Not args.Handled AndAlso Not NoDefaultContextMenu AndAlso ContextMenuStrip IsNot Nothing Then ContextMenuStrip.Show(_view, e.Location)
            ElseIf e.Button = MouseButtons.Left AndAlso Math.Abs(e.X - _downAt.X) < 5 AndAlso Math.Abs(e.Y - _downAt.Y) < 5 Then
                Dim args = MouseArgs(e, node, GeckoMouseButton.Left)
                RaiseEvent DomClick(Me, args)
                Dim link = LinkOf(node)
                If Not args.Handled AndAlso link IsNot Nothing Then FollowLink(link)
            End If
        End Sub

        Private Sub FollowLink(link As HtmlNode)
            Dim address = Resolve(link.GetAttributeValue("href", ""))
            ' A javascript: link does nothing here, whereas Gecko runs its script.
            If address.StartsWith("javascript:", StringComparison.OrdinalIgnoreCase) Then Return
            If link.GetAttributeValue("target", "").Equals("_blank", StringComparison.OrdinalIgnoreCase) Then
                Dim ask As New GeckoCreateWindow2EventArgs(address)
                RaiseEvent CreateWindow2(Me, ask)
                If ask.Cancel Then Return
                Dim create As New GeckoCreateWindowEventArgs()
                RaiseEvent CreateWindow(Me, create)
                If create.WebBrowser IsNot Nothing Then
                    create.WebBrowser.Navigate(address)
                    Return
                End If
            End If
            Navigate(address)
        End Sub

        Private Sub View_MouseWheel(sender As Object, e As MouseEventArgs)
            RaiseEvent DomMouseScroll(Me, MouseArgs(e, NodeAt(e.Location), GeckoMouseButton.Left, -e.Delta \ 40))
        End Sub

        Private Sub View_KeyDown(sender As Object, e As KeyEventArgs)
            Dim args As New DomKeyEventArgs(Document.Body, e.KeyValue)
            RaiseEvent DomKeyDown(Me, args)
            If args.Handled Then e.Handled = True
        End Sub

        Private Sub SetZoom(zoom As Single)
            If zoom <= 0 Then Return
            ' Zoom only rebuilds the text view's font at the scaled size and renders again,
            ' whereas Gecko's full zoom scales the whole page layout.
            _view.Font = New Font(_baseFont.FontFamily, _baseFont.Size * zoom, _baseFont.Style)
            Render()
        End Sub

        ''' <summary>Page mode (print preview): the text wraps at the width of a printed page.</summary>
        Private Sub SetPageMode(pageMode As Boolean)
            _view.RightMargin = If(pageMode, 650, 0)
        End Sub
#End Region

#Region "Commands"
        ''' <summary>Copies the selected text; False when nothing is selected.</summary>
        Public Function CopySelection() As Boolean
            If _view.SelectionLength = 0 Then Return False
            Clipboard.SetText(_view.SelectedText)
            Return True
        End Function

        ''' <summary>The page is read-only, so cutting copies and leaves the text in place.</summary>
        Public Sub CutSelection()
            CopySelection()
        End Sub

        ''' <summary>The shown page has no editable field: there is nowhere to paste, so nothing happens.</summary>
        Public Sub Paste()
        End Sub

        ''' <summary>Selects the page's text (the body, without the title and address lines).</summary>
        Public Sub SelectAll()
            _view.Select(_bodyStart, Math.Max(0, _view.TextLength - _bodyStart))
        End Sub

        Public Sub CopyImageLocation()
            Dim img = HoveredImage()
            If img IsNot Nothing Then Clipboard.SetText(Resolve(img.GetAttributeValue("src", "")))
        End Sub

        Public Sub CopyImageContents()
            Dim img = HoveredImage()
            If img Is Nothing Then Return
            Try
                Using stream As New MemoryStream(PageLoad.ReadBytes(New Uri(Resolve(img.GetAttributeValue("src", ""))))),
                      picture = Image.FromStream(stream)
                    Clipboard.SetImage(picture)
                End Using
            Catch ex As Exception ' an image that cannot be read is not copied
            End Try
        End Sub

        Public Sub SaveDocument(filename As String)
            File.WriteAllText(filename, Document.Html)
        End Sub

        Public Sub ShowPageProperties()
            MessageBox.Show("Title: " & DocumentTitle & vbLf & "Address: " & Url.ToString() & vbLf &
                            "Size: " & Encoding.UTF8.GetByteCount(Document.Html) & " bytes", "Page Properties")
        End Sub

        Public Function GetMarkupDocumentViewer() As nsIMarkupDocumentViewer
            Return New DocShell(Me)
        End Function
#End Region

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _view.Focus() ' keys go to the page
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                [Stop]()
                SyncLock Browsers
                    Browsers.RemoveAll(Function(w) w.Target Is Me)
                End SyncLock
            End If
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' The text view. A right click is the page's (DomContextMenu, then the control's menu unless a
        ''' handler took it): the view does not pass it on to the control's ContextMenuStrip as well.
        ''' </summary>
        Private Class PageView
            Inherits RichTextBox

            Protected Overrides Sub WndProc(ByRef m As Message)
                If m.Msg = &H7B Then Return ' WM_CONTEXTMENU
                MyBase.WndProc(m)
            End Sub
        End Class

        ''' <summary>The browser's docshell, content viewer and markup viewer in one.</summary>
        Private Class DocShell
            Implements nsIDocShell, nsIContentViewer, nsIMarkupDocumentViewer

            Private ReadOnly _browser As GeckoWebBrowser

            Public Sub New(browser As GeckoWebBrowser)
                _browser = browser
            End Sub

            Public Function GetContentViewerAttribute() As nsIContentViewer Implements nsIDocShell.GetContentViewerAttribute
                Return Me
            End Function

            Public Sub SetPageMode(pageMode As Boolean, printSettings As nsIPrintSettings) Implements nsIContentViewer.SetPageMode
                _browser.SetPageMode(pageMode)
            End Sub

            ''' <summary>Scales the text view's font.</summary>
            Public Sub SetFullZoomAttribute(aFullZoom As Single) Implements nsIMarkupDocumentViewer.SetFullZoomAttribute
                _browser.SetZoom(aFullZoom)
            End Sub
        End Class

        ''' <summary>Lets a setting of this type (My.Settings.CurrentGecko) be saved: it is stored as an empty string and read back as Nothing.</summary>
        Friend NotInheritable Class SettingConverter
            Inherits TypeConverter

            Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
                Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
            End Function

            Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
                Return destinationType Is GetType(String) OrElse MyBase.CanConvertTo(context, destinationType)
            End Function

            Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
                If TypeOf value Is String Then Return Nothing
                Return MyBase.ConvertFrom(context, culture, value)
            End Function

            Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As CultureInfo, value As Object, destinationType As Type) As Object
                If destinationType Is GetType(String) Then Return ""
                Return MyBase.ConvertTo(context, culture, value, destinationType)
            End Function
        End Class
    End Class

    Public Class GeckoWindow
        Friend Sub New()
        End Sub

        ''' <summary>The window as XPCOM code sees it; it answers QueryInterface for nsIWebBrowserPrint.</summary>
        Public ReadOnly Property DomWindow As Object = New DomWindowObject()

        Private Class DomWindowObject
            Implements nsIWebBrowserPrint
        End Class
    End Class

End Namespace
