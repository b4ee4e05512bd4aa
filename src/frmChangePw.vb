Imports System.Windows.Forms
Public Class frmChangePw
    Private Sub translation()
        ' Each GetString call looks up text in the form assembly's resources named
        ' Bellanex.ChangePw, using the calling thread's current UI culture.
        Dim res As System.Resources.ResourceManager = New System.Resources.ResourceManager("Bellanex.ChangePw", GetType(frmChangePw).Assembly)
        Me.Text = res.GetString("Change password")
        ' The key must match this spelling exactly.
        lblDes.Text = res.GetString("Choose a new passowrd")
        btnChange.Text = res.GetString("Change")
    End Sub
    Private Sub frmChangePw_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Pressing Escape closes the form without changing anything.
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmChangePw_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The culture must be set before translation() runs.
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        ' Running this during Load means the translated captions replace the designer text before
        ' the form is first shown.
        translation()
    End Sub
End Class
