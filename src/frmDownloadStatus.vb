Imports System.IO
Imports System.Net
Imports System.ComponentModel
Imports System.Resources
Imports System.Threading

Public Class frmDownloadStatus
    Friend targetFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\BellanexUpdate.exe"
    Friend urlLink As String
    Friend updateDes As String
    Dim webClient As New System.Net.WebClient()
    Dim t1 As String = "Downloaded"
    Dim t2 As String = "Do you want to install right now this update?"
    Dim t3 As String = "Install update"
    ''' <summary>
    ''' Called from Load after the UI culture is set, so each GetString lookup resolves against that
    ''' culture; the English text itself is the resource key, and the three message fields take the
    ''' localized values.
    ''' </summary>
    Friend Sub translation() 'FORM BINARY
        Dim resourceManager As New ResourceManager("Bellanex.DownloadStatus", GetType(frmDownloadStatus).Assembly)
        Me.Text = resourceManager.GetString("Download Status")
        btnCancelar.Text = resourceManager.GetString("Cancel")
        t1 = resourceManager.GetString("Downloaded...")
        t2 = resourceManager.GetString("Do you want to install right now this update?")
        t3 = resourceManager.GetString("Install update")
        lblUpdateDes.Text = resourceManager.GetString("What's new in this update?")
    End Sub
    Private Sub frmDownloadStatus_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Splits the pipe-separated notes and appends each piece plus CRLF to any existing text, so
    ''' "Fix A|Fix B" becomes two lines; an empty string adds nothing.
    ''' </summary>
    Private Sub translateUpdate(ByVal st As String)
        If Not st.Equals(String.Empty) Then
            Dim array() As String = st.Split("|"c)
            For Each s As String In array
                txtNew.Text += s & vbCrLf
            Next
        End If
    End Sub
    Private Sub frmDownloadStatus_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.CurrentCulture)
        translation()
        ' An empty urlLink leaves the form open with no download started; both Friend fields must
        ' be assigned before the form is shown.
        If Not urlLink.Equals(String.Empty) Then
            If Not updateDes.Equals(String.Empty) Then
                translateUpdate(updateDes)
            End If
            ' The download is started from the timer tick rather than here, so the form finishes
            ' loading and is displayed before the transfer begins.
            tmr1.Start()
            pb1.MarqueeAnimationSpeed = 30
            pb1.Style = ProgressBarStyle.Marquee
        End If
    End Sub
    Private Sub tmr1_Tick(sender As System.Object, e As System.EventArgs) Handles tmr1.Tick
        ' Stopping first makes the tick run only once.
        tmr1.Stop()
        ' Any earlier file at the target path is removed so the download writes a fresh copy.
        If File.Exists(targetFile) Then
            File.Delete(targetFile)
        End If
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        ' Uses the system default proxy, authenticated with the current user's credentials.
        proxy.Credentials = CredentialCache.DefaultCredentials
        webClient.Proxy = proxy
        webClient.DownloadFileAsync(New Uri(urlLink), targetFile)
        AddHandler webClient.DownloadFileCompleted, AddressOf Completed
        AddHandler webClient.DownloadProgressChanged, AddressOf ProgressChanged
    End Sub
    Private Sub ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' Sizes are divided by 1,000,000 (decimal MB): 2,500,000 of 10,000,000 bytes shows "2.5MB
        ' / 10MB"; with "##.##", a value under 1 has no leading zero, e.g. ".5".
        lblStatus.Text = String.Format(t1 + " {0}MB / {1}MB", (e.BytesReceived / 1000000).ToString("##.##"), (e.TotalBytesToReceive / 1000000).ToString("##.##"))
        Me.Text = String.Format(t1 + " {0}%", e.ProgressPercentage)
    End Sub
    Private Sub Completed(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' A cancellation closes silently; only a real error is reported before closing.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            If Not e.Cancelled AndAlso e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message, t3, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Me.Close()
            Return
        End If
        ' On Yes, the downloaded installer is launched if present and this process is then killed
        ' at once, skipping normal form shutdown; on No the form just closes.
        If MessageBox.Show(t2, t3, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If File.Exists(targetFile) Then
                System.Diagnostics.Process.Start(targetFile)
            End If
            System.Diagnostics.Process.GetCurrentProcess().Kill()
        End If
        Me.Close()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As System.EventArgs) Handles btnCancelar.Click
        ' Cancelling raises Completed with Cancelled set, which also closes the form.
        webClient.CancelAsync()
        webClient.Dispose()
        Me.Close()
    End Sub
    Private Sub frmDownloadStatus_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by any route, including Escape, cancels a download still in progress.
        webClient.CancelAsync()
        webClient.Dispose()
        If Not Me Is Nothing Then
            MyBase.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
