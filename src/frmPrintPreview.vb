Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports Hap = HtmlAgilityPack

Public Class frmPrintPreview
    ''' <summary>
    ''' Hidden first so only the print dialog shows; closes once the dialog returns.
    ''' </summary>
    Private Sub wbPrintPreview_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbPrintPreview.DocumentCompleted
        Me.Visible = False
        wbPrintPreview.ShowPrintDialog()
        Me.Close()
    End Sub

End Class

''' <summary>
''' The print form's WebBrowser (wbPrintPreview). WebBrowser has no engine under Mono, so it reads
''' the page itself (DocExplorerBrowser) and ShowPrintDialog prints the page's text, laid out on
''' pages by RichTextBoxPrint.
''' </summary>
Friend Class PrintBrowser
    Inherits DocExplorerBrowser

    Private ReadOnly page As New RichTextBoxPrint()
    Private printed As Integer

    Public Shadows Sub ShowPrintDialog()
        Dim doc As New Hap.HtmlDocument()
        doc.LoadHtml(DocumentText)
        Dim body As Hap.HtmlNode = If(doc.DocumentNode.SelectSingleNode("//body"), doc.DocumentNode)
        For Each n As Hap.HtmlNode In body.Descendants().Where(Function(d) d.Name = "script" OrElse d.Name = "style").ToList()
            n.Remove()
        Next
        page.Text = Regex.Replace(Hap.HtmlEntity.DeEntitize(body.InnerText), "[ \t]*(\r?\n[ \t]*)+", vbLf).Trim()
        Using document As New PrintDocument(), dialog As New PrintDialog()
            AddHandler document.BeginPrint, Sub(s, e) printed = 0
            AddHandler document.PrintPage, Sub(s, e)
                                               printed = page.Print(printed, page.TextLength, e)
                                               e.HasMorePages = printed < page.TextLength
                                           End Sub
            dialog.Document = document
            If dialog.ShowDialog() = DialogResult.OK Then
                Try
                    document.Print()
                Catch ex As InvalidPrinterException
                    MessageBox.Show(ex.Message, dialog.Document.DocumentName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
        End Using
    End Sub
End Class
