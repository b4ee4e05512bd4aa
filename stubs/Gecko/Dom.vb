' Stands in for the GeckoFx engine: a plain stand-in, not a renderer.
' The page's DOM, parsed with HtmlAgilityPack, and the DOM event arguments.
Imports HtmlAgilityPack

Namespace Gecko

    Public Class GeckoDomDocument
        Private ReadOnly _owner As GeckoWebBrowser
        Private ReadOnly _uri As Uri
        Friend ReadOnly Dom As New HtmlDocument()

        Friend Sub New(owner As GeckoWebBrowser, uri As Uri, html As String)
            _owner = owner
            _uri = uri
            Dom.LoadHtml(If(html, ""))
            ' Like a browser, complete a fragment into <html> and <body> (which holds all but the head).
            Dim root = Dom.DocumentNode.SelectSingleNode("//html")
            If root Is Nothing Then root = Adopt(Dom.DocumentNode, Dom.CreateElement("html"), Function(n) n.NodeType <> HtmlNodeType.Comment)
            If BodyNode Is Nothing Then Adopt(root, Dom.CreateElement("body"), Function(n) n.Name <> "head" AndAlso n.Name <> "title")
        End Sub

        Private Shared Function Adopt(parent As HtmlNode, element As HtmlNode, moves As Func(Of HtmlNode, Boolean)) As HtmlNode
            For Each child In parent.ChildNodes.Where(moves).ToList()
                child.Remove()
                element.AppendChild(child)
            Next
            parent.AppendChild(element)
            Return element
        End Function

        Friend ReadOnly Property BodyNode As HtmlNode
            Get
                Return Dom.DocumentNode.SelectSingleNode("//body")
            End Get
        End Property

        Public ReadOnly Property Title As String
            Get
                Dim node = Dom.DocumentNode.SelectSingleNode("//title")
                ' Only the ends are trimmed, so runs of whitespace inside the title stay as they
                ' are, whereas a browser's document title also collapses inner whitespace to
                ' single spaces.
                Return If(node Is Nothing, "", HtmlEntity.DeEntitize(node.InnerText).Trim())
            End Get
        End Property

        Public ReadOnly Property Body As GeckoHtmlElement
            Get
                Return Wrap(BodyNode)
            End Get
        End Property

        ''' <summary>The root (html) element: its OuterHtml is the page's markup.</summary>
        Public ReadOnly Property DocumentElement As GeckoHtmlElement
            Get
                Return Wrap(Dom.DocumentNode.SelectSingleNode("//html"))
            End Get
        End Property

        Public Function GetElementById(id As String) As GeckoHtmlElement
            Return Wrap(Dom.DocumentNode.Descendants().FirstOrDefault(Function(n) n.NodeType = HtmlNodeType.Element AndAlso n.Id = id))
        End Function

        Public ReadOnly Property Images As DOM.GeckoElementCollection
            Get
                Return Collect(Function(n) n.Name = "img")
            End Get
        End Property

        Public ReadOnly Property Links As DOM.GeckoElementCollection
            Get
                Return Collect(Function(n) (n.Name = "a" OrElse n.Name = "area") AndAlso n.Attributes("href") IsNot Nothing)
            End Get
        End Property

        ''' <summary>The Cookie header the shared cookie store holds for the page's address.</summary>
        Public ReadOnly Property Cookie As String
            Get
                If _uri.Scheme <> Uri.UriSchemeHttp AndAlso _uri.Scheme <> Uri.UriSchemeHttps Then Return ""
                Return PageLoad.Cookies.GetCookieHeader(_uri)
            End Get
        End Property

        Friend ReadOnly Property Html As String
            Get
                Return Dom.DocumentNode.OuterHtml
            End Get
        End Property

        Friend Function Wrap(node As HtmlNode) As GeckoHtmlElement
            If node Is Nothing OrElse node.NodeType <> HtmlNodeType.Element Then Return Nothing
            Return New GeckoHtmlElement(Me, node)
        End Function

        Private Function Collect(match As Func(Of HtmlNode, Boolean)) As DOM.GeckoElementCollection
            Return New DOM.GeckoElementCollection(Dom.DocumentNode.Descendants().Where(match).Select(Function(n) Wrap(n)).ToList())
        End Function

        ''' <summary>Called when a script-like change (InnerHtml) altered the DOM: the page is shown anew.</summary>
        Friend Sub Changed()
            If _owner IsNot Nothing AndAlso _owner.Document Is Me Then _owner.Render()
        End Sub
    End Class

    Public Class GeckoElement
        Friend ReadOnly Doc As GeckoDomDocument
        Friend ReadOnly Node As HtmlNode

        Friend Sub New(doc As GeckoDomDocument, node As HtmlNode)
            Me.Doc = doc
            Me.Node = node
        End Sub

        ''' <summary>The attribute's value, or an empty string when the element has no such attribute.</summary>
        Public Function GetAttribute(attributeName As String) As String
            Return HtmlEntity.DeEntitize(Node.GetAttributeValue(attributeName.ToLowerInvariant(), ""))
        End Function
    End Class

    Public Class GeckoHtmlElement
        Inherits GeckoElement

        Friend Sub New(doc As GeckoDomDocument, node As HtmlNode)
            MyBase.New(doc, node)
        End Sub

        Public ReadOnly Property Id As String
            Get
                Return Node.Id
            End Get
        End Property

        Public Property InnerHtml As String
            Get
                Return Node.InnerHtml
            End Get
            Set(value As String)
                Node.InnerHtml = If(value, "")
                Doc.Changed()
            End Set
        End Property

        Public ReadOnly Property OuterHtml As String
            Get
                Return Node.OuterHtml
            End Get
        End Property

        Public ReadOnly Property ParentElement As GeckoHtmlElement
            Get
                Return Doc.Wrap(Node.ParentNode)
            End Get
        End Property
    End Class

    Public Class DomEventTarget
        Private ReadOnly _element As GeckoElement

        Friend Sub New(element As GeckoElement)
            _element = element
        End Sub

        Public Function CastToGeckoElement() As GeckoElement
            Return _element
        End Function
    End Class

    Public Class DomEventArgs
        Inherits EventArgs

        Friend Sub New(target As GeckoElement)
            Me.Target = New DomEventTarget(target)
        End Sub

        Public ReadOnly Property Target As DomEventTarget
        ''' <summary>Set by a handler to stop the stand-in's own action (following a link, its menu).</summary>
        Public Property Handled As Boolean
    End Class

    Public Class DomMouseEventArgs
        Inherits DomEventArgs

        Friend Sub New(target As GeckoElement, button As GeckoMouseButton, clientX As Integer, clientY As Integer, detail As Integer)
            MyBase.New(target)
            Me.Button = button
            Me.ClientX = clientX
            Me.ClientY = clientY
            Me.Detail = detail
        End Sub

        Public ReadOnly Property Button As GeckoMouseButton
        Public ReadOnly Property ClientX As Integer
        Public ReadOnly Property ClientY As Integer
        ''' <summary>For a scroll, the lines scrolled: above zero when scrolling down.</summary>
        Public ReadOnly Property Detail As Integer
    End Class

    Public Class DomKeyEventArgs
        Inherits DomEventArgs

        Friend Sub New(target As GeckoElement, keyCode As Integer)
            MyBase.New(target)
            Me.KeyCode = keyCode
        End Sub

        Public ReadOnly Property KeyCode As Integer
    End Class

    Public Enum GeckoMouseButton
        Left = 0
        Middle = 1
        Right = 2
    End Enum

    Public NotInheritable Class KeyCodes
        Private Sub New()
        End Sub

        Public Const DOM_VK_PAGE_UP As Integer = 33
        Public Const DOM_VK_PAGE_DOWN As Integer = 34
    End Class

End Namespace

Namespace Gecko.DOM

    ''' <summary>The elements of a page (Images, Links) as they were when the collection was asked for.</summary>
    Public Class GeckoElementCollection
        Implements IEnumerable(Of GeckoHtmlElement)

        Private ReadOnly _items As List(Of GeckoHtmlElement)

        Friend Sub New(items As List(Of GeckoHtmlElement))
            _items = items
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GeckoHtmlElement
            Get
                Return _items(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GeckoHtmlElement) Implements IEnumerable(Of GeckoHtmlElement).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

End Namespace
