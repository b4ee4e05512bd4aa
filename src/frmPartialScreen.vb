' Shows a captured image in a preview window and lets the user save it to a file or paste it from
' the clipboard into the main form's rich text box. On load, the UI culture is taken from settings
' before the captions are read from resources. Every closing path clears the clipboard, so a
' bitmap left there does not outlive the preview.
Imports System.ComponentModel
Imports Gecko
Imports System.Resources
Imports System.Globalization
Imports System.Threading

Public Class frmPartialScreen
    Private Sub frmPartialScreen_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
            ' The culture must be set first, because GetString without a culture argument reads
            ' the current UI culture.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
            translation()
    End Sub
    
    Private Sub frmPartialScreen_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
            Clipboard.Clear()
    End Sub

    Private Sub translation()
            Dim rm As New ResourceManager("Bellanex.PartialScreen", GetType(frmPartialScreen).Assembly)

            btnSave.Text = rm.GetString("Save")
            btnShow.Text = rm.GetString("Show in Editor")
            Me.Text = rm.GetString("Capture preview")
    End Sub

    Private Sub btnShow_Click(sender As System.Object, e As System.EventArgs) Handles btnShow.Click
            Dim eb As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)
            ' If the box cannot accept a bitmap, nothing is pasted, but the clipboard is still
            ' cleared and the form closes.
            If frmMain.rtb1.CanPaste(eb) Then
                frmMain.rtb1.Paste(eb)
                ' When the outer second panel was hidden, the secondary splitter's first panel is
                ' hidden too, so only its second panel appears.
                If frmMain.scAllBrowser.Panel2Collapsed = True Then
                    frmMain.scSecondaryBrowser.Panel1Collapsed = True
                End If
                frmMain.scAllBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel2Collapsed = False
            End If
            Clipboard.Clear()
            frmMain.cboFont.Text = "Verdana"
            frmMain.rtb1.SelectionFont = New Font("Verdana", 9)
            frmMain.BindCombo()
            frmMain.nud1.Maximum = 48
            frmMain.nud1.Minimum = 7
            frmMain.ToolTips()
            Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
            Dim sfd1 As New SaveFileDialog

            sfd1.Filter = "PNG (*.png)|*.png | JPG (*.jpg)|*.jpg | BMP (*.bmp)|*.bmp"
            sfd1.RestoreDirectory = True
            ' Cancelling leaves the preview open, and only a completed save closes it.
            If (sfd1.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                ' FilterIndex is 1-based: 2 picks JPEG, 3 picks BMP, and anything else picks PNG.
                pb1.Image.Save(sfd1.FileName, If(sfd1.FilterIndex = 2, System.Drawing.Imaging.ImageFormat.Jpeg, If(sfd1.FilterIndex = 3, System.Drawing.Imaging.ImageFormat.Bmp, System.Drawing.Imaging.ImageFormat.Png)))
                sfd1.Dispose()
                Me.Close()
            End If
    End Sub

    Private Sub frmPartialScreen_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Me Is Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
