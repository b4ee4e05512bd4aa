''' <summary>
''' Animates an image across a full-screen window, moving it from startPoint toward the right side
''' of the main window while it shrinks. Load places the picture and records its size, tm1 waits two
''' seconds and then starts tm2, and each tm2 tick applies steps that depend on the main window's
''' state, closing the form once the image nears the right edge.
''' </summary>
Public Class frmDownloadEffect
    Friend startPoint As Point
    ''' <summary>
    ''' Read once when this form is created; the stop test compares against its X, which is the main
    ''' window's width.
    ''' </summary>
    Private endPoint As New Point(frmMain.Width, frmMain.Height - 1)
    Private currentSizeW As Integer, currentSizeH As Integer
    Private Sub tm2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tm2.Tick
        If frmMain.WindowState = Windows.Forms.FormWindowState.Maximized Then
            pbTest.Top -= 82
            pbTest.Left += 120
            currentSizeH -= 20
            currentSizeW -= 20
        ElseIf frmMain.WindowState = Windows.Forms.FormWindowState.Normal Then
            pbTest.Top -= 62
            pbTest.Left += 180
            currentSizeH -= 40
            currentSizeW -= 40
        End If
        pbTest.SizeMode = PictureBoxSizeMode.StretchImage
        pbTest.Size = New Size(currentSizeW, currentSizeH)
        ' The animation ends once the image is within 200 pixels of that width.
        If pbTest.Location.X >= endPoint.X - 200 Then
            tm2.Stop() : pbTest.Visible = False : Me.Close()
        End If
    End Sub

    Private Sub frmDownloadEffect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        pbTest.Location = startPoint
        currentSizeW = pbTest.Width
        currentSizeH = pbTest.Height
        tm1.Interval = 2000
        tm1.Start()
    End Sub

    Private Sub tm1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tm1.Tick
        Me.Invalidate()
        tm2.Start()
    End Sub
End Class
