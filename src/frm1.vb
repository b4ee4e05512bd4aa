' Lets the user drag a box over a maximized form and captures that part of the screen. MouseDown
' places pc1 at the cursor, MouseMove stretches it, and MouseUp copies the pixels under it to the
' clipboard and to frmPartialScreen. lblSize rides 25 pixels above the box and shows its size.
Imports System.Resources
Imports System.Threading
Imports System.Globalization

Public Class frm1
    Dim t1 As String = "Height:"
    Dim t2 As String = "Width:"
    Private Sub translation()
        ' Lookups use the current UI culture, so this must run after frm1_Load sets it; a key
        ' missing from the resource gives Nothing.
        Dim rm As New ResourceManager("Bellanex.ScreenShot", GetType(frm1).Assembly)
        t1 = rm.GetString("Height:")
        t2 = rm.GetString("Width:")
    End Sub
    Private Sub frm1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        pc1.Size = New Size(0, 0)
        pc1.Location = Cursor.Position
        pc1.Visible = True
        lblSize.Visible = True
    End Sub
    Private Sub frm1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Size is the cursor position minus the box corner: pressing at (100, 50) and moving to
        ' (400, 250) gives 300x200.
        pc1.Size = Cursor.Position - pc1.Location
    End Sub
    Private Sub frm1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Both the box and the form are hidden first so neither appears in the copied pixels.
        pc1.Hide()
        Me.Hide()
        Try
            ' A click without dragging leaves the box 0x0, the Bitmap constructor then throws, and
            ' the Catch just closes the form.
            Dim pic As New Bitmap(pc1.Width, pc1.Height, Imaging.PixelFormat.Format24bppRgb)
            Using g As Graphics = Graphics.FromImage(pic)
                g.CopyFromScreen(pc1.Bounds.X, pc1.Bounds.Y, 0, 0, pc1.Size, CopyPixelOperation.SourceCopy)
            End Using
            Dim d As Object = Clipboard.GetData(DataFormats.Text)
            Clipboard.SetImage(pic)
            frmPartialScreen.pb1.Image = pic
            frmPartialScreen.Show()
            Me.Close()
        Catch
            Me.Close()
        End Try
    End Sub
    Private Sub frm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        pc1.Visible = False
        lblSize.Visible = False
    End Sub

    Private Sub pc1_SizeChanged(sender As Object, e As EventArgs) Handles pc1.SizeChanged
        lblSize.Text = Me.Width & "x" & Me.Height
    End Sub

    Private Sub lblSize_TextChanged(sender As Object, e As EventArgs) Handles lblSize.TextChanged
        ' Whatever pc1_SizeChanged wrote is replaced here by the box size, so the label reads
        ' 300x200 for the drag above.
        lblSize.Text = String.Format("{0}x{1}", pc1.Width, pc1.Height)
    End Sub

    Private Sub lblSize_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblSize.LocationChanged
        lblSize.Location = New Point(pc1.Location.X, pc1.Location.Y - 25)
    End Sub


    Private Sub pc1_LocationChanged(sender As Object, e As EventArgs) Handles pc1.LocationChanged
        lblSize.Location = New Point(pc1.Location.X, pc1.Location.Y - 25)
    End Sub
End Class
