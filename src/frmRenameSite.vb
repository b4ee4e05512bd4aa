' Shows a dialog that asks for a group name and translates its captions on load from a resource
' set, using the saved culture. A non-empty entry is kept in the Friend field newGroup. Escape or
' Cancel closes the dialog, and closing disposes the form and passes it to MyGCCollect.collectMe.
Imports System.Windows.Forms
Imports System.Globalization

Public Class frmRenameSite
    ''' <summary>
    ''' Stays Nothing until Rename is clicked while the box holds text.
    ''' </summary>
    Friend newGroup As String

    Private Sub translation()
        Dim resources As New System.Resources.ResourceManager("Bellanex.RenameSite", GetType(frmRenameSite).Assembly)
        btnCancel.Text = resources.GetString("Cancel")
        btnRename.Text = resources.GetString("Create")
        lblName.Text = resources.GetString("New Name:")
        Me.Text = resources.GetString("Select a group name")
    End Sub

    Private Sub frmRenameSite_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub RenameLink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The culture is set before translation runs, so GetString looks up strings for that
        ' culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
        translation()
    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        ' Empty text leaves newGroup unchanged, and this handler does not close the form.
        If Not newName.Text.Equals(String.Empty) Then newGroup = newName.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmRenameSite_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me IsNot Nothing Then
            MyBase.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
