' A status control whose Text property reads and writes the inner label lblmsg, so setting Text
' changes the shown message directly.
Imports System.ComponentModel

Public Class LoadStatus

    <Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            Return lblmsg.Text
        End Get
        Set(ByVal value As String)
            lblmsg.Text = value
        End Set
    End Property

    Private Sub LoadStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.None
    End Sub

    Private Sub LoadStatus_SizeChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' AutoSize turns off only at a width of exactly 380; any other width, such as 379 or 381,
        ' turns it back on.
        If Me.Size.Width = 380 Then
            Me.AutoSize = False
        Else
            Me.AutoSize = True
        End If
    End Sub
    Private Sub lblmsg_Click(sender As Object, e As EventArgs) Handles lblmsg.Click

    End Sub
End Class
