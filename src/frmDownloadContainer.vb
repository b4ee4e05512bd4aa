' Lists the current downloads as entries in pnLeft, shows their count in the caption, and hides
' the window once the list is empty. Load sets the UI culture from settings, then translation()
' loads localized strings, and a half-second timer keeps the count current. Closing asks for
' confirmation while the shared downloader is busy or paused, stops it if confirmed, then disposes
' the child controls. The header and list panels paint the same gradient, from a tint chosen in
' settings to white.
Imports System.Threading

Public Class frmDownloadContainer

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Friend _panel As New Panel
    Friend WithEvents downloader As FileDownloader

    ''' <summary>
    ''' The English texts are defaults that translation() replaces; title has no default and stays
    ''' empty until translation() runs.
    ''' </summary>
    Dim title As String, t1 As String = "Do you want to cancel the download?", t2 As String = "Cancel download", t3 As String = "Current Downloads"

    ''' <summary>
    ''' Disposes each child of pnMajor, then pnMajor, then the form itself; it is reached only after
    ''' any cancel question has been answered Yes.
    ''' </summary>
    Private Sub cleanControlChild()
        For Each p As Control In pnMajor.Controls
            If Not p Is Nothing Then
                p.Dispose()
            End If
        Next
        If Not pnMajor Is Nothing Then
            pnMajor.Dispose()
        End If
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' While a download is busy or paused the close is cancelled first; answering No leaves the
    ''' window and its list in place, answering Yes stops the download and closes.
    ''' </summary>
    Private Sub frmDownloadContainer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not downloader Is Nothing Then
            If downloader.IsBusy OrElse downloader.IsPaused Then
                e.Cancel = True
                If MessageBox.Show(t1, t2, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
                downloader.Stop()
                e.Cancel = False
            End If
        End If
        cleanControlChild()
        tmStatus.Dispose()
    End Sub

    Friend Sub translation()
        ' Strings are looked up by their English text as key for the current UI culture, so Load
        ' must set the culture before calling this.
        Dim r As New Resources.ResourceManager("Bellanex.Download", GetType(frmDownloadContainer).Assembly)
        title = r.GetString("Current Downloads")
        t1 = r.GetString("Do you want to cancel the download?")
        t2 = r.GetString("Cancel download")
        btnClearList.Text = r.GetString("Clear Complete")
        btnShowHistory.Text = r.GetString("Show History")
    End Sub

    Private Sub frmDownloadContainer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must run before translation() so the resource lookup uses the culture stored in
        ' settings.
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        Me.Text = title
        tmStatus.Interval = 500
        tmStatus.Start()
    End Sub

    Friend Sub tmStatus_tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmStatus.Tick
        ' This counts the entries inside pnLeft.
        Dim t As Integer = pnLeft.Controls.Count
        ' With three entries and title "Current Downloads", the caption reads "Current Downloads
        ' (3)".
        Me.Text = title & " (" & t & ")"
        ' The form hides rather than closes, and the timer stops; Load does not run again on a
        ' later Show, so the count only refreshes if something restarts tmStatus.
        If t = 0 Then Me.Hide() : tmStatus.Stop()
    End Sub

    Private Sub pnTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnTop.Paint
        Try
            Dim rect As Rectangle = e.ClipRectangle
            Dim ss As New Drawing2D.ColorBlend()
            Dim p As New Drawing2D.GraphicsPath()
            ' The settings tint sits at 0 and white from 0.2 to 1, so the top fifth of the
            ' repainted area fades into white; InterpolationColors overrides the Gainsboro pair,
            ' and angle 90 runs the gradient downward.
            ss.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            ss.Positions = New Single() {0, 0.2, 1}
            Dim br As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90)
            br.InterpolationColors = ss
            e.Graphics.FillRectangle(br, rect)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Maps settings values 0 to 3 to light gray, peach, light green and light blue; any other
    ''' value falls through and returns an empty Color.
    ''' </summary>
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

    ''' <summary>
    ''' Same gradient as pnTop so both panels match.
    ''' </summary>
    Private Sub pnLeft_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnLeft.Paint
        Try
            Dim rect As Rectangle = e.ClipRectangle
            Dim ss As New Drawing2D.ColorBlend()
            Dim p As New Drawing2D.GraphicsPath()
            ss.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            ss.Positions = New Single() {0, 0.2, 1}
            Dim br As New Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90)
            br.InterpolationColors = ss
            e.Graphics.FillRectangle(br, rect)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch
        End Try
    End Sub

    Private Sub btnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearList.Click
        Try
            ' Entries are cleared only when the download is neither running nor paused.
            If Not downloader.IsBusy AndAlso Not downloader.IsPaused Then
                ' ToArray copies the entries so removing them does not alter the collection being
                ' enumerated; each entry is cast to Panel, and once the list is empty the next
                ' timer tick hides the form.
                For Each p As Panel In pnLeft.Controls.Cast(Of Control)().ToArray()
                    pnLeft.Controls.Remove(p)
                Next
            End If
            pnLeft.Invalidate()
        Catch
        End Try
    End Sub

    Private Sub btnShowHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHistory.Click
        ' The history window opens modally with its dock button hidden, translated before it is
        ' shown.
        Dim frm As New frmDLHistory()
        frm.btnDockParent.Visible = False
        frm.translation()
        frm.ShowDialog()
    End Sub
End Class
