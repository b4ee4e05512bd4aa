''' <summary>
''' Once the page has loaded, hides itself, shows the browser's print dialog, then closes.
''' </summary>
Public Class frmPrintPreview
    Private Sub wbPrintPreview_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbPrintPreview.DocumentCompleted
        Me.Visible = False
        wbPrintPreview.ShowPrintDialog()
        Me.Close()
    End Sub

End Class
