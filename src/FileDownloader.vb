Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Downloads one file at a time (http, https, file:// or a plain path) on a background thread, with
''' pause, resume and stop. Events are raised on the thread that called Start (through a hidden control
''' when it is a WinForms thread, else its SynchronizationContext), so WinForms handlers may touch controls.
''' </summary>
Public Class FileDownloader
    Implements IDisposable

    ''' <summary>How the last download ended.</summary>
    Public Enum DownloadResult
        None
        Succeeded
        Failed
        Stopped
    End Enum

    ''' <summary>Raised about four times a second while data arrives (only when SupportsProgress).</summary>
    Public Event ProgressChanged As EventHandler
    ''' <summary>Raised once when a download ends: finished, failed or stopped. Read Result and LastError.</summary>
    Public Event Completed As EventHandler

    Private lockDownload As New Object
    Private context As SynchronizationContext
    Private marshal As Control
    Private worker As Thread
    Private request As HttpWebRequest
    Private fileUrl As String
    Private localFile As String
    Private sizeTotal As Long = -1
    Private sizeDone As Long
    Private progress As Boolean
    Private busy As Boolean
    Private paused As Boolean
    Private stopAsked As Boolean
    Private workerActive As Boolean
    Private resuming As Boolean
    Private disposed As Boolean
    Private deleteAfterCancel As Boolean
    Private lastResult As DownloadResult = DownloadResult.None
    Private failure As Exception

    ''' <summary>
    ''' supportsProgress: True raises ProgressChanged while downloading; False raises only Completed
    ''' (the idle instances of frmBrowser, frmMain and frmNdownload only poll IsBusy/IsPaused).
    ''' </summary>
    Public Sub New(ByVal supportsProgress As Boolean)
        progress = supportsProgress
        context = SynchronizationContext.Current
    End Sub

    Public ReadOnly Property SupportsProgress As Boolean
        Get
            Return progress
        End Get
    End Property
    Public ReadOnly Property Url As String
        Get
            Return fileUrl
        End Get
    End Property
    Public ReadOnly Property FilePath As String
        Get
            Return localFile
        End Get
    End Property
    ''' <summary>True while a download runs (False while paused).</summary>
    Public ReadOnly Property IsBusy As Boolean
        Get
            SyncLock lockDownload
                Return busy AndAlso Not paused
            End SyncLock
        End Get
    End Property
    Public ReadOnly Property IsPaused As Boolean
        Get
            SyncLock lockDownload
                Return busy AndAlso paused
            End SyncLock
        End Get
    End Property
    ''' <summary>Total size in bytes, or -1 while unknown.</summary>
    Public ReadOnly Property TotalBytes As Long
        Get
            Return Interlocked.Read(sizeTotal)
        End Get
    End Property
    Public ReadOnly Property BytesDownloaded As Long
        Get
            Return Interlocked.Read(sizeDone)
        End Get
    End Property
    ''' <summary>0 to 100, or 0 while the total size is unknown.</summary>
    Public ReadOnly Property ProgressPercentage As Integer
        Get
            Dim t As Long = TotalBytes
            If t <= 0 Then Return 0
            Return CInt(Math.Min(100L, BytesDownloaded * 100L \ t))
        End Get
    End Property
    Public ReadOnly Property Result As DownloadResult
        Get
            Return lastResult
        End Get
    End Property
    ''' <summary>The error of a failed download (Result = Failed), else Nothing.</summary>
    Public ReadOnly Property LastError As Exception
        Get
            Return failure
        End Get
    End Property

    ''' <summary>
    ''' When True, a stopped download's partial file is deleted. Setting it after Stop still deletes it.
    ''' </summary>
    Public Property DeleteCompletedFilesAfterCancel As Boolean
        Get
            Return deleteAfterCancel
        End Get
        Set(ByVal value As Boolean)
            SyncLock lockDownload
                deleteAfterCancel = value
                If value AndAlso lastResult = DownloadResult.Stopped AndAlso Not workerActive Then DeletePartial()
            End SyncLock
        End Set
    End Property

    ''' <summary>Starts downloading url (http, https, file:// or a path) into the file path, replacing it.</summary>
    Public Sub Start(ByVal url As String, ByVal path As String)
        SyncLock lockDownload
            If busy Then Throw New InvalidOperationException("A download is already running.")
        End SyncLock
        WaitForWorker()
        If SynchronizationContext.Current IsNot Nothing Then context = SynchronizationContext.Current
        ' Mono's WindowsFormsSynchronizationContext posts to the first UI thread of the process only.
        If marshal Is Nothing AndAlso TypeOf SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
            marshal = New Control()
            marshal.CreateControl()
            If marshal.Handle = IntPtr.Zero Then marshal = Nothing
        End If
        fileUrl = url
        localFile = path
        Interlocked.Exchange(sizeTotal, -1L)
        Interlocked.Exchange(sizeDone, 0L)
        lastResult = DownloadResult.None
        failure = Nothing
        StartWorker(False)
    End Sub

    ''' <summary>Pauses a running download; the connection is closed and Resume continues from the bytes kept.</summary>
    Public Sub Pause()
        SyncLock lockDownload
            If Not busy OrElse paused Then Return
            paused = True
        End SyncLock
        AbortRequest()
    End Sub

    ''' <summary>Continues a paused download with a Range request, or from the start if the server ignores it.</summary>
    Public Sub [Resume]()
        SyncLock lockDownload
            If Not busy OrElse Not paused Then Return
        End SyncLock
        WaitForWorker()
        SyncLock lockDownload
            If Not busy OrElse Not paused Then Return
            paused = False
        End SyncLock
        StartWorker(True)
    End Sub

    ''' <summary>Stops a running or paused download; Completed follows with Result = Stopped.</summary>
    Public Sub [Stop]()
        Dim wasPausedIdle As Boolean
        SyncLock lockDownload
            If Not busy Then Return
            stopAsked = True
            wasPausedIdle = paused AndAlso Not workerActive
            If wasPausedIdle Then Finish(DownloadResult.Stopped, Nothing)
        End SyncLock
        If wasPausedIdle Then
            RaiseCompleted()
        Else
            AbortRequest()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If disposed Then Return
        [Stop]()
        disposed = True
        Try
            If marshal IsNot Nothing Then marshal.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StartWorker(ByVal fromKept As Boolean)
        SyncLock lockDownload
            busy = True
            paused = False
            stopAsked = False
            workerActive = True
            resuming = fromKept
        End SyncLock
        worker = New Thread(AddressOf Work)
        worker.IsBackground = True
        worker.Name = "FileDownloader"
        worker.Start()
    End Sub

    Private Sub WaitForWorker()
        Dim t As Thread = worker
        If t IsNot Nothing AndAlso t IsNot Thread.CurrentThread Then t.Join()
    End Sub

    Private Sub AbortRequest()
        Dim r As HttpWebRequest = request
        If r IsNot Nothing Then
            Try
                r.Abort()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>Must run inside SyncLock lockDownload.</summary>
    Private Sub Finish(ByVal endResult As DownloadResult, ByVal err As Exception)
        lastResult = endResult
        failure = err
        busy = False
        paused = False
        workerActive = False
        If endResult = DownloadResult.Stopped AndAlso deleteAfterCancel Then DeletePartial()
    End Sub

    Private Sub DeletePartial()
        Try
            If File.Exists(localFile) Then File.Delete(localFile)
        Catch ex As Exception
        End Try
    End Sub

    Private Function Interrupted() As Boolean
        SyncLock lockDownload
            Return stopAsked OrElse paused
        End SyncLock
    End Function

    Private Sub Work()
        Dim reachedEnd As Boolean = False
        Dim err As Exception = Nothing
        Try
            Dim offset As Long = 0
            If resuming AndAlso File.Exists(localFile) Then offset = New FileInfo(localFile).Length
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(localFile))
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            Dim source As Stream = Nothing
            Dim response As WebResponse = Nothing
            Try
                source = OpenSource(offset, response)
                Interlocked.Exchange(sizeDone, offset)
                Using fs As New FileStream(localFile, If(offset > 0, FileMode.Append, FileMode.Create), FileAccess.Write, FileShare.Read)
                    Dim buffer(65535) As Byte
                    Dim lastReport As DateTime = DateTime.MinValue
                    Do While Not Interrupted()
                        Dim n As Integer = source.Read(buffer, 0, buffer.Length)
                        If n <= 0 Then
                            reachedEnd = True
                            Exit Do
                        End If
                        fs.Write(buffer, 0, n)
                        Interlocked.Add(sizeDone, n)
                        If progress AndAlso (DateTime.UtcNow - lastReport).TotalMilliseconds >= 250 Then
                            lastReport = DateTime.UtcNow
                            Post(AddressOf RaiseProgressChanged)
                        End If
                    Loop
                End Using
            Finally
                If source IsNot Nothing Then source.Dispose()
                If response IsNot Nothing Then response.Close()
                request = Nothing
            End Try
            If reachedEnd AndAlso TotalBytes >= 0 AndAlso BytesDownloaded < TotalBytes Then
                reachedEnd = False
                Throw New IOException("The connection closed before the whole file arrived.")
            End If
            If reachedEnd AndAlso TotalBytes < 0 Then Interlocked.Exchange(sizeTotal, BytesDownloaded)
        Catch ex As Exception
            err = ex
        End Try

        SyncLock lockDownload
            If stopAsked Then
                Finish(DownloadResult.Stopped, Nothing)
            ElseIf reachedEnd Then
                Finish(DownloadResult.Succeeded, Nothing)
            ElseIf paused Then
                workerActive = False
                Return
            Else
                If err Is Nothing Then err = New IOException("The download ended unexpectedly.")
                Finish(DownloadResult.Failed, err)
            End If
        End SyncLock
        If progress Then Post(AddressOf RaiseProgressChanged)
        RaiseCompleted()
    End Sub

    ''' <summary>Opens the source at offset; sets offset to 0 when it must start over and sets sizeTotal.</summary>
    Private Function OpenSource(ByRef offset As Long, ByRef response As WebResponse) As Stream
        Dim u As Uri = Nothing
        Dim isUri As Boolean = Uri.TryCreate(fileUrl, UriKind.Absolute, u)
        If isUri AndAlso (u.Scheme = Uri.UriSchemeHttp OrElse u.Scheme = Uri.UriSchemeHttps) Then
            Return OpenHttp(u, offset, response, True)
        End If
        If Not isUri OrElse u.IsFile Then
            Dim local As String = fileUrl
            If isUri Then local = u.LocalPath
            Dim fs As New FileStream(local, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Interlocked.Exchange(sizeTotal, fs.Length)
            If offset > fs.Length Then offset = 0
            fs.Seek(offset, SeekOrigin.Begin)
            Return fs
        End If
        Throw New NotSupportedException("Unsupported address: " & fileUrl)
    End Function

    Private Function OpenHttp(ByVal u As Uri, ByRef offset As Long, ByRef response As WebResponse, ByVal allowRetry As Boolean) As Stream
        Dim req As HttpWebRequest = CType(WebRequest.Create(u), HttpWebRequest)
        req.UserAgent = "Mozilla/5.0 (Bellanex)"
        req.AllowAutoRedirect = True
        req.Timeout = 30000
        req.ReadWriteTimeout = 30000
        If offset > 0 Then req.AddRange(offset)
        request = req
        If Interrupted() Then Throw New OperationCanceledException()
        Dim resp As HttpWebResponse = Nothing
        Try
            resp = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As WebException
            ' A range the server cannot give (the kept part is not shorter than its file): the file
            ' is asked for once more from the start.
            If offset > 0 AndAlso allowRetry AndAlso ex.Response IsNot Nothing AndAlso
                CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.RequestedRangeNotSatisfiable Then
                ex.Response.Close()
                offset = 0
                Return OpenHttp(u, offset, response, False)
            End If
            Throw
        End Try
        response = resp
        If offset > 0 AndAlso resp.StatusCode = HttpStatusCode.PartialContent Then
            Dim range As String = resp.Headers("Content-Range")
            If range Is Nothing Then range = ""
            Dim slash As Integer = range.LastIndexOf("/"c)
            Dim full As Long
            If slash >= 0 AndAlso Long.TryParse(range.Substring(slash + 1), full) Then
                Interlocked.Exchange(sizeTotal, full)
            ElseIf resp.ContentLength >= 0 Then
                Interlocked.Exchange(sizeTotal, offset + resp.ContentLength)
            Else
                Interlocked.Exchange(sizeTotal, -1L)
            End If
        Else
            offset = 0
            Interlocked.Exchange(sizeTotal, resp.ContentLength)
        End If
        Return resp.GetResponseStream()
    End Function

    Private Sub RaiseProgressChanged()
        RaiseEvent ProgressChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub RaiseCompletedNow()
        RaiseEvent Completed(Me, EventArgs.Empty)
    End Sub

    Private Sub RaiseCompleted()
        Post(AddressOf RaiseCompletedNow)
    End Sub

    ''' <summary>Runs action on the thread that called Start (at once when there is none).</summary>
    Private Sub Post(ByVal action As MethodInvoker)
        If disposed Then Return
        If marshal IsNot Nothing Then
            Try
                marshal.BeginInvoke(New SendOrPostCallback(AddressOf RunPosted), action)
            Catch ex As Exception
            End Try
        ElseIf context Is Nothing Then
            action()
        Else
            context.Post(AddressOf RunPosted, action)
        End If
    End Sub

    Private Sub RunPosted(ByVal action As Object)
        If Not disposed Then CType(action, MethodInvoker)()
    End Sub
End Class
