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

    Private ReadOnly _lock As New Object
    Private _context As SynchronizationContext
    Private _marshal As Control
    Private _thread As Thread
    Private _request As HttpWebRequest
    Private _url As String, _path As String
    Private _total As Long = -1, _done As Long
    Private _busy As Boolean, _paused As Boolean, _stopAsked As Boolean, _workerActive As Boolean
    Private _disposed As Boolean, _deleteAfterCancel As Boolean
    Private _result As DownloadResult = DownloadResult.None
    Private _error As Exception

    ''' <summary>
    ''' supportsProgress: True raises ProgressChanged while downloading; False raises only Completed
    ''' (the idle instances of frmBrowser, frmMain and frmNdownload only poll IsBusy/IsPaused).
    ''' </summary>
    Public Sub New(ByVal supportsProgress As Boolean)
        Me.SupportsProgress = supportsProgress
        _context = SynchronizationContext.Current
    End Sub

    Public ReadOnly Property SupportsProgress As Boolean
    Public ReadOnly Property Url As String
        Get
            Return _url
        End Get
    End Property
    Public ReadOnly Property FilePath As String
        Get
            Return _path
        End Get
    End Property
    ''' <summary>True while a download runs (False while paused).</summary>
    Public ReadOnly Property IsBusy As Boolean
        Get
            SyncLock _lock
                Return _busy AndAlso Not _paused
            End SyncLock
        End Get
    End Property
    Public ReadOnly Property IsPaused As Boolean
        Get
            SyncLock _lock
                Return _busy AndAlso _paused
            End SyncLock
        End Get
    End Property
    ''' <summary>Total size in bytes, or -1 while unknown.</summary>
    Public ReadOnly Property TotalBytes As Long
        Get
            Return Interlocked.Read(_total)
        End Get
    End Property
    Public ReadOnly Property BytesDownloaded As Long
        Get
            Return Interlocked.Read(_done)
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
            Return _result
        End Get
    End Property
    ''' <summary>The error of a failed download (Result = Failed), else Nothing.</summary>
    Public ReadOnly Property LastError As Exception
        Get
            Return _error
        End Get
    End Property

    ''' <summary>
    ''' When True, a stopped download's partial file is deleted. Setting it after Stop still deletes it.
    ''' </summary>
    Public Property DeleteCompletedFilesAfterCancel As Boolean
        Get
            Return _deleteAfterCancel
        End Get
        Set(ByVal value As Boolean)
            SyncLock _lock
                _deleteAfterCancel = value
                If value AndAlso _result = DownloadResult.Stopped AndAlso Not _workerActive Then DeletePartial()
            End SyncLock
        End Set
    End Property

    ''' <summary>Starts downloading url (http, https, file:// or a path) into the file path, replacing it.</summary>
    Public Sub Start(ByVal url As String, ByVal path As String)
        If _disposed Then Throw New ObjectDisposedException(NameOf(FileDownloader))
        If String.IsNullOrEmpty(url) Then Throw New ArgumentException("No URL to download.", NameOf(url))
        If String.IsNullOrEmpty(path) Then Throw New ArgumentException("No file to save to.", NameOf(path))
        SyncLock _lock
            If _busy Then Throw New InvalidOperationException("A download is already running.")
        End SyncLock
        WaitForWorker()
        If SynchronizationContext.Current IsNot Nothing Then _context = SynchronizationContext.Current
        ' Mono's WindowsFormsSynchronizationContext posts to the first UI thread of the process only.
        If _marshal Is Nothing AndAlso TypeOf SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
            _marshal = New Control()
            _marshal.CreateControl()
            If _marshal.Handle = IntPtr.Zero Then _marshal = Nothing
        End If
        _url = url : _path = path
        Interlocked.Exchange(_total, -1L) : Interlocked.Exchange(_done, 0L)
        _result = DownloadResult.None : _error = Nothing
        StartWorker(False)
    End Sub

    ''' <summary>Pauses a running download; the connection is closed and Resume continues from the bytes kept.</summary>
    Public Sub Pause()
        SyncLock _lock
            If Not _busy OrElse _paused Then Return
            _paused = True
        End SyncLock
        AbortRequest()
    End Sub

    ''' <summary>Continues a paused download with a Range request, or from the start if the server ignores it.</summary>
    Public Sub [Resume]()
        SyncLock _lock
            If Not _busy OrElse Not _paused Then Return
        End SyncLock
        WaitForWorker()
        SyncLock _lock
            If Not _busy OrElse Not _paused Then Return
            _paused = False
        End SyncLock
        StartWorker(True)
    End Sub

    ''' <summary>Stops a running or paused download; Completed follows with Result = Stopped.</summary>
    Public Sub [Stop]()
        Dim wasPausedIdle As Boolean
        SyncLock _lock
            If Not _busy Then Return
            _stopAsked = True
            wasPausedIdle = _paused AndAlso Not _workerActive
            If wasPausedIdle Then Finish(DownloadResult.Stopped, Nothing)
        End SyncLock
        If wasPausedIdle Then RaiseCompleted() Else AbortRequest()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _disposed Then Return
        [Stop]()
        _disposed = True
        Try
            If _marshal IsNot Nothing Then _marshal.Dispose()
        Catch
        End Try
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub StartWorker(ByVal resuming As Boolean)
        SyncLock _lock
            _busy = True : _paused = False : _stopAsked = False : _workerActive = True
        End SyncLock
        _thread = New Thread(Sub() Work(resuming)) With {.IsBackground = True, .Name = "FileDownloader"}
        _thread.Start()
    End Sub

    Private Sub WaitForWorker()
        Dim t As Thread = _thread
        If t IsNot Nothing AndAlso t IsNot Thread.CurrentThread Then t.Join()
    End Sub

    Private Sub AbortRequest()
        Dim r As HttpWebRequest = _request
        If r IsNot Nothing Then
            Try
                r.Abort()
            Catch
            End Try
        End If
    End Sub

    ''' <summary>Must run inside SyncLock _lock.</summary>
    Private Sub Finish(ByVal result As DownloadResult, ByVal err As Exception)
        _result = result : _error = err
        _busy = False : _paused = False : _workerActive = False
        If result = DownloadResult.Stopped AndAlso _deleteAfterCancel Then DeletePartial()
    End Sub

    Private Sub DeletePartial()
        Try
            If File.Exists(_path) Then File.Delete(_path)
        Catch
        End Try
    End Sub

    Private Function Interrupted() As Boolean
        SyncLock _lock
            Return _stopAsked OrElse _paused
        End SyncLock
    End Function

    Private Sub Work(ByVal resuming As Boolean)
        Dim reachedEnd As Boolean = False
        Dim err As Exception = Nothing
        Try
            Dim offset As Long = 0
            If resuming AndAlso File.Exists(_path) Then offset = New FileInfo(_path).Length
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(_path))
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            Dim source As Stream = Nothing, response As WebResponse = Nothing
            Try
                source = OpenSource(offset, response)
                Interlocked.Exchange(_done, offset)
                Using fs As New FileStream(_path, If(offset > 0, FileMode.Append, FileMode.Create), FileAccess.Write, FileShare.Read)
                    Dim buffer(65535) As Byte
                    Dim lastReport As DateTime = DateTime.MinValue
                    Do While Not Interrupted()
                        Dim n As Integer = source.Read(buffer, 0, buffer.Length)
                        If n <= 0 Then reachedEnd = True : Exit Do
                        fs.Write(buffer, 0, n)
                        Interlocked.Add(_done, n)
                        If SupportsProgress AndAlso (DateTime.UtcNow - lastReport).TotalMilliseconds >= 250 Then
                            lastReport = DateTime.UtcNow
                            Post(Sub() RaiseEvent ProgressChanged(Me, EventArgs.Empty))
                        End If
                    Loop
                End Using
            Finally
                If source IsNot Nothing Then source.Dispose()
                If response IsNot Nothing Then response.Close()
                _request = Nothing
            End Try
            If reachedEnd AndAlso TotalBytes >= 0 AndAlso BytesDownloaded < TotalBytes Then
                reachedEnd = False
                Throw New IOException("The connection closed before the whole file arrived.")
            End If
            If reachedEnd AndAlso TotalBytes < 0 Then Interlocked.Exchange(_total, BytesDownloaded)
        Catch ex As Exception
            err = ex
        End Try

        SyncLock _lock
            If _stopAsked Then
                Finish(DownloadResult.Stopped, Nothing)
            ElseIf reachedEnd Then
                Finish(DownloadResult.Succeeded, Nothing)
            ElseIf _paused Then
                _workerActive = False
                Return
            Else
                Finish(DownloadResult.Failed, If(err, New IOException("The download ended unexpectedly.")))
            End If
        End SyncLock
        If SupportsProgress Then Post(Sub() RaiseEvent ProgressChanged(Me, EventArgs.Empty))
        RaiseCompleted()
    End Sub

    ''' <summary>Opens the source at offset; sets offset to 0 when it must start over and sets _total.</summary>
    Private Function OpenSource(ByRef offset As Long, ByRef response As WebResponse) As Stream
        Dim u As Uri = Nothing
        Dim isUri As Boolean = Uri.TryCreate(_url, UriKind.Absolute, u)
        If isUri AndAlso (u.Scheme = Uri.UriSchemeHttp OrElse u.Scheme = Uri.UriSchemeHttps) Then
            Return OpenHttp(u, offset, response, True)
        End If
        Dim local As String = If(isUri AndAlso u.IsFile, u.LocalPath, _url)
        If Not isUri OrElse u.IsFile Then
            Dim fs As New FileStream(local, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Interlocked.Exchange(_total, fs.Length)
            If offset > fs.Length Then offset = 0
            fs.Seek(offset, SeekOrigin.Begin)
            Return fs
        End If
        Throw New NotSupportedException("Unsupported address: " & _url)
    End Function

    Private Function OpenHttp(ByVal u As Uri, ByRef offset As Long, ByRef response As WebResponse, ByVal allowRetry As Boolean) As Stream
        Dim req As HttpWebRequest = CType(WebRequest.Create(u), HttpWebRequest)
        req.UserAgent = "Mozilla/5.0 (Bellanex)"
        req.AllowAutoRedirect = True
        req.Timeout = 30000
        req.ReadWriteTimeout = 30000
        If offset > 0 Then req.AddRange(offset)
        _request = req
        If Interrupted() Then Throw New OperationCanceledException()
        Dim resp As HttpWebResponse
        Try
            resp = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As WebException When offset > 0 AndAlso allowRetry AndAlso ex.Response IsNot Nothing AndAlso
                CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.RequestedRangeNotSatisfiable
            ex.Response.Close()
            offset = 0
            Return OpenHttp(u, offset, response, False)
        End Try
        response = resp
        If offset > 0 AndAlso resp.StatusCode = HttpStatusCode.PartialContent Then
            Dim range As String = resp.Headers("Content-Range")
            Dim slash As Integer = If(range, "").LastIndexOf("/"c)
            Dim full As Long
            If slash >= 0 AndAlso Long.TryParse(range.Substring(slash + 1), full) Then
                Interlocked.Exchange(_total, full)
            Else
                Interlocked.Exchange(_total, If(resp.ContentLength >= 0, offset + resp.ContentLength, -1L))
            End If
        Else
            offset = 0
            Interlocked.Exchange(_total, resp.ContentLength)
        End If
        Return resp.GetResponseStream()
    End Function

    Private Sub RaiseCompleted()
        Post(Sub() RaiseEvent Completed(Me, EventArgs.Empty))
    End Sub

    Private Sub Post(ByVal action As Action)
        If _disposed Then Return
        Dim ctx As SynchronizationContext = _context
        Dim m As Control = _marshal
        If m IsNot Nothing Then
            Try
                m.BeginInvoke(New MethodInvoker(Sub()
                                                    If Not _disposed Then action()
                                                End Sub))
            Catch
            End Try
        ElseIf ctx Is Nothing Then
            action()
        Else
            ctx.Post(Sub(state)
                         If Not _disposed Then action()
                     End Sub, Nothing)
        End If
    End Sub
End Class
