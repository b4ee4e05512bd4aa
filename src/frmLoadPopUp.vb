' Shows a small pop-up that offers to open the URL held in url as a tab of frmMain. The caller
' sets url before the user acts, and translation can replace the tooltip and checkbox texts from
' resources. A left click on the button opens url in the center or side tabs, as chosen by the
' SelectedTabControl setting, then closes the form. A right click hides the button and its panel
' instead. The checkbox saves the popUpTab setting and closes the form whether checked or
' unchecked, while the tooltip and panel are painted with gradients tinted by the numberColor
' setting.
Imports System.Drawing.Drawing2D
Public Class frmLoadPopUp
    Friend url As String

    ''' <summary>
    ''' Default texts, used until translation runs; they are joined on two lines in the tooltip.
    ''' </summary>
    Dim t1 As String = "Left click to open in tab"
    Dim t2 As String = "Right click to hide Me"

    Friend Sub translation()
        Dim localization As New System.Resources.ResourceManager("Bellanex.PartialScreen", GetType(frmLoadPopUp).Assembly)
        t1 = localization.GetString("Left click to open in tab")
        t2 = localization.GetString("Right click to hide me")
        cb1.Text = localization.GetString("Open pop-up in tab always")
    End Sub

    Private Sub btnShowInTab_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowInTab.MouseHover
        Dim Stip As String = t1 & vbCrLf & t2

        tt1.AutoPopDelay = 8000
        tt1.InitialDelay = 500
        tt1.ReshowDelay = 800

        tt1.ForeColor = Color.FromArgb(42, 42, 42)
        ' OwnerDraw routes painting to tt1_Draw, which applies the gradient and border.
        tt1.OwnerDraw = True
        tt1.ShowAlways = True

        tt1.Show(Stip, btnShowInTab)
    End Sub

    Private Sub btnShowInTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowInTab.Click
        ' Only a SelectedTabControl value of exactly "Center" picks the center tab method; any
        ' other value opens url on the side.
        If getSelectedBrowser() = True Then
            frmMain.addNewTabUrl(url)
        Else
            frmMain.addNewTabUrlSide(url)
        End If
        Me.Close()
    End Sub

    Private Sub btnShowInTab_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnShowInTab.MouseDown
        ' Only the right button is handled here, so the left-button Click above still opens the
        ' tab.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Me.btnShowInTab.Visible = False
            Me.pnT.Visible = False
        End If
    End Sub

    Private Sub tt1_Draw(sender As Object, e As System.Windows.Forms.DrawToolTipEventArgs) Handles tt1.Draw
        Try
            Dim rect As Rectangle = e.Bounds

            Dim cb As New ColorBlend()
            ' At 90 degrees the blend runs top to bottom, staying white for the top 20% and then
            ' fading to the theme color at the bottom edge.
            cb.Colors = {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
            cb.Positions = {0.0F, 0.2F, 1.0F}

            Dim lgb As New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
            lgb.InterpolationColors = cb

            e.Graphics.FillRectangle(lgb, rect)
            lgb.Dispose()
            Using borderPen As New Pen(Color.FromArgb(170, 187, 204))
                e.Graphics.DrawRectangle(borderPen, rect)
            End Using
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
            Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoFullWidthCharacterBreak Or TextFormatFlags.VerticalCenter
            e.DrawText(flags)
        Catch
            'do nothing
        End Try

    End Sub


    Friend Function getSelectedBrowser() As Boolean
        Dim r As Boolean

        If My.Settings.SelectedTabControl = "Center" Then
            r = True
        Else
            r = False
        End If

        Return r
    End Function

    Private Function getNumberColor(ByVal i As Integer) As Color

        Select Case i
            Case 0
                Return Color.FromArgb(224, 224, 224)
            Case 1
                Return Color.FromArgb(255, 224, 192)
            Case 2
                Return Color.FromArgb(192, 255, 192)
            Case 3
                Return Color.FromArgb(192, 224, 255)
        End Select

    End Function

    Private Sub cb1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb1.CheckedChanged
        ' Checking the box also opens url at once in the matching tab set, and the setting is
        ' saved in both branches before the form closes.
        If cb1.Checked = True Then
            My.Settings.popUpTab = True
            If My.Settings.SelectedTabControl = "Center" Then
                frmMain.addNewTabMenuCenter(url)
            Else
                frmMain.addNewTabMenuSide(url)
            End If
        Else
            My.Settings.popUpTab = False
        End If
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub pnT_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnT.Paint
        Try
            Dim rect As Rectangle = pnT.ClientRectangle

            Dim cb As New ColorBlend()
            Dim path As New GraphicsPath()
            ' Mirrors the tooltip blend: the theme color at the top, reaching white by 20% of the
            ' height.
            cb.Colors = {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            cb.Positions = {0.0F, 0.2F, 1.0F}

            Dim lgb As New LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
            lgb.InterpolationColors = cb

            e.Graphics.FillRectangle(lgb, rect)
            lgb.Dispose()
            path.Dispose()
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Catch
            'do nothing
        End Try
    End Sub

End Class
