Imports System.Resources

''' <summary>
''' "Inspect element": the source of the page a tab shows (rtbSource) and its document (sDoc, shown
''' in pg). The callers load the page's address into deWB, which loads it in the background; what it
''' read is copied again when it has loaded (deWB_DocumentCompleted). The form is shown
''' with ShowDialog, or only its pnMajor is docked in the main window (frmMain.scBottomDev.Panel2):
''' there btnDockParent moves it into a window of its own and btnClose takes it out of the dock.
''' </summary>
Public Class frmDocExplorer
    Friend sDoc As System.Windows.Forms.HtmlDocument

    Public Sub CultureInfo()
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
    End Sub

    Private Sub translation()
        Dim rm As New ResourceManager("Bellanex.DocExplorer", GetType(frmDocExplorer).Assembly)
        Me.Text = rm.GetString("Inspect element")
        btnDockParent.Text = rm.GetString("Open in a window")
        btnClose.Text = rm.GetString("Close")
    End Sub

    Private Sub frmDocExplorer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CultureInfo()
    End Sub

    Private Sub deWB_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles deWB.DocumentCompleted
        sDoc = deWB.Document
        rtbSource.Text = deWB.DocumentText
        pg.SelectedObject = sDoc
    End Sub

    Private Sub btnDockParent_Click(sender As Object, e As EventArgs) Handles btnDockParent.Click
        undock()
        Me.Controls.Add(pnMajor)
        btnDockParent.Visible = False
        btnClose.Visible = False
        Me.Show(frmMain)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        undock()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Takes pnMajor out of the dock. An emptied dock shows its first panel again, and is folded
    ''' when the inspector was all it showed.
    ''' </summary>
    Private Sub undock()
        frmMain.scBottomDev.Panel2.Controls.Remove(pnMajor)
        If frmMain.scBottomDev.Panel2.Controls.Count = 0 Then
            If frmMain.scBottomDev.Panel1Collapsed Then frmMain.scMainBrowser.Panel2Collapsed = True
            frmMain.scBottomDev.Panel1Collapsed = False
            frmMain.scBottomDev.Panel2Collapsed = True
        End If
    End Sub
End Class
