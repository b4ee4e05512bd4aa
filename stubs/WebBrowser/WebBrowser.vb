' Stands in for the Windows Forms WebBrowser (System.Windows.Forms.WebBrowser), which has no engine
' under Mono: the inspector's deWB (DocExplorerBrowser) and the print form's wbPrintPreview
' (PrintBrowser), with only the members the program calls. Navigate reads the page's source itself
' (http, https, file; about: gives an empty page); as with the control, DocumentText returns it once
' DocumentCompleted is raised from the message loop afterwards. Document stays Nothing.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms
Imports Hap = HtmlAgilityPack

Public Class DocExplorerBrowser
    Inherits WebBrowser

    Private source As String = String.Empty
    Private loaded As String = String.Empty

    Public Shadows Sub Navigate(urlString As String)
        loaded = String.Empty
        Dim address As Uri = Nothing
        Try
            address = New Uri(urlString)
            ' The page is read on the calling thread before Navigate returns, so a slow server
            ' blocks the UI thread. The control's Navigate returns at once and loads in the
            ' background. A failed read is swallowed and still completes with empty text.
            If address.Scheme <> "about" Then loaded = read(address)
        Catch ex As Exception
        End Try
        Dim context As SynchronizationContext = If(SynchronizationContext.Current, New WindowsFormsSynchronizationContext())
        context.Post(AddressOf completed, address)
    End Sub

    Private Sub completed(address As Object)
        source = loaded
        If Not IsDisposed Then OnDocumentCompleted(New WebBrowserDocumentCompletedEventArgs(CType(address, Uri)))
    End Sub

    ''' <summary>
    ''' Read-only here, while the control's DocumentText can also be set to load markup.
    ''' </summary>
    Public Shadows ReadOnly Property DocumentText As String
        Get
            Return source
        End Get
    End Property

    Private Shared Function read(address As Uri) As String
        If address.IsFile Then Return File.ReadAllText(address.LocalPath)
        Dim request As WebRequest = WebRequest.Create(address)
        request.Timeout = 15000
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

''' <summary>ShowPrintDialog prints the text of the page read, laid out on pages within the margins.</summary>
Public Class PrintBrowser
    Inherits DocExplorerBrowser

    Private pageText As String
    Private printed As Integer

    Public Shadows Sub ShowPrintDialog()
        Dim doc As New Hap.HtmlDocument()
        doc.LoadHtml(DocumentText)
        Dim body As Hap.HtmlNode = If(doc.DocumentNode.SelectSingleNode("//body"), doc.DocumentNode)
        Dim hidden As New List(Of Hap.HtmlNode)
        For Each n As Hap.HtmlNode In body.Descendants()
            If n.Name = "script" OrElse n.Name = "style" Then hidden.Add(n)
        Next
        For Each n As Hap.HtmlNode In hidden
            n.Remove()
        Next
        pageText = Regex.Replace(Hap.HtmlEntity.DeEntitize(body.InnerText), "[ \t]*(\r?\n[ \t]*)+", vbLf).Trim()
        Using document As New PrintDocument(), dialog As New PrintDialog()
            AddHandler document.BeginPrint, AddressOf beginPrint
            AddHandler document.PrintPage, AddressOf printPage
            dialog.Document = document
            If dialog.ShowDialog() = DialogResult.OK Then
                Try
                    document.Print()
                Catch ex As InvalidPrinterException
                    MessageBox.Show(ex.Message, document.DocumentName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        End Using
    End Sub

    Private Sub beginPrint(sender As Object, e As PrintEventArgs)
        printed = 0
    End Sub

    Private Sub printPage(sender As Object, e As PrintPageEventArgs)
        Dim rest As String = pageText.Substring(printed)
        If rest <> "" Then
            Dim fitted, lines As Integer
            Using format As New StringFormat(StringFormat.GenericTypographic)
                format.Trimming = StringTrimming.Word
                format.FormatFlags = StringFormatFlags.LineLimit
                ' Unlike the control, which prints the rendered page, each page takes only as many
                ' characters of plain text as MeasureString reports fitting the margins. Forcing
                ' fitted to at least 1 keeps the printing moving forward.
                e.Graphics.MeasureString(rest, Font, e.MarginBounds.Size, format, fitted, lines)
                If fitted <= 0 Then fitted = 1
                e.Graphics.DrawString(rest.Substring(0, fitted), Font, Brushes.Black, e.MarginBounds, format)
            End Using
            printed += fitted
        End If
        e.HasMorePages = printed < pageText.Length
    End Sub
End Class
