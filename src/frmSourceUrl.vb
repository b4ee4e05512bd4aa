''' <summary>
''' Shows a page in an embedded Gecko browser: the caller sets url before showing the form, and Load
''' navigates there.
''' </summary>
Public Class frmSourceUrl
    Public url As String

    Private Sub frmSourceUrl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GeckoSource.Navigate(url)

    End Sub
    Private Sub frmSourceUrl_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not (Me Is Nothing) Then
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
