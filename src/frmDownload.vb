Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Globalization
Imports System.Resources
Imports System.Security.Cryptography

''' <summary>
''' Downloads sourceURL into defaultFolder\downloadName with progress, pause, resume and cancel, opens
''' the file when boolOpen, and adds the finished download to Data\Sys\DLhistory.xml. Its pnCenter can be
''' docked into frmDownloadContainer.pnLeft.
''' </summary>
Public Class frmDownload

    ''' <summary>
    ''' When this is still empty at the timer tick, startDownload returns at once and nothing is
    ''' downloaded.
    ''' </summary>
    Public sourceURL As String = String.Empty
    ''' <summary>
    ''' If the caller leaves this empty, startDownload derives it from titleVideo or the URL and
    ''' makes it unique. A name the caller sets is used as given, even when a file of that name
    ''' already exists.
    ''' </summary>
    Public downloadName As String = String.Empty
    ''' <summary>
    ''' When this is empty, startDownload fills it from getDefaultFolder before building filePath.
    ''' </summary>
    Public defaultFolder As String = String.Empty
    ''' <summary>
    ''' When this is True, the file opens after a successful download. A True entry in _hashTable
    ''' for downloadName does the same.
    ''' </summary>
    Public boolOpen As Boolean
    ''' <summary>
    ''' When empty, startDownload takes the URL's host. It is shown after t11 and stored as the
    ''' WebSite attribute in the history.
    ''' </summary>
    Public HostName As String = String.Empty
    Public titleVideo As String = String.Empty
    ''' <summary>
    ''' Keyed by downloadName. Only a value that converts to True asks downloader_Completed to open
    ''' the file.
    ''' </summary>
    Public _hashTable As New Hashtable
    ''' <summary>
    ''' WithEvents connects the ProgressChanged and Completed handlers below. Docking hands the same
    ''' instance to frmDownloadContainer.
    ''' </summary>
    Friend WithEvents downloader As New FileDownloader(True)

    ''' <summary>
    ''' addHistory creates the Data\Sys folder and this file when they are missing.
    ''' </summary>
    Friend historyXmlDL As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\DLhistory.xml"
    Friend settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    ''' <summary>
    ''' For any user other than "sys", getDefaultFolder reads pathUser\&lt;CurrentUser&gt;Load.xml.
    ''' </summary>
    Friend pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"
    ''' <summary>
    ''' Set once in startDownload. showEnd, openFile and addHistory all read it, so it names the
    ''' real target file.
    ''' </summary>
    Private filePath As String = String.Empty
    ''' <summary>
    ''' Keeps startDownload to a single run. It also stops Load from restarting the timer and stops
    ''' translation from overwriting the progress text.
    ''' </summary>
    Private started As Boolean

    ''' <summary>
    ''' These are English defaults that translation replaces. They are kept as fields because the
    ''' progress, pause and end handlers rebuild label text from them later.
    ''' </summary>
    Dim t1 As String = "Downloading..."
    Dim t2 As String = "of"
    Dim t3 As String = "Remaining percentage:"
    Dim t4 As String = "Downloaded"
    Dim t5 As String = "Download cancelled"
    Dim t6 As String = "Download failed"
    Dim t7 As String = "Paused"
    Dim t8 As String = "Do you want to cancel the download?"
    Dim t9 As String = "Cancel download"
    Dim t10 As String = "File doesn't exist or it was removed"
    Dim t11 As String = "From site"
    Dim t12 As String = "Saved as "
    Dim t13 As String = "Pause"
    Dim t14 As String = "Resume"
    Dim t15 As String = "Open file"
    Dim t16 As String = "Dock"
    Dim t17 As String = "Cancel"

    ''' <summary>
    ''' Builds three 16x16 down-arrow icons into imgDownload, at indexes 0, 1 and 2 in the order
    ''' gray, forest green and steel blue.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Dim colors() As Color = {Color.Gray, Color.ForestGreen, Color.SteelBlue}
        For Each c As Color In colors
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp), b As New SolidBrush(c)
                ' A shaft 4 wide from y 1 to 9, plus a triangle from (2,8)-(14,8) to a tip at
                ' (8,14), so the arrow points down.
                g.FillRectangle(b, 6, 1, 4, 8)
                g.FillPolygon(b, New Point() {New Point(2, 8), New Point(14, 8), New Point(8, 14)})
            End Using
            imgDownload.Images.Add(bmp)
        Next
    End Sub

    Private Sub frmDownload_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The UI culture is set before translation, so the ResourceManager lookups resolve against
        ' My.Settings.CurrentCulture.
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
        translation()
        ' The download is not started here. It begins on the first tmDownload tick, after the form
        ' has finished loading.
        If Not started Then tmDownload.Start()
    End Sub

    Friend Sub translation()
        Dim rm As New ResourceManager("Bellanex.Download", GetType(frmDownload).Assembly)
        Me.Text = rm.GetString("Download Manager")
        t1 = rm.GetString("Downloading...") : t2 = rm.GetString("of") : t3 = rm.GetString("Remaining percentage:")
        t4 = rm.GetString("Downloaded") : t5 = rm.GetString("Download cancelled") : t6 = rm.GetString("Download failed")
        t7 = rm.GetString("Paused") : t8 = rm.GetString("Do you want to cancel the download?")
        t9 = rm.GetString("Cancel download") : t10 = rm.GetString("File doesn't exist or it was removed")
        t11 = rm.GetString("From site") : t12 = rm.GetString("Saved as ") : t13 = rm.GetString("Pause")
        t14 = rm.GetString("Resume") : t15 = rm.GetString("Open file") : t16 = rm.GetString("Dock") : t17 = rm.GetString("Cancel")
        ' The button text follows the current state, so translating again while paused still shows
        ' Resume.
        btnPause.Text = If(downloader.IsPaused, t14, t13)
        btnCancel.Text = t17
        btnOpen.Text = t15
        btnDockDownload.Text = t16
        ' Once started, the label holds progress or end text, which resetting it would erase.
        If Not started Then lblFileProgressDetails.Text = t1
        If HostName <> String.Empty Then lblHost.Text = t11 & " " & HostName
        ToolTips()
    End Sub

    Friend Sub ToolTips()
        tt1.SetToolTip(btnPause, t13 & " / " & t14)
        tt1.SetToolTip(btnCancel, t9)
        tt1.SetToolTip(btnOpen, t15)
        tt1.SetToolTip(btnDockDownload, t16)
    End Sub

    ''' <summary>Shows name as the download's title and returns it.</summary>
    Friend Function getName(ByVal name As String) As String
        lblFileName.Text = name
        Return name
    End Function

    Private Sub tmDownload_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmDownload.Tick
        ' The timer is used one-shot: stopping it first keeps a later tick from reaching
        ' startDownload again.
        tmDownload.Stop()
        ' When pnCenter has already been moved out of this form (docked), the dock button is
        ' hidden.
        If pnCenter.Parent IsNot Me Then btnDockDownload.Visible = False
        startDownload()
    End Sub

    Private Sub startDownload()
        If started OrElse String.IsNullOrEmpty(sourceURL) Then Return
        started = True
        If String.IsNullOrEmpty(defaultFolder) Then defaultFolder = getDefaultFolder()
        If String.IsNullOrEmpty(downloadName) Then
            downloadName = cleanName(If(String.IsNullOrEmpty(titleVideo), nameFromUrl(sourceURL), titleVideo))
            filePath = uniquePath(Path.Combine(defaultFolder, downloadName))
            downloadName = Path.GetFileName(filePath)
        Else
            filePath = Path.Combine(defaultFolder, downloadName)
        End If
        ' A title set earlier through getName is kept.
        If lblFileName.Text = String.Empty Then getName(downloadName)
        If HostName = String.Empty Then HostName = hostOf(sourceURL)
        lblHost.Text = t11 & " " & HostName
        ' Exceptions thrown while starting are reported as Failed through showEnd, the same path
        ' that Completed results take.
        Try
            downloader.Start(sourceURL, filePath)
            btnPause.Enabled = True : btnCancel.Enabled = True
        Catch ex As Exception
            showEnd(FileDownloader.DownloadResult.Failed, ex)
        End Try
    End Sub

    Private Sub downloader_ProgressChanged(ByVal sender As Object, ByVal e As EventArgs) Handles downloader.ProgressChanged
        ' Progress events that arrive when the downloader is not busy, for example after a pause
        ' or stop, are ignored.
        If Not downloader.IsBusy Then Return
        Dim total As Long = downloader.TotalBytes
        ' With an unknown total (0 or less), a marquee and bytes-so-far are shown. Example:
        ' 5242880 of 10485760 bytes at 50% reads "Downloading... 5 MB of 10 MB (50%)   Remaining
        ' percentage: 50%".
        If total > 0 Then
            pbDownload.Style = ProgressBarStyle.Continuous
            pbDownload.Value = downloader.ProgressPercentage
            lblFileProgressDetails.Text = String.Format("{0} {1} {2} {3} ({4}%)   {5} {6}%", t1, sizeText(downloader.BytesDownloaded),
                                                        t2, sizeText(total), downloader.ProgressPercentage, t3, 100 - downloader.ProgressPercentage)
        Else
            pbDownload.Style = ProgressBarStyle.Marquee
            lblFileProgressDetails.Text = t1 & " " & sizeText(downloader.BytesDownloaded)
        End If
    End Sub

    Private Sub downloader_Completed(ByVal sender As Object, ByVal e As EventArgs) Handles downloader.Completed
        ' showEnd runs for every result, but history and auto-open happen only after success.
        showEnd(downloader.Result, downloader.LastError)
        If downloader.Result <> FileDownloader.DownloadResult.Succeeded Then Return
        addHistory()
        ' ContainsKey is checked first, so a download with no table entry depends on boolOpen
        ' alone.
        If boolOpen OrElse (_hashTable.ContainsKey(downloadName) AndAlso CBool(_hashTable(downloadName))) Then openFile()
    End Sub

    ''' <summary>Shows how the download ended and sets the buttons.</summary>
    Private Sub showEnd(ByVal result As FileDownloader.DownloadResult, ByVal err As Exception)
        ' Both buttons are disabled for every outcome, since nothing is left to pause or cancel.
        btnPause.Enabled = False : btnCancel.Enabled = False
        pbDownload.Style = ProgressBarStyle.Continuous
        Select Case result
            Case FileDownloader.DownloadResult.Succeeded
                pbDownload.Value = 100
                btnOpen.Enabled = True
                ' A negative TotalBytes appears as "?" here, through sizeText.
                lblFileProgressDetails.Text = t4 & " " & sizeText(downloader.TotalBytes) & "   " & t12 & filePath
            Case FileDownloader.DownloadResult.Stopped
                lblFileProgressDetails.Text = t5
            Case Else
                ' Failed and any other non-success, non-stop result show in red. The exception
                ' message is appended only when one was passed.
                lblFileProgressDetails.ForeColor = Color.Firebrick
                lblFileProgressDetails.Text = t6 & ": " & If(err Is Nothing, String.Empty, err.Message)
        End Select
    End Sub

    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPause.Click
        ' Paused is checked before busy. If the downloader is neither paused nor busy, the click
        ' does nothing.
        If downloader.IsPaused Then
            downloader.Resume()
            btnPause.Text = t13
            lblFileProgressDetails.Text = t1
        ElseIf downloader.IsBusy Then
            downloader.Pause()
            btnPause.Text = t14
            lblFileProgressDetails.Text = t7 & "   " & sizeText(downloader.BytesDownloaded) & " " & t2 & " " & sizeText(downloader.TotalBytes)
        End If
    End Sub

    ''' <summary>Asks, then stops the download and deletes the partial file.</summary>
    Private Function cancelDownload() As Boolean
        ' With nothing running or paused, it returns True without asking, so a close can go ahead.
        If Not (downloader.IsBusy OrElse downloader.IsPaused) Then Return True
        ' Answering No leaves the download running and returns False, which makes FormClosing
        ' cancel the close.
        If MessageBox.Show(t8, t9, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return False
        ' This is set before Stop so that the stop removes the partial file.
        downloader.DeleteCompletedFilesAfterCancel = True
        downloader.Stop()
        Return True
    End Function

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        cancelDownload()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
        openFile()
    End Sub

    Private Sub openFile()
        ' The file may have been moved or deleted since the download finished.
        If Not File.Exists(filePath) Then
            MessageBox.Show(t10, t15, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Try
            ' Mono opens no file through the shell: xdg-open is the desktop's opener there.
            If Path.DirectorySeparatorChar = "/"c Then Process.Start("xdg-open", """" & filePath & """") Else Process.Start(filePath)
        Catch ex As Exception
            ' Launch errors are shown to the user instead of propagating out of the click or
            ' Completed handler.
            MessageBox.Show(ex.Message, t15, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>Moves pnCenter into frmDownloadContainer.pnLeft (as frmNdownload does) and shows it.</summary>
    Private Sub btnDockDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDockDownload.Click
        ' Only pnCenter moves. This form's handlers keep updating the moved controls, so the form
        ' is hidden and not closed.
        btnDockDownload.Visible = False
        pnCenter.Dock = DockStyle.Top
        ' The container receives the same downloader so it can poll this download's state.
        frmDownloadContainer.downloader = downloader
        frmDownloadContainer.pnLeft.Controls.Add(pnCenter)
        frmDownloadContainer.translation()
        ' Polling stops whenever the list empties and the window hides.
        frmDownloadContainer.tmStatus.Start()
        frmDownloadContainer.Show()
        Me.Hide()
    End Sub

    Private Sub frmDownload_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Once pnCenter is docked elsewhere, closing skips the prompt and the dispose, leaving the
        ' download to the container.
        If pnCenter.Parent IsNot Me Then Return
        ' The downloader is disposed only after the user confirms cancelling or when nothing was
        ' running.
        If Not cancelDownload() Then e.Cancel = True Else downloader.Dispose()
    End Sub

    ''' <summary>Folder of settings node 9 (folderfilesDL), else the user's Downloads or Documents folder.</summary>
    Private Function getDefaultFolder() As String
        Try
            Dim settings As New XmlDocument
            ' The user "sys" reads the shared settings.xml; any other user reads their own
            ' Load.xml.
            If My.Settings.CurrentUser = "sys" Then
                settings.Load(settingsXml)
            Else
                settings.Load(pathUser & "\" & My.Settings.CurrentUser & "Load.xml")
            End If
            ' A missing file, too few child nodes or no attribute all throw, and the empty Catch
            ' falls through to the fallback folders.
            Dim folder As String = settings.DocumentElement.ChildNodes.Item(9).Attributes(0).Value
            If folder <> String.Empty Then Return folder
        Catch
        End Try
        ' The profile's Downloads folder is used if it exists, otherwise Documents.
        Dim downloads As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        If Directory.Exists(downloads) Then Return downloads
        Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
    End Function

    Private Shared Function nameFromUrl(ByVal url As String) As String
        Try
            Dim name As String = Path.GetFileName(Uri.UnescapeDataString(New Uri(url).AbsolutePath))
            If name <> String.Empty Then Return name
        Catch
        End Try
        Return "MyFile"
    End Function

    Private Shared Function hostOf(ByVal url As String) As String
        Try
            ' An unparsable URL gives an empty host, so lblHost shows t11 followed by a space
            ' only.
            Return New Uri(url).Host
        Catch
            Return String.Empty
        End Try
    End Function

    Private Shared Function cleanName(ByVal name As String) As String
        ' The fixed set adds characters that are invalid on Windows to the platform's own list.
        ' For example, "a:b?.mp4" becomes "a_b_.mp4". A name that trims to empty becomes "MyFile".
        For Each c As Char In Path.GetInvalidFileNameChars().Concat("\/:*?""<>|")
            name = name.Replace(c, "_"c)
        Next
        Return If(name.Trim() = String.Empty, "MyFile", name.Trim())
    End Function

    ''' <summary>"a.zip" becomes "a (1).zip" when a file of that name already exists.</summary>
    Private Shared Function uniquePath(ByVal p As String) As String
        ' Each candidate is built from the original p, so suffixes do not stack: "a (1).zip", then
        ' "a (2).zip", and so on.
        Dim n As Integer = 1, result As String = p
        While File.Exists(result)
            result = Path.Combine(Path.GetDirectoryName(p), Path.GetFileNameWithoutExtension(p) & " (" & n & ")" & Path.GetExtension(p))
            n += 1
        End While
        Return result
    End Function

    Private Shared Function sizeText(ByVal bytes As Long) As String
        ' Units step by 1024. For example, 1536 gives "1.5 KB" and 3407872 gives "3.25 MB".
        If bytes < 0 Then Return "?"
        If bytes < 1024 Then Return bytes & " B"
        If bytes < 1048576 Then Return (bytes / 1024.0).ToString("0.#") & " KB"
        If bytes < 1073741824 Then Return (bytes / 1048576.0).ToString("0.##") & " MB"
        Return (bytes / 1073741824.0).ToString("0.##") & " GB"
    End Function

    Private Shared Function MD5Hash(ByVal value As String) As Byte()
        ' The key is read as ASCII, and its 16-byte MD5 digest becomes the TripleDES key.
        Using md5 As New MD5CryptoServiceProvider
            Return md5.ComputeHash(Encoding.ASCII.GetBytes(value))
        End Using
    End Function

    ''' <summary>TripleDES ECB with MD5(key), Base64: the scheme the readers of the Data\Sys files use.</summary>
    Private Shared Function Encrypt(ByVal text As String, ByVal key As String) As String
        Using des As New TripleDESCryptoServiceProvider
            des.Key = MD5Hash(key)
            ' ECB uses no IV, so the same text and key always give the same Base64 output.
            des.Mode = CipherMode.ECB
            Dim buffer As Byte() = Encoding.UTF8.GetBytes(text)
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))
        End Using
    End Function

    ''' <summary>
    ''' Adds item UserName (encrypted, key "outp9073"), Name, Size, Date (yyyy-MM-dd HH:mm:ss), Folder,
    ''' WebSite (host) and URL as the first child of the root (created as "downloads" when missing).
    ''' </summary>
    Private Sub addHistory()
        ' Any failure here is only written to debug output; the download itself still counts as
        ' finished.
        Try
            Dim doc As New XmlDocument
            If File.Exists(historyXmlDL) Then
                doc.Load(historyXmlDL)
            Else
                Dim sysDir As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys"
                If Not Directory.Exists(sysDir) Then Directory.CreateDirectory(sysDir)
                ' A new history document gets a UTF-8 declaration and an empty "downloads" root.
                doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
                doc.AppendChild(doc.CreateElement("downloads"))
            End If
            Dim item As XmlElement = doc.CreateElement("item")
            ' A CurrentUser of Nothing is encrypted as an empty string.
            item.SetAttribute("UserName", Encrypt(If(My.Settings.CurrentUser, String.Empty), "outp9073"))
            item.SetAttribute("Name", Path.GetFileName(filePath))
            ' Size is stored as display text such as "3.25 MB", not as a byte count.
            item.SetAttribute("Size", sizeText(downloader.TotalBytes))
            ' The invariant culture keeps the stored date format the same whatever the UI culture
            ' is.
            item.SetAttribute("Date", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
            item.SetAttribute("Folder", Path.GetDirectoryName(filePath))
            item.SetAttribute("WebSite", HostName)
            item.SetAttribute("URL", sourceURL)
            ' Inserting before the first child keeps the newest download at the top of the file.
            doc.DocumentElement.InsertBefore(item, doc.DocumentElement.FirstChild)
            doc.Save(historyXmlDL)
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

End Class
