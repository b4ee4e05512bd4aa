' Shows a download prompt for a detected file, pre-filled with its URL, host, a suggested file
' name, free disk space and the default folder saved in a settings XML file. The caller sets
' SourceURL, HostName, titleVideo and saveTo before the form loads, because Load reads them. On
' Start the folder and name are checked against a path pattern. A new frmDownload is then built,
' and its pnCenter panel is moved into frmDownloadContainer to run the download. The form then
' closes. The paint handlers draw gradient bands in the theme colour chosen by
' My.Settings.numberColor.
Imports System.IO
Imports System.ComponentModel
Imports System.Text
Imports System.Collections.Generic
Imports System.Globalization


Public Class frmNdownload

#Region "Main vars"

    ''' <summary>
    ''' Used when CurrentUser is "sys"; any other user reads and writes pathUser &amp; "\" &amp;
    ''' user &amp; "Load.xml" instead.
    ''' </summary>
    Friend settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    Friend pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    ''' <summary>
    ''' One document is reused, and each Load replaces its contents, so both Load and the folder
    ''' browser reload it before reading or writing.
    ''' </summary>
    Dim settings As Xml.XmlDocument = New Xml.XmlDocument

    ''' <summary>
    ''' Set by the caller before the form is shown; frmNdownload_Load copies them into the text
    ''' boxes.
    ''' </summary>
    Public SourceURL As String
    Public HostName As String
    Public titleVideo As String
    Public saveTo As String
    Public historyXmlDL As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\DLhistory.xml"
    Dim pathSys As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys"

