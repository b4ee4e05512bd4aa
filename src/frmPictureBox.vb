' Shows an image stretched to fill a picture box and lets the user save it to disk. The caller
' must set img before the form loads, since Load copies it into the box. Download picks an output
' format from the chosen file's extension, falling back to the image's own format. It closes the
' form whether or not a file was saved.
Option Strict On
Option Explicit On


Imports System.Globalization
Imports System.Threading
Public Class frmPictureBox
    ''' <summary>
    ''' Set by the caller before the form is shown; read once in Load.
    ''' </summary>
    Public img As Image

#Region "Functions"
    Private Sub translation()
        'form translation
        Dim manager As New System.Resources.ResourceManager("Bellanex.PictureBox", GetType(frmPictureBox).Assembly)
        btnClose.Text = manager.GetString("Close")
        btnDownload.Text = manager.GetString("Download")
        Me.Text = manager.GetString("Zoomed image")
    End Sub
#End Region

#Region "Form events"
    Private Sub frmPictureBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPictureBox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Set current culture
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
        'form translation
        translation()

        Me.pb1.Image = img
        Me.pb1.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub

    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownload.Click
        Dim sfd As New SaveFileDialog
        ' The first entry matches all four extensions, and FilterIndex 1 selects it.
        sfd.Filter = "PNG (*.png), Bitmaps (*.bmp), GIFs (*.gif), JPEGs (*.jpg)|*.bmp;*.gif;*.jpg;*.png|PNGs (*.png)|*.png|Bitmaps (*.bmp)|*.bmp|GIFs (*.gif)|*.gif|JPEGs (*.jpg)|*.jpg"
        sfd.FilterIndex = 1
        If sfd.ShowDialog() = DialogResult.OK Then
            ' Default for extensions not listed below, so a name ending in ".tiff" keeps the
            ' image's raw format.
            Dim fmt As System.Drawing.Imaging.ImageFormat = Me.pb1.Image.RawFormat
            ' Trimming and lower-casing let ".PNG" match, and ".jpeg" also maps to JPEG although
            ' the filter offers only *.jpg.
            Select Case IO.Path.GetExtension(sfd.FileName).Trim().ToLowerInvariant()
                Case ".png"
                    fmt = System.Drawing.Imaging.ImageFormat.Png
                Case ".jpg", ".jpeg"
                    fmt = System.Drawing.Imaging.ImageFormat.Jpeg
                Case ".bmp"
                    fmt = System.Drawing.Imaging.ImageFormat.Bmp
                Case ".gif"
                    fmt = System.Drawing.Imaging.ImageFormat.Gif
            End Select
            Me.pb1.Image.Save(sfd.FileName, fmt)
        End If
        ' Runs after Cancel too, so the form closes either way.
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPictureBox_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Me IsNot Nothing Then
            ' Disposes the form once closed and hands it to MyGCCollect.collectMe.
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
#End Region

End Class
