' Stands in for the GeckoFx engine: a plain stand-in, not a renderer.
' One load of an address (http/https, file, about:), run off the UI thread.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Gecko

    Friend NotInheritable Class PageLoad
        ''' <summary>The cookie store shared by every browser.</summary>
        Friend Shared Cookies As New CookieContainer()

        Private Shared ReadOnly PageExtensions As String() = {".html", ".htm", ".txt", ".xml"}
        Private Shared ReadOnly ImageExtensions As String() = {".png", ".jpg", ".jpeg", ".gif", ".bmp", ".ico", ".svg", ".webp"}

        Public Uri As Uri               ' the address asked for; after redirects, the final one
        Public Html As String           ' the loaded text (preset for LoadHtml)
        Public IsText As Boolean        ' plain text, not markup
        Public DownloadName As String   ' set when the response is a file to download, not a page
        Public CertError As String      ' set when the server's certificate failed validation
        Public ErrorText As String      ' set when the load failed
        Private _request As WebRequest

        Public Sub New(uri As Uri, html As String)
            Me.Uri = uri
            Me.Html = html
        End Sub

        Public Sub Abort()
            Dim request = _request
            If request IsNot Nothing Then request.Abort()
        End Sub

        Public Sub Run()
            If Html IsNot Nothing Then Return
            Try
                Select Case Uri.Scheme
                    Case "about"
                        ' Every about: address gives this same empty page, whereas Gecko serves
                        ' distinct built-in pages such as about:config.
                        Html = "<html><head></head><body></body></html>"
                    Case Uri.UriSchemeFile
                        Dim path = Uri.LocalPath
                        If Not File.Exists(path) Then
                            ErrorText = "The file " & path & " cannot be found."
                        ElseIf ImageExtensions.Contains(IO.Path.GetExtension(path).ToLowerInvariant()) Then
                            Html = ImagePage()
                        ElseIf Not PageExtensions.Contains(IO.Path.GetExtension(path).ToLowerInvariant()) Then
                            DownloadName = IO.Path.GetFileName(path)
                        Else
                            Html = File.ReadAllText(path)
                            IsText = path.EndsWith(".txt", StringComparison.OrdinalIgnoreCase)
                        End If
                    Case Uri.UriSchemeHttp, Uri.UriSchemeHttps
                        LoadHttp()
                    Case Else
                        ' Other schemes such as data: end in an error here, though Gecko loads
                        ' them.
                        ErrorText = "The address uses a protocol (" & Uri.Scheme & ") that is not supported."
                End Select
            Catch ex As Exception
                ErrorText = ex.Message
            End Try
        End Sub

        ''' <summary>Reads an image or other resource of the page (for CopyImageContents).</summary>
        Public Shared Function ReadBytes(uri As Uri) As Byte()
            If uri.IsFile Then Return File.ReadAllBytes(uri.LocalPath)
            Dim request = Prepare(uri, Nothing)
            Using response = request.GetResponse(), stream = response.GetResponseStream(), buffer As New MemoryStream()
                stream.CopyTo(buffer)
                Return buffer.ToArray()
            End Using
        End Function

        Private Sub LoadHttp()
            Dim request = Prepare(Uri, Me)
            _request = request
            Dim response As HttpWebResponse
            Try
                response = DirectCast(request.GetResponse(), HttpWebResponse)
            Catch ex As WebException When TypeOf ex.Response Is HttpWebResponse
                response = DirectCast(ex.Response, HttpWebResponse) ' an error status still has a page to show
            End Try
            Using response
                Uri = response.ResponseUri
                Dim type = If(response.ContentType, "").ToLowerInvariant()
                Dim disposition = If(response.Headers("Content-Disposition"), "")
                If type.StartsWith("image/") AndAlso Not disposition.ToLowerInvariant().Contains("attachment") Then
                    Html = ImagePage()
                    Return
                End If
                If disposition.ToLowerInvariant().Contains("attachment") OrElse
                   Not (type = "" OrElse {"html", "xml", "text", "json", "javascript"}.Any(Function(t) type.Contains(t))) Then
                    DownloadName = FileName(disposition, Uri)
                    Return
                End If
                IsText = Not (type = "" OrElse type.Contains("html") OrElse type.Contains("xml"))
                Dim charset = Regex.Match(type, "charset=""?([\w\-]+)").Groups(1).Value
                Dim encoding As Encoding = Encoding.UTF8
                Try
                    If charset <> "" Then encoding = Encoding.GetEncoding(charset)
                Catch ex As ArgumentException
                End Try
                Using reader As New StreamReader(response.GetResponseStream(), encoding, True)
                    Html = reader.ReadToEnd()
                End Using
            End Using
        End Sub

        ''' <summary>An image address is shown as the engine shows it: a page holding that one image, titled after its file.</summary>
        Private Function ImagePage() As String
            Dim name = WebUtility.HtmlEncode(FileName("", Uri))
            Return "<html><head><title>" & name & "</title></head><body><img src=""" & WebUtility.HtmlEncode(Uri.AbsoluteUri) &
                   """ alt=""" & name & """></body></html>"
        End Function

        ''' <summary>A request with the shared cookies, the proxy preferences and the certificate check.</summary>
        Private Shared Function Prepare(uri As Uri, load As PageLoad) As HttpWebRequest
            Dim request = DirectCast(WebRequest.Create(uri), HttpWebRequest)
            request.CookieContainer = Cookies
            ' When no override is set, this fixed short string is sent instead of the full user
            ' agent Gecko builds.
            request.UserAgent = If(CStr(GeckoPreferences.Lookup("general.useragent.override")), "Mozilla/5.0 Gecko")
            ' Only 0 (direct) and 1 (manual) are handled. Gecko's other proxy types, such as 2
            ' (PAC file), 4 (auto-detect) and 5 (system), fall through and keep the default
            ' WebRequest proxy.
            Select Case Convert.ToInt32(If(GeckoPreferences.Lookup("network.proxy.type"), -1))
                Case 0
                    request.Proxy = Nothing
                Case 1
                    Dim key = If(uri.Scheme = Uri.UriSchemeHttps AndAlso Not String.IsNullOrEmpty(CStr(GeckoPreferences.Lookup("network.proxy.ssl"))),
                                 "network.proxy.ssl", "network.proxy.http")
                    Dim host = CStr(GeckoPreferences.Lookup(key))
                    If String.IsNullOrEmpty(host) Then
                        request.Proxy = Nothing
                    Else
                        Dim proxy As New WebProxy(host, Convert.ToInt32(If(GeckoPreferences.Lookup(key & "_port"), 80)))
                        Dim login = CStr(GeckoPreferences.Lookup("network.proxy.login"))
                        If Not String.IsNullOrEmpty(login) Then
                            Dim password = CStr(GeckoPreferences.Lookup("network.proxy.password"))
                            Dim slash = login.IndexOf("\"c)
                            proxy.Credentials = If(slash < 0, New NetworkCredential(login, password),
                                                   New NetworkCredential(login.Substring(slash + 1), password, login.Substring(0, slash)))
                        End If
                        request.Proxy = proxy
                    End If
            End Select
            request.ServerCertificateValidationCallback =
                Function(sender, certificate, chain, errors)
                    Dim host = If(TryCast(sender, HttpWebRequest)?.Address.Host, uri.Host)
                    ' A remembered host passes whatever the certificate or error, whereas Gecko's
                    ' override is tied to a host, a port and a certificate fingerprint.
                    If errors = SslPolicyErrors.None OrElse CertOverrideService.IsRemembered(host) Then Return True
                    ' The load is refused with only this text recorded, where Gecko would show its
                    ' own certificate error page.
                    If load IsNot Nothing Then load.CertError = "The certificate of " & host & " is not trusted (" & errors.ToString() & ")."
                    Return False
                End Function
            Return request
        End Function

        Private Shared Function FileName(disposition As String, uri As Uri) As String
            Dim named = Regex.Match(disposition, "filename\*?\s*=\s*(?:UTF-8'')?""?([^"";]+)", RegexOptions.IgnoreCase)
            If named.Success Then Return Uri.UnescapeDataString(named.Groups(1).Value.Trim())
            Dim last = Uri.UnescapeDataString(uri.AbsolutePath.TrimEnd("/"c))
            last = last.Substring(last.LastIndexOf("/"c) + 1)
            Return If(last = "", uri.Host, last)
        End Function
    End Class

    ''' <summary>
    ''' Hosts whose bad certificate the user accepted: later https loads to them skip validation.
    ''' As the engine does, they are kept in the profile directory (cert_override.txt), so they
    ''' last beyond the session.
    ''' </summary>
    Public NotInheritable Class CertOverrideService
        Private Shared ReadOnly Hosts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Private Sub New()
        End Sub

        Private Shared ReadOnly Property Stored As String
            Get
                Return If(Xpcom.ProfileDirectory Is Nothing, Nothing, Path.Combine(Xpcom.ProfileDirectory, "cert_override.txt"))
            End Get
        End Property

        Public Shared Function RememberRecentBadCert(uri As Uri) As Boolean
            SyncLock Hosts
                ' Only the host is written, one per line, unlike Gecko's cert_override.txt, whose
                ' lines also carry port, fingerprint and override bits. IsRemembered compares
                ' whole lines, so a file written by Gecko would match no host here.
                If Hosts.Add(uri.Host) AndAlso Stored IsNot Nothing Then File.AppendAllText(Stored, uri.Host & vbLf)
            End SyncLock
            Return True
        End Function

        Friend Shared Function IsRemembered(host As String) As Boolean
            SyncLock Hosts
                If Hosts.Contains(host) Then Return True
                Return Stored IsNot Nothing AndAlso File.Exists(Stored) AndAlso File.ReadAllLines(Stored).Contains(host, StringComparer.OrdinalIgnoreCase)
            End SyncLock
        End Function
    End Class

End Namespace