#End Region

    Friend WithEvents downloader As New FileDownloader(False)
    ''' <summary>
    ''' English defaults that translation() overwrites from resources; t15 is not reassigned there,
    ''' so it keeps this text.
    ''' </summary>
    Dim t1 As String = "From site"
    Dim t2 As String = "Available space on disk:"
    Dim t3 As String = "Do you want to cancel the download?"
    Dim t4 As String = "Cancel download"
    Dim t5 As String = "Select a path to continue"
    Dim t6 As String = "A filename is required"
    Dim t7 As String = "Download file"
    Dim t8 As String = "Downloaded"
    Dim t9 As String = "Downloading..."
    Dim t10 As String = "Size:"
    Dim t11 As String = "Saved as "
    Dim t12 As String = "File doesn't exist or it was removed"
    Dim t13 As String = "Open file"
    Dim t14 As String = "Download cancelled"
    Dim t15 As String = "Download Manager"
    Dim t16 As String = "Remaining percentage: "
    Dim t17 As String = "Minimize"
    Dim t18 As String = "Dock"
    Dim t19 As String = "of"
    Dim t20 As String = "A file name can't contain any of the following characters: \/:*<>|"

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION after releasing mouse capture makes Windows treat
    ''' the press as a drag on a title bar, so the form can be moved by dragging pn1.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = &H2
    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub frmNdownload_Load(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before translation() so ResourceManager.GetString, which reads CurrentUICulture,
        ' returns the strings for the saved culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        ' Replaced a few lines below by the folder stored in the settings file, so saveTo shows
        ' only until that read.
        txtDefaultFolder.Text = saveTo
        txtUrlToDownload.Text = SourceURL
        lblHost.Text = t1 & " " & HostName
        ' Bytes to GB by dividing by 2^30. Drives(0) is the first drive listed, not necessarily
        ' the drive of the save folder. Keeping up to 6 characters turns 123.4567891 into "123.45".
        Dim fullSize As String = CStr(My.Computer.FileSystem.Drives(0).AvailableFreeSpace / 1073741824.0)
        ' Math.Min keeps a value shorter than six characters, such as "12", whole instead of
        ' throwing.
        Dim LenString As String = fullSize.Substring(0, Math.Min(6, fullSize.Length))
        lblDetails.Text = t2 & " " & LenString & " GB"

        If titleVideo <> String.Empty Then
            txtDownloadName.Text = titleVideo
        Else
            txtDownloadName.Text = changeName(SourceURL)
        End If

        ' The default folder is the first attribute of the root's tenth child node. The browse
        ' handler writes the same position. No Try surrounds this, so a missing file or a shorter
        ' node list fails the load.
        If My.Settings.CurrentUser = "sys" Then
            settings.Load(settingsXml)
            txtDefaultFolder.Text = settings.DocumentElement.ChildNodes.Item(9).Attributes(0).Value
        Else
            settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            txtDefaultFolder.Text = settings.DocumentElement.ChildNodes.Item(9).Attributes(0).Value
        End If

    End Sub

    Private Function changeName(ByVal fileName As String) As String
        Try
            Dim SiteIndexPosition As Integer = 0
            Dim NewtitleVideo As String = String.Empty

            If fileName.Length > 0 Then
                If fileName.Contains("static") Then
                    NewtitleVideo = "MP3.mp3"
                    fileName = NewtitleVideo
                End If
                If fileName.EndsWith(".com") Then
                    NewtitleVideo = fileName.Replace(".com", ".mp4")
                    fileName = NewtitleVideo
                End If
                SiteIndexPosition = fileName.LastIndexOf(".")
                NewtitleVideo = fileName.Remove(0, SiteIndexPosition)
                fileName = "MyFile" & NewtitleVideo
            End If
            Return fileName
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Resource keys are the English texts themselves; GetString returns Nothing for a key absent
    ''' from the resources.
    ''' </summary>
    Private Sub translation()

        Dim resources As New System.Resources.ResourceManager("Bellanex.Download", GetType(frmNdownload).Assembly)
        Me.Text = resources.GetString("Download Manager")
        lblMsg.Text = resources.GetString("Download file has been detected")
        lblUrl.Text = resources.GetString("Source URL")
        lblFile.Text = resources.GetString("File name")
        lblFolder.Text = resources.GetString("Folder")
        cb1Abrir.Text = resources.GetString("Open download once ended")
        btnStart.Text = resources.GetString("Download")

        t1 = resources.GetString("From site")
        t2 = resources.GetString("Available space on disk:")
        t3 = resources.GetString("Do you want to cancel the download?")
        t4 = resources.GetString("Cancel download")
        t5 = resources.GetString("Select a path to continue")
        t6 = resources.GetString("A filename is required")
        t7 = resources.GetString("Download file")
        t8 = resources.GetString("Downloaded")
        t9 = resources.GetString("Downloading...")
        t10 = resources.GetString("Size:")
        t11 = resources.GetString("Saved as ")
        t12 = resources.GetString("File doesn't exist or it was removed")
        t13 = resources.GetString("Open file")
        t14 = resources.GetString("Download cancelled")
        t16 = resources.GetString("Remaining percentage:")
        t17 = resources.GetString("Minimize")
        t18 = resources.GetString("Dock")
        t19 = resources.GetString("of")
        t20 = resources.GetString("A file name can't contain any of the following characters: \/:*<>|")

    End Sub

    ''' <summary>
    ''' An empty string fails, because the pattern needs at least one backslash after the optional
    ''' drive.
    ''' </summary>
    Public Function IsValidPath(ByVal path As String) As Boolean
        Dim isValid As Boolean = True
        Dim reg As System.Text.RegularExpressions.Regex
        ' Anchored match on an optional "X:" or leading "\", then either a lone "\" or one or more
        ' "\segment" parts. A segment may not start with "\" or contain / : * ? < > " |.
        ' "C:\Downloads\a.zip" and "\home\a.zip" pass; "C:\Downloads\a?.zip" fails.
        reg = New System.Text.RegularExpressions.Regex("^(([a-zA-Z]\:)|(\\))?(\\{1}|((\\{1})[^\\]([^/:*?<>""|]*))+)$")
        isValid = reg.IsMatch(path)
        Return isValid
    End Function

    ''' <summary>
    ''' The chosen folder is shown and then written back to the same settings node. Load or save
    ''' errors are swallowed, so the text box can change even when nothing is saved.
    ''' </summary>
    Private Sub btnBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFolder.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        FolderBrowserDialog1.Description = t15 & vbCrLf & vbCrLf & t5

        If (FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            txtDefaultFolder.Text = FolderBrowserDialog1.SelectedPath

            Try
                If My.Settings.CurrentUser = "sys" Then
                    settings.Load(settingsXml)
                    settings.DocumentElement.ChildNodes.Item(9).Attributes(0).Value = txtDefaultFolder.Text
                    settings.Save(settingsXml)
                Else
                    settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                    settings.DocumentElement.ChildNodes.Item(9).Attributes(0).Value = txtDefaultFolder.Text
                    settings.Save(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
                End If

            Catch ex As Exception

            End Try


        End If

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        Dim r As New Random
        FolderBrowserDialog1.Description = t15 & vbCrLf & vbCrLf & t5

        ' If either box is empty the click does nothing and shows no message.
        If Not txtDefaultFolder.Text.Equals(String.Empty) AndAlso _
           Not txtDownloadName.Text.Equals(String.Empty) Then

            ' Forward slashes are turned into backslashes so the pattern can match, e.g.
            ' "C:/Downloads" and "a.mp4" give "C:\Downloads\a.mp4", which passes.
            If Not IsValidPath(txtDefaultFolder.Text.Replace("/", "\") & "\" & txtDownloadName.Text) Then
                MessageBox.Show(t20, t7, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return
            End If
            Dim frmDownloadobj As New frmDownload
            frmDownloadobj.sourceURL = txtUrlToDownload.Text
            ' The random non-negative prefix, as in "48213_a.mp4", varies the stored name between
            ' downloads. The same prefixed name is the key paired with the open-when-done flag.
            frmDownloadobj.downloadName = r.Next & "_" & txtDownloadName.Text
            frmDownloadobj.defaultFolder = txtDefaultFolder.Text
            frmDownloadobj.boolOpen = cb1Abrir.Checked
            frmDownloadobj.HostName = HostName
            frmDownloadobj._hashTable.Add(frmDownloadobj.downloadName, _
                                          cb1Abrir.Checked)
            ' The new frmDownload is never shown itself; only its pnCenter panel is reparented
            ' into frmDownloadContainer.pnLeft, docked to the top.
            frmDownloadobj.ToolTips()
            frmDownloadobj.translation()
            frmDownloadobj.tmDownload.Start()
            frmDownloadobj.getName(txtDownloadName.Text)
            frmDownloadobj.pnCenter.Dock = DockStyle.Top
            ' The container tracks only the most recently started downloader.
            frmDownloadContainer.downloader = frmDownloadobj.downloader
            frmDownloadContainer.pnLeft.Controls.Add(frmDownloadobj.pnCenter)
            frmDownloadContainer.translation()
            ' The tab's downloads button follows this download.
            If frmMain.frmBrowsers() IsNot Nothing Then frmMain.frmBrowsers().downloader = frmDownloadobj.downloader

            Dim d As New frmDownloadEffect
            ' MousePosition is in screen coordinates, so the effect starts where the cursor was at
            ' the click.
            d.startPoint = New Point(MousePosition.X, MousePosition.Y)
            d.Show()
            ' Closed, not hidden: Mono leaves the main window disabled after a hidden modal dialog,
            ' and a hidden default instance would open the next download with this one's fields.
            Me.Close()

        End If

    End Sub

    Private Function sizeChecked(ByVal targetH As Integer, _
                                 ByVal actualH As Integer) As Boolean
        ' Strictly greater: (300, 200) gives True, while (200, 200) gives False.
        If targetH > actualH Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub frmNdownload_FormClosing(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                         Handles Me.FormClosing

        If Not Me Is Nothing Then
            Me.Dispose()
            collectMe(Me)
        End If
    End Sub

    ''' <summary>
    ''' A vertical 90° brush fades from the theme colour at the top to white by 10% of the height,
    ''' then stays white. Because it is built on ClipRectangle, the gradient spans only the
    ''' repainted area.
    ''' </summary>
    Private Sub pn1_Paint(ByVal sender As System.Object, _
                          ByVal e As System.Windows.Forms.PaintEventArgs) Handles pn1.Paint

        Dim rect As Rectangle
        rect = e.ClipRectangle
        Dim rgb As New Drawing2D.ColorBlend
        Dim myPath As New Drawing2D.GraphicsPath
        ' Positions pair with colours: theme colour at 0, white at 0.1 and white at 1.0.
        rgb.Colors = New Color() {getNumberColor(My.Settings.numberColor), Color.White, Color.White}
        rgb.Positions = New Single() {0.0F, 0.1F, 1.0F}
        Dim myLinearGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        myLinearGradientBrush.InterpolationColors = rgb
        e.Graphics.FillRectangle(myLinearGradientBrush, rect)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

    End Sub

    Private Sub btnClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        btnClose.BackColor = getNumberColor(My.Settings.numberColor)

    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Maps 0 to gray, 1 to peach, 2 to green and 3 to blue. Any other value falls past End Select
    ''' and returns the default Color, which is Color.Empty.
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

    Private Sub pnB_Paint(ByVal sender As System.Object, _
                          ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnB.Paint
        Dim rect As Rectangle
        rect = e.ClipRectangle
        Dim rgb As New Drawing2D.ColorBlend
        Dim myPath As New Drawing2D.GraphicsPath
        ' The mirror of pn1: white down to 90% of the height, blending to the theme colour at the
        ' bottom edge.
        rgb.Colors = New Color() {Color.White, Color.White, getNumberColor(My.Settings.numberColor)}
        rgb.Positions = New Single() {0.0F, 0.9F, 1.0F}
        Dim myLinearGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Gainsboro, Color.Gainsboro, 90.0F)
        myLinearGradientBrush.InterpolationColors = rgb
        e.Graphics.FillRectangle(myLinearGradientBrush, rect)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
    End Sub

    ''' <summary>
    ''' Closing runs frmNdownload_FormClosing, the same path taken after a download starts.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A press anywhere on pn1 starts a window drag through MoveForm.
    ''' </summary>
    Private Sub pn1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pn1.MouseDown
        MoveForm()
    End Sub

End Class
