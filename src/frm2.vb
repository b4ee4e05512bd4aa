''' <summary>
''' The "lights off" overlay: frmBrowser lays this dark, half-transparent form over the page
''' area; a click on it turns the lights back on.
''' </summary>
Public Class frm2
    Private Sub frm2_Click(sender As Object, e As EventArgs) Handles Me.Click
        Me.Close()
    End Sub
End Class
