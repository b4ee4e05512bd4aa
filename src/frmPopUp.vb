''' <summary>
''' Asks the user whether to open a blocked pop-up, using the host and url fields that the caller
''' sets before showing the form. Allow once opens url in a centre or side tab, depending on the
''' SelectedTabControl setting. Allow permanently does the same, then adds host to popUpSiteCol and
''' saves the settings so the choice persists. The More/Less button toggles the height between 99
''' and 162 to reveal the url.
''' </summary>
Public Class frmPopUp
    Friend host As String
    Friend url As String
    Public Sub New()
        InitializeComponent()
        translation()
    End Sub
    Private Sub translation()
        Dim rec As New Resources.ResourceManager("Bellanex.PartialScreen", GetType(frmPopUp).Assembly)
        btnAllowOnce.Text = rec.GetString("Allow once")
        btnAllowP.Text = rec.GetString("Allow permanently")
        btnClose.Text = rec.GetString("Close")
    End Sub
    Private Sub paintB(ByVal b As Button)
        ' Each call adds another pair of handlers, so a button passed twice would get both events
        ' twice.
        AddHandler b.MouseEnter, AddressOf bMouseEnter
        AddHandler b.MouseLeave, AddressOf bMouseLeave

    End Sub
    Private Sub bMouseEnter(sender As Object, e As EventArgs)
        ' Hovering highlights with the theme colour; leaving resets to Transparent so the form's
        ' gradient shows through.
        CType(sender, Button).BackColor = getNumberColor(My.Settings.numberColor)
    End Sub
    Private Sub bMouseLeave(sender As Object, e As EventArgs)
        CType(sender, Button).BackColor = Color.Transparent
    End Sub
    ''' <summary>
    ''' Same mapping as the image window: 0–3 pick grey, orange, green or blue, and other values
    ''' return the default Color.
    ''' </summary>
    Private Function getNumberColor(ByVal i As Integer) As Color
        Dim number As Integer = i
        Select Case number
            Case 0
                getNumberColor = Color.FromArgb(224, 224, 224)

            Case 1
                getNumberColor = Color.FromArgb(255, 224, 192)

            Case 2
                getNumberColor = Color.FromArgb(192, 255, 192)

            Case 3
                getNumberColor = Color.FromArgb(192, 224, 255)
        End Select
        Return getNumberColor
    End Function
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnAllowOnce_Click(sender As Object, e As EventArgs) Handles btnAllowOnce.Click
        If My.Settings.SelectedTabControl = "Center" Then
            frmMain.addNewTabMenuCenter(url)
        Else
            frmMain.addNewTabMenuSide(url)
        End If
        Me.Close()
    End Sub
    Private Sub btnAllowP_Click(sender As Object, e As EventArgs) Handles btnAllowP.Click
        If My.Settings.SelectedTabControl = "Center" Then
            frmMain.addNewTabMenuCenter(url)
            ' The host is stored in both branches, and Save below persists it beyond this session.
            My.Settings.popUpSiteCol.Add(host)
        Else
            frmMain.addNewTabMenuSide(url)
            My.Settings.popUpSiteCol.Add(host)
        End If
        My.Settings.Save()
        Me.Close()
    End Sub
    Private Sub frmPopUp_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Try
            Dim rect As Rectangle = Me.ClientRectangle
            Dim cb As New Drawing2D.ColorBlend
            Using gp As New System.Drawing.Drawing2D.GraphicsPath

                cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White,
                                          Color.White}
                ' The theme colour at the top fades to white within the first 10% of the height.
                cb.Positions = New Single() {0.0F, 0.1F, 1.0F}
                Using br As New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
                    br.InterpolationColors = cb

                    e.Graphics.FillRectangle(br, rect)
                End Using
                e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
            End Using

        Catch : End Try
    End Sub
    Private Sub btnMoreLess_Click(sender As Object, e As EventArgs) Handles btnMoreLess.Click
        ' Only an exact height of 99 counts as collapsed; any other height, such as after a
        ' resize, collapses the form. The url text is filled only when expanding.
        If Me.Height = 99 Then
            Me.Height = 162
            btnMoreLess.ImageIndex = 1
            txtUrl.Text = url
        Else
            Me.Height = 99
            btnMoreLess.ImageIndex = 0
        End If
    End Sub
End Class
