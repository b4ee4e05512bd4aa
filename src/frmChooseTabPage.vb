' Lets the user pick one tab of a browser TabControl from a generated list of radio buttons, then
' runs one action on that tab's Gecko browser: briefly selecting it, capturing it, viewing its
' source, or copying its selection into the main form's rich text box. Each loadPages method fills
' the list, stores the TabControl in getCurrentTc, shows the one matching action button and opens
' the form modally, so getCurrentTc is set before any click handler can run. Handlers map a
' checked radio's position in pnTabPages to the tab with the same index, which holds because the
' radios are added in tab order.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Xml

Public Class frmChooseTabPage
    Private getCurrentTc As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Drives the short preview started by btnSetHomePage_Click; its tick undoes the preview and
    ''' closes the form.
    ''' </summary>
    Private WithEvents tm As Timer = New Timer
    ''' <summary>
    ''' Tab index that was selected before the preview, restored on the timer tick.
    ''' </summary>
    Private lastIndex As Integer

    Friend Sub translation()
        ' Only these four buttons get translated text; btnSetHomePage keeps its designer text.
        Dim Translate As Resources.ResourceManager = New Resources.ResourceManager("Bellanex.InternetOption", GetType(frmChooseTabPage).Assembly)
        btnSource.Text = Translate.GetString("Source")

        btnCopy.Text = Translate.GetString("Copy from")

        btnCapture1.Text = Translate.GetString("Capture")

        btnCapture.Text = Translate.GetString("Capture")
    End Sub

    Private Sub pnTabPages_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnTabPages.Paint
        ' Any drawing exception is swallowed, leaving the panel unpainted for that pass.
        Try
            ' The gradient spans only the invalidated area, so a partial repaint starts the fade
            ' again inside that region.
            Dim rect As Rectangle = e.ClipRectangle
            Dim cb As New ColorBlend
            Dim gp As New GraphicsPath
            cb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
            ' The settings colour sits at the very top and fades to white by 20% of the height,
            ' with plain white below.
            cb.Positions = New Single() {0.0F, 0.2F, 1.0F}

            ' An angle of 90 makes the gradient run top to bottom; the two Gainsboro endpoints are
            ' replaced by InterpolationColors.
            Dim lgb As New LinearGradientBrush( _
                rect, _
                Color.Gainsboro, _
                Color.Gainsboro, _
                90.0F)
            lgb.InterpolationColors = cb

            e.Graphics.FillRectangle(lgb, rect)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch
        End Try
    End Sub

    Private Function getNumberColor(ByVal i As Integer) As Color
        ' Settings values 0 to 3 give gray, peach, green and blue; any other value falls through
        ' and returns the default Color.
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

    Private Function index(ByVal txt As String) As Integer
        For k As Integer = 0 To getCurrentTc.TabCount - 1
            If getCurrentTc.TabPages.Item(k).Text.Equals(txt) Then
                Return k
            End If
        Next

        Return 0
    End Function

    Private Sub btnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapture.Click
        ' RadioButtons in one container are mutually exclusive, so at most one tab is acted on,
        ' and the cast relies on loadPages putting only RadioButtons in the panel.
        For k As Integer = 0 To pnTabPages.Controls.Count - 1
            Dim radio As RadioButton = pnTabPages.Controls.Item(k)
            If radio.Checked Then
                takePic(getCurrentTc, k)
            End If
        Next
    End Sub

    Private Function DirSearch(ByVal sWord As String) As Boolean

        Dim sDir As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Images"

        Try
            ' The lowercased word is the search pattern itself, so only file names matching it are
            ' returned; a missing folder or invalid pattern throws and gives False.
            For Each f As String In Directory.GetFiles(sDir, sWord.ToLower())
                If f.Contains(sWord.ToLower()) Then
                    Return True
                End If
            Next
        Catch excpt As System.Exception
            Return False
        End Try

        Return False
    End Function

    Private Sub takePic(ByVal tc As TabControl, ByVal tpIndex As Integer)
        Try
            Dim path As String
            Dim path1 As String
            ' The browser is expected to be the first control on the tab page.
            Dim gwb As Gecko.GeckoWebBrowser = tc.TabPages(tpIndex).Controls(0)
            path = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Images\" & gwb.Url.Host & ".bmp"
            path1 = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\CapturaTemporal.bmp"
            ' Capture proceeds only when no stored image name matches the lowercased host.
            If Not DirSearch(gwb.Url.Host.ToLower) Then
                ' File.Copy without overwrite throws if the temporary capture file already exists,
                ' and the empty Catch then ends the method without opening the dialog.
                System.IO.File.Copy(path, path1)
                Dim f As New frmCaptureGlobalPage
                f.ShowDialog()
            End If
        Catch
        End Try
    End Sub

    Friend Sub loadPagesHome(ByVal tc As TabControl)
        pnTabPages.Controls.Clear()
        Dim listTexts As List(Of String) = New List(Of String)

        ' Stopping at TabCount - 2 leaves the last tab page out of the list; with one tab or none
        ' the list stays empty.
        For k As Integer = 0 To tc.TabCount - 2
            Dim radio As New RadioButton
            radio.Dock = DockStyle.Top
            radio.Text = tc.TabPages.Item(k).Text
            radio.AutoSize = True
            pnTabPages.Controls.Add(radio)
        Next

        getCurrentTc = tc
        btnCapture1.Visible = False
        btnCapture.Visible = False
        btnSource.Visible = False
        btnCopy.Visible = False
        ' Home-page mode shows only btnSetHomePage; the other loaders each show a different single
        ' button.
        btnSetHomePage.Visible = True

        ' ShowDialog blocks the caller until the form closes, which in this mode happens in the
        ' timer tick.
        Me.ShowDialog()
    End Sub

    Friend Sub loadPagesName(ByVal tc As TabControl)
        pnTabPages.Controls.Clear()
        Dim listTexts As List(Of String) = New List(Of String)

        For k As Integer = 0 To tc.TabCount - 2
            Dim radio As New RadioButton
            radio.Dock = DockStyle.Top
            radio.Text = tc.TabPages.Item(k).Text
            radio.AutoSize = True
            pnTabPages.Controls.Add(radio)
        Next

        getCurrentTc = tc
        btnCapture1.Visible = False
        ' Screenshot mode: only btnCapture is shown, leading to takePic.
        btnCapture.Visible = True
        btnSource.Visible = False
        btnCopy.Visible = False
        btnSetHomePage.Visible = False

        Me.ShowDialog()
    End Sub

    Friend Sub loadPagesName1(ByVal tc As TabControl)
        pnTabPages.Controls.Clear()
        Dim listTexts As List(Of String) = New List(Of String)

        For k As Integer = 0 To tc.TabCount - 2
            Dim radio As New RadioButton
            radio.Dock = DockStyle.Top
            radio.Text = tc.TabPages.Item(k).Text
            radio.AutoSize = True
            pnTabPages.Controls.Add(radio)
        Next

        getCurrentTc = tc
        ' Only btnCapture1 is shown, which hides this form and opens frm1.
        btnCapture1.Visible = True
        btnCapture.Visible = False
        btnSource.Visible = False
        btnCopy.Visible = False
        btnSetHomePage.Visible = False

        Me.ShowDialog()
    End Sub

    Private Sub btnCapture1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapture1.Click
        For k As Integer = 0 To pnTabPages.Controls.Count - 1
            Dim radio As RadioButton = pnTabPages.Controls.Item(k)
            ' The internal "bellanex:browser" page is never acted on, even when checked.
            If radio.Checked AndAlso Not radio.Text.Equals("bellanex:browser") Then
                ' A new frm1 is created per click, and the secondary browser's lower panel is
                ' collapsed if it was open.
                Dim f As New frm1
                Me.Hide()
                f.Show()
                If Not frmMain.scSecondaryBrowser.Panel2Collapsed Then
                    frmMain.scSecondaryBrowser.Panel2Collapsed = True
                End If
            End If
        Next
    End Sub

    Friend Sub loadPagesName2(ByVal tc As TabControl)
        pnTabPages.Controls.Clear()
        Dim listTexts As List(Of String) = New List(Of String)

        For k As Integer = 0 To tc.TabCount - 2
            Dim radio As New RadioButton
            radio.Dock = DockStyle.Top
            radio.Text = tc.TabPages.Item(k).Text
            radio.AutoSize = True
            pnTabPages.Controls.Add(radio)
        Next

        getCurrentTc = tc
        btnCapture1.Visible = False
        btnCapture.Visible = False
        ' Source mode: only btnSource is shown.
        btnSource.Visible = True
        btnCopy.Visible = False
        btnSetHomePage.Visible = False
        Me.ShowDialog()
    End Sub

    Private Function showIcon_bmp(ByVal hostName As String) As Bitmap
        Dim path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\urlIcon.xml"
        If Not System.IO.File.Exists(path) Then Return Nothing
        ' The argument is a full URL, not a bare host; a string that is not an absolute URI throws
        ' here and the exception is not caught.
        Dim u As Uri = New Uri(hostName)

        Dim xmlD As XmlDocument = New XmlDocument()
        ' Without a resolver, external DTDs or entities referenced by the XML are not fetched.
        xmlD.XmlResolver = Nothing
        xmlD.Load(path)

        For Each xe As XmlElement In xmlD.DocumentElement.ChildNodes()
            If xe.GetAttribute("name").Contains(u.Host) Then
                Return Bitmap.FromFile(osPath(xe.GetAttribute("path")))
            End If
        Next
        Return Nothing
    End Function

    Private Function getIcon(ByVal gwb As Gecko.GeckoWebBrowser) As Icon
        ' Shrinks the stored bitmap to 16x16 before turning it into a window icon.
        ' Without an icon for the host the window keeps its default icon.
        Dim found As Bitmap = showIcon_bmp(gwb.Url.ToString())
        If found Is Nothing Then Return Nothing
        Dim iconBmp As Bitmap = found.GetThumbnailImage(16, 16, Nothing, Nothing)
        ' With no argument, MakeTransparent uses the colour of the lower-left pixel as the
        ' transparent colour.
        iconBmp.MakeTransparent()
        Return Icon.FromHandle(iconBmp.GetHicon)
    End Function

    Private Sub btnSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSource.Click
        For k As Integer = 0 To pnTabPages.Controls.Count - 1
            Dim radio As RadioButton = pnTabPages.Controls.Item(k)
            If radio.Checked AndAlso Not radio.Text.Equals("bellanex:browser") Then
                ' frmSourceUrl is the default form instance, so repeated clicks reuse one window
                ' and overwrite its title and icon.
                frmSourceUrl.Icon = getIcon(getCurrentTc.TabPages(k).Controls(0))

                frmSourceUrl.Text = CType(getCurrentTc.TabPages(k).Controls(0), Gecko.GeckoWebBrowser).Url.Host
                frmSourceUrl.Show()
                frmSourceUrl.GeckoSource.ViewSource(CType(getCurrentTc.TabPages(k).Controls(0), Gecko.GeckoWebBrowser).Url.ToString)
            End If
        Next
    End Sub

    Friend Sub loadPagesName3(ByVal tc As TabControl)
        pnTabPages.Controls.Clear()
        Dim listTexts As List(Of String) = New List(Of String)

        For k As Integer = 0 To tc.TabCount - 2
            Dim radio As New RadioButton
            radio.Dock = DockStyle.Top
            radio.Text = tc.TabPages.Item(k).Text
            radio.AutoSize = True
            pnTabPages.Controls.Add(radio)
        Next

        getCurrentTc = tc
        btnCapture1.Visible = False
        btnCapture.Visible = False
        btnSource.Visible = False
        ' Copy mode: only btnCopy is shown.
        btnCopy.Visible = True
        btnSetHomePage.Visible = False
        Me.ShowDialog()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        For k As Integer = 0 To pnTabPages.Controls.Count - 1
            Dim radio As RadioButton = pnTabPages.Controls.Item(k)
            If radio.Checked AndAlso Not radio.Text.Equals("bellanex:browser") Then
                ' The selection passes through the system clipboard, replacing what it held,
                ' before being pasted at rtb1's caret.
                CType(getCurrentTc.TabPages(k).Controls(0), Gecko.GeckoWebBrowser).CopySelection()
                frmMain.rtb1.Paste()
                ' If the whole secondary area was hidden, it opens showing only its second panel;
                ' otherwise both of its panels are shown.
                If frmMain.scAllBrowser.Panel2Collapsed Then
                    frmMain.scAllBrowser.Panel2Collapsed = False
                    frmMain.scSecondaryBrowser.Panel2Collapsed = False
                    frmMain.scSecondaryBrowser.Panel1Collapsed = True
                Else
                    frmMain.scAllBrowser.Panel2Collapsed = False
                    frmMain.scSecondaryBrowser.Panel2Collapsed = False
                    frmMain.scSecondaryBrowser.Panel1Collapsed = False
                End If
                frmMain.scSecondaryBrowser.Panel2Collapsed = False
                frmMain.scSecondaryBrowser.Panel2Collapsed = False
                ' Text typed after the paste continues in Verdana 9, with the combo showing the
                ' same name.
                frmMain.cboFont.Text = "Verdana"
                frmMain.rtb1.SelectionFont = New Font("Verdana", 9)
                frmMain.BindCombo()

                ' The size selector's range becomes 7 to 64.
                frmMain.nud1.Maximum = 64
                frmMain.nud1.Minimum = 7
                frmMain.ToolTips()
            End If
        Next
    End Sub

    Private Sub btnSetHomePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetHomePage.Click
        For k As Integer = 0 To pnTabPages.Controls.Count - 1
            Dim radio As RadioButton = pnTabPages.Controls.Item(k)
            If radio.Checked AndAlso Not radio.Text.Equals("bellanex:browser") Then
                ' Remember the current tab so the tick can switch back.
                lastIndex = getCurrentTc.SelectedIndex
                getCurrentTc.SelectedIndex = k
                ' The chosen tab stays selected for one second before the tick restores the
                ' previous one.
                tm.Interval = 1000
                tm.Start()
            End If
        Next
    End Sub

    Private Sub tm_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmPic.Tick, tm.Tick
        ' Stopping first makes the handler run once per preview; it also handles tmPic's ticks,
        ' and closing the form ends the ShowDialog call in loadPagesHome.
        tm.Stop()
        getCurrentTc.SelectedIndex = lastIndex
        Me.Close()
    End Sub
End Class
