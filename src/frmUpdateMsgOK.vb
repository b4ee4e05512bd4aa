Imports System.Resources
Imports System.Threading
Public Class frmUpdateMsgOK
    Private Sub translation()
        ' The English text of each string is its resource key in the UpdateMsgOK resource set.
        Dim resourceManager As New ResourceManager("Bellanex.UpdateMsgOK", GetType(frmUpdateMsgOK).Assembly)
        Me.Text = resourceManager.GetString("Update Status")
        lblMsg.Text = resourceManager.GetString("You are using the latest version of Bellanex")
    End Sub
    Private Sub frmUpdateMsgOK_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmUpdateMsgOK_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The culture stored in settings must be applied before translation runs, or the lookups
        ' would use the thread's previous culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
    End Sub
    ''' <summary>
    ''' Only the closing cleanup call is made here; nothing else needs releasing.
    ''' </summary>
    Private Sub frmUpdateMsgOK_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me Is Nothing Then
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
