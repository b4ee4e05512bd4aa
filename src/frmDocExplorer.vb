Imports System.IO
Imports System.Net
Imports System.Resources
Imports System.Text
Imports System.Text.RegularExpressions
Imports Hap = HtmlAgilityPack

''' <summary>
''' "Inspect element": the source of the page a tab loaded (rtbSource), the tree of its elements
''' (tvDom) and the properties of the selected element (pg). Callers hand over the tab's page
''' with deWB.DocumentText (or deWB.Navigate(url)) and copy deWB.DocumentText into rtbSource; the
''' tree follows rtbSource.
''' The form is shown with ShowDialog, or only its pnMajor is docked in the main window
''' (frmMain.scBottomDev.Panel2): there btnDockParent moves it into a window of its own and
''' btnClose takes it out of the dock.
''' </summary>
Public Class frmDocExplorer
    ''' <summary>
    ''' What the callers read from deWB.Document and give to pg. deWB has no engine (Mono), so it
    ''' stays Nothing; pg shows the selected element instead (showSelected).
    ''' </summary>
    Friend sDoc As System.Windows.Forms.HtmlDocument

    Dim t1 As String = "Inspect element"
    Dim t2 As String = "The page could not be read:"

    Public Sub New()
        InitializeComponent()
        ' Marks the panel, so a later inspector docked in the same place can find and replace it.
        pnMajor.Tag = Me
    End Sub

    ''' <summary>Applies My.Settings.CurrentCulture and the translated texts.</summary>
    Public Sub CultureInfo()
        Try
            Threading.Thread.CurrentThread.CurrentUICulture = New Global.System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        Catch ex As Global.System.Globalization.CultureNotFoundException
        End Try
        translation()
    End Sub

    Private Sub translation()
        Dim rm As New ResourceManager("Bellanex.DocExplorer", GetType(frmDocExplorer).Assembly)
        t1 = rm.GetString("Inspect element")
        t2 = rm.GetString("The page could not be read:")
        Me.Text = t1
        btnDockParent.Text = rm.GetString("Open in a window")
        btnClose.Text = rm.GetString("Close")
    End Sub

    Private Sub frmDocExplorer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CultureInfo()
        showSelected()
    End Sub

    Private Sub frmDocExplorer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub deWB_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles deWB.DocumentCompleted
        lblUrl.Text = If(deWB.LoadError <> "", t2 & " " & deWB.LoadError, If(e.Url Is Nothing, "", e.Url.ToString()))
        rtbSource.Text = deWB.DocumentText
    End Sub

    ''' <summary>Rebuilds the element tree from the source shown and selects its first element.</summary>
    Private Sub rtbSource_TextChanged(sender As Object, e As EventArgs) Handles rtbSource.TextChanged
        Dim doc As New Hap.HtmlDocument()
        doc.LoadHtml(rtbSource.Text)
        tvDom.BeginUpdate()
        tvDom.Nodes.Clear()
        addNodes(tvDom.Nodes, doc.DocumentNode)
        tvDom.EndUpdate()
        pg.SelectedObject = Nothing
        If tvDom.Nodes.Count > 0 Then
            tvDom.Nodes(0).Expand()
            tvDom.SelectedNode = tvDom.Nodes(0)
        End If
    End Sub

    Private Shared Sub addNodes(nodes As TreeNodeCollection, parent As Hap.HtmlNode)
        For Each n As Hap.HtmlNode In parent.ChildNodes
            If n.NodeType = Hap.HtmlNodeType.Element Then
                Dim text As String = "<" & n.Name
                If n.Id <> "" Then text &= " id=""" & n.Id & """"
                If n.GetAttributeValue("class", "") <> "" Then text &= " class=""" & n.GetAttributeValue("class", "") & """"
                Dim item As TreeNode = nodes.Add(text & ">")
                item.Tag = n
                addNodes(item.Nodes, n)
            End If
        Next
    End Sub

    ''' <summary>Shows the element's properties and marks its markup in the source.</summary>
    Private Sub tvDom_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvDom.AfterSelect
        Dim n As Hap.HtmlNode = TryCast(e.Node.Tag, Hap.HtmlNode)
        If n Is Nothing Then Return
        pg.SelectedObject = New DocElement(n)
        If n.OuterStartIndex >= 0 AndAlso n.OuterStartIndex + n.OuterLength <= rtbSource.TextLength Then
            rtbSource.Select(n.OuterStartIndex, n.OuterLength)
            rtbSource.ScrollToCaret()
        End If
    End Sub

    ''' <summary>The callers set pg to sDoc (Nothing) after the source: show the selected element again.</summary>
    Private Sub showSelected()
        If pg.SelectedObject Is Nothing AndAlso tvDom.SelectedNode IsNot Nothing AndAlso TypeOf tvDom.SelectedNode.Tag Is Hap.HtmlNode Then
            pg.SelectedObject = New DocElement(DirectCast(tvDom.SelectedNode.Tag, Hap.HtmlNode))
        End If
    End Sub

    ''' <summary>
    ''' Docked into another window: an inspector docked there before is removed, so only the new
    ''' one shows.
    ''' </summary>
    Private Sub pnMajor_ParentChanged(sender As Object, e As EventArgs) Handles pnMajor.ParentChanged
        Dim host As Control = pnMajor.Parent
        If host Is Nothing OrElse host Is Me Then Return
        For Each old As Panel In host.Controls.OfType(Of Panel)().Where(Function(p) p IsNot pnMajor AndAlso TypeOf p.Tag Is frmDocExplorer).ToList()
            DirectCast(old.Tag, frmDocExplorer).closeDocked(False)
        Next
        showSelected()
    End Sub

    ''' <summary>Moves the docked inspector into a window of its own.</summary>
    Private Sub btnDockParent_Click(sender As Object, e As EventArgs) Handles btnDockParent.Click
        If pnMajor.Parent Is Me Then Return
        Dim owner As Form = pnMajor.FindForm()
        undock(True)
        Me.Controls.Add(pnMajor)
        pnMajor.BringToFront()
        btnDockParent.Visible = False
        btnClose.Visible = False
        If owner Is Nothing Then Me.Show() Else Me.Show(owner)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If pnMajor.Parent Is Me Then
            Me.Close()
        Else
            closeDocked(True)
        End If
    End Sub

    ''' <summary>Takes the docked panel out and disposes this never-shown form.</summary>
    Private Sub closeDocked(collapse As Boolean)
        undock(collapse)
        pnMajor.Dispose()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Takes pnMajor out of the dock. With collapse, an emptied dock panel is folded; when the dock
    ''' showed only the inspector (its other panel folded), the whole dock is folded too and its
    ''' other panel is restored for the next time.
    ''' </summary>
    Private Sub undock(collapse As Boolean)
        Dim host As Control = pnMajor.Parent
        If host Is Nothing OrElse host Is Me Then Return
        host.Controls.Remove(pnMajor)
        Dim sc As SplitContainer = TryCast(host.Parent, SplitContainer)
        If Not collapse OrElse sc Is Nothing OrElse host.Controls.Count > 0 Then Return
        If sc.Panel1Collapsed OrElse sc.Panel2Collapsed Then
            Dim outer As SplitContainer = If(sc.Parent Is Nothing, Nothing, TryCast(sc.Parent.Parent, SplitContainer))
            If outer IsNot Nothing Then
                If sc.Parent Is outer.Panel1 Then outer.Panel1Collapsed = True Else outer.Panel2Collapsed = True
            End If
        End If
        If host Is sc.Panel1 Then
            sc.Panel2Collapsed = False
            sc.Panel1Collapsed = True
        Else
            sc.Panel1Collapsed = False
            sc.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>What pg shows for the selected element.</summary>
    Friend Class DocElement
        Friend Sub New(n As Hap.HtmlNode)
            TagName = n.Name
            Id = n.Id
            ClassName = n.GetAttributeValue("class", "")
            Attributes = n.Attributes.Select(Function(a) a.Name & "=""" & a.Value & """").ToArray()
            Dim inner As String = Regex.Replace(Hap.HtmlEntity.DeEntitize(n.InnerText), "\s+", " ").Trim()
            InnerText = If(inner.Length > 2000, inner.Substring(0, 2000) & "...", inner)
            Line = n.Line
        End Sub
        Public ReadOnly Property TagName As String
        Public ReadOnly Property Id As String
        Public ReadOnly Property ClassName As String
        Public ReadOnly Property Attributes As String()
        Public ReadOnly Property InnerText As String
        Public ReadOnly Property Line As Integer
    End Class
End Class

''' <summary>
''' The inspector's WebBrowser (deWB). WebBrowser has no engine under Mono, so Navigate reads the
''' page's source itself (http, https, file; about: gives an empty page) and DocumentText returns
''' it; DocumentCompleted is raised once it is read. Document stays Nothing.
''' </summary>
Friend Class DocExplorerBrowser
    Inherits WebBrowser

    Private source As String = String.Empty
    ''' <summary>Why the last page could not be read; empty when it was.</summary>
    Friend LoadError As String = String.Empty

    Public Shadows Sub Navigate(urlString As String)
        source = String.Empty
        LoadError = String.Empty
        Dim address As Uri = Nothing
        Try
            address = New Uri(urlString)
            If address.Scheme <> "about" Then source = read(address)
        Catch ex As Exception
            LoadError = ex.Message
        End Try
        OnDocumentCompleted(New WebBrowserDocumentCompletedEventArgs(address))
    End Sub

    Public Shadows Property DocumentText As String
        Get
            Return source
        End Get
        Set(value As String)
            source = If(value, String.Empty)
            LoadError = String.Empty
            OnDocumentCompleted(New WebBrowserDocumentCompletedEventArgs(Nothing))
        End Set
    End Property

    Private Shared Function read(address As Uri) As String
        If address.IsFile Then Return File.ReadAllText(address.LocalPath)
        Dim request As WebRequest = WebRequest.Create(address)
        request.Timeout = 15000
        If TypeOf request Is HttpWebRequest Then DirectCast(request, HttpWebRequest).UserAgent = "Mozilla/5.0 (Bellanex)"
        Using response As WebResponse = request.GetResponse()
            Dim encoding As Encoding = Encoding.UTF8
            Dim charset As String = Regex.Match(If(response.ContentType, ""), "charset=""?([\w\-]+)", RegexOptions.IgnoreCase).Groups(1).Value
            Try
                If charset <> "" Then encoding = Encoding.GetEncoding(charset)
            Catch ex As ArgumentException
            End Try
            Using reader As New StreamReader(response.GetResponseStream(), encoding, True)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function
End Class
