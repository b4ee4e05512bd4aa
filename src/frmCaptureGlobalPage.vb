' Shows a capture stored as a temporary bitmap in the user's application-data folder in a preview
' picture box and lets the user save it as PNG, JPG or BMP. The temporary file is deleted when the
' form is cancelled or closed. Load sets the UI culture from settings, translates the captions,
' then points the picture box at that file. A separate routine lists tab page names as radio
' buttons on a chooser form and shows it modally. The header panel paints a gradient whose end
' colour comes from a numbered setting.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Public Class frmCaptureGlobalPage
    ''' <summary>
    ''' Load reads this path, and Cancel and FormClosing delete it, so all three depend on this
    ''' single field.
    ''' </summary>
    Dim saveAs As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\CapturaTemporal.bmp"

    Private Sub frmCaptureGlobalPage_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If File.Exists(saveAs) Then
            File.Delete(saveAs)
        End If
        If Me IsNot Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
    Private Sub translation()
        ' The keys are the English caption texts. The base name must match a resource embedded in
        ' this assembly, or GetString throws.
        Dim res As System.Resources.ResourceManager = New System.Resources.ResourceManager("Bellanex.CaptureGlobalPage", GetType(frmCaptureGlobalPage).Assembly)
        Me.Text = res.GetString("Capture preview")
        btnSave.Text = res.GetString("Save")
        btnCancel.Text = res.GetString("Cancel")
    End Sub
    Private Sub frmCaptureGlobalPage_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Closing raises FormClosing, which removes the temporary file.
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
            Return
        End If
        ' Enter opens the same save dialog as clicking Save.
        If e.KeyCode = Keys.Enter Then
            btnSave.PerformClick()
        End If
    End Sub

    Private Sub frmCaptureGlobalPage_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The culture is set before translation() so the ResourceManager returns strings for that
        ' culture.
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        pb1.ImageLocation = osPath(saveAs)
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        If File.Exists(saveAs) Then
            File.Delete(saveAs)
        End If
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        With New SaveFileDialog
            .Filter = "PNG (*.png)|*.png | JPG (*.jpg)|*.jpg | BMP (*.bmp)|*.bmp"
            .RestoreDirectory = True
            If .ShowDialog = DialogResult.OK Then
                ' FilterIndex is 1-based: 1 gives PNG, 2 gives JPEG, and anything else gives BMP.
                ' The loaded image is re-encoded rather than the file being copied.
                pb1.Image.Save(.FileName, If(.FilterIndex = 1, Imaging.ImageFormat.Png, If(.FilterIndex = 2, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Bmp)))
            End If
            .Dispose()
        End With
    End Sub
    'capture tab 1
    Friend Sub loadPagesName1(ByVal tc As TabControl)
        Dim listP As List(Of String) = New List(Of String)
        ' The last tab and any tab titled "bellanex:browser" are never listed; with fewer than two
        ' tabs no buttons are added.
        For t As Integer = 0 To tc.TabCount - 2
            If Not (tc.TabPages(t).Text.Equals("bellanex:browser")) Then
                listP.Add(tc.TabPages(t).Text)
            End If
        Next
        ' Controls docked Top that are added later end up higher, so reversing the list shows the
        ' first tab at the top.
        listP.Reverse()
        For Each tn As String In listP
            Dim p As New RadioButton
            p.Dock = DockStyle.Top
            p.Text = tn
            p.AutoSize = True
            frmChooseTabPage.pnTabPages.Controls.Add(p)
        Next
        ' Only btnCapture1 is left visible on the chooser. ShowDialog blocks until that form
        ' closes.
        frmChooseTabPage.btnCapture.Visible = False
        frmChooseTabPage.btnCapture1.Visible = True
        frmChooseTabPage.ShowDialog()
    End Sub

    Private Sub pnB_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        ' Any drawing error is swallowed, so the panel is simply left unpainted.
        Try
            Dim rect As Rectangle = pnB.ClientRectangle
            Dim gColors As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
            Dim gPath As Drawing2D.GraphicsPath
            gPath = New Drawing2D.GraphicsPath
            'gradient colors and their locations
            gColors.Colors = {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
            ' White covers the first 80% of the gradient, then blends into the setting colour. The
            ' 90-degree angle runs it top to bottom, and the Gainsboro colours below are replaced
            ' by InterpolationColors.
            gColors.Positions = {0.0F, 0.8F, 1.0F}
            'add gradient to panel
            Dim niceBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
            niceBrush.InterpolationColors = gColors
            e.Graphics.FillRectangle(niceBrush, rect)
            niceBrush.Dispose()
            gPath.Dispose()
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Settings 0 to 3 map to fixed light RGB colours. Any other value reaches the end without a
    ''' Return, so the default Color value is returned.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                Return Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Case 1
                Return Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
            Case 2
                Return Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Case 3
                Return Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
            Case Else
        End Select
    End Function
End Class
