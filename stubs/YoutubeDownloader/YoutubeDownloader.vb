' Stands in for the outside "Youtube_Downloader" library, which cannot be had here: a plain
' replacement written from the program's calls (frmYoutubeDownloader.vb, bw1_DoWork and
' bw1_RunWorkerCompleted), with only the members it uses. It does the real work: it asks the video
' service's get_video_info for the video's id and reads title, length_seconds and
' url_encoded_fmt_stream_map from the URL-encoded answer.
' The service is asked at http://www.youtube.com, through the default web proxy as any WebClient.
Option Strict On

Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Net
Imports System.Text
Imports System.Web

Namespace Youtube_Downloader

    ''' <summary>One downloadable format of a video.</summary>
    Public Class YouTubeVideoQuality
        Public Property VideoTitle As String
        ''' <summary>File extension without the dot: mp4, webm, flv, 3gp.</summary>
        Public Property Extention As String
        Public Property DownloadUrl As String
        ''' <summary>Width x height in pixels; Size.Empty when the format does not tell.</summary>
        Public Property Dimension As Size
        ''' <summary>Bytes; 0 when neither the answer nor the server tells.</summary>
        Public Property VideoSize As Long
        ''' <summary>Seconds.</summary>
        Public Property Length As Long
    End Class

    Public Class YouTubeDownloaderClass

        ''' <summary>
        ''' The formats of the video that url shows (a watch?v= page, a youtu.be link or a bare id).
        ''' Throws when the service answers with status=fail.
        ''' </summary>
        Public Shared Function GetYouTubeVideoUrls(url As String) As List(Of YouTubeVideoQuality)
            Dim id As String = VideoId(url)
            If String.IsNullOrEmpty(id) Then Throw New ArgumentException("No video id in """ & url & """.", "url")

            Dim infoUrl As String = "http://www.youtube.com/get_video_info?&video_id=" &
                Uri.EscapeDataString(id) & "&el=detailpage&ps=default&eurl=&gl=US&hl=en"
            Dim answer As String
            Using wc As New WebClient()
                wc.Encoding = Encoding.UTF8
                answer = wc.DownloadString(infoUrl)
            End Using
            Dim info As NameValueCollection = HttpUtility.ParseQueryString(answer)

            If String.Equals(info("status"), "fail", StringComparison.OrdinalIgnoreCase) Then
                Throw New WebException(If(info("reason"), "The video service refused the video " & id & "."))
            End If

            Dim title As String = If(info("title"), "")
            Dim length As Long
            Long.TryParse(info("length_seconds"), length)

            Dim result As New List(Of YouTubeVideoQuality)
            Dim map As String = info("url_encoded_fmt_stream_map")
            If String.IsNullOrEmpty(map) Then Return result
            For Each entry As String In map.Split(","c)
                Dim f As NameValueCollection = HttpUtility.ParseQueryString(entry)
                Dim link As String = f("url")
                If String.IsNullOrEmpty(link) Then Continue For
                ' A plain signature comes beside the url and has to go into it; a scrambled one
                ' ("s") cannot be used without the player's code, so such a format is left out.
                Dim sig As String = If(f("sig"), f("signature"))
                If link.IndexOf("signature=", StringComparison.OrdinalIgnoreCase) < 0 Then
                    If Not String.IsNullOrEmpty(sig) Then
                        link &= If(link.Contains("?"), "&", "?") & "signature=" & Uri.EscapeDataString(sig)
                    ElseIf Not String.IsNullOrEmpty(f("s")) Then
                        Continue For
                    End If
                End If
                result.Add(New YouTubeVideoQuality With {
                    .VideoTitle = title,
                    .Length = length,
                    .DownloadUrl = link,
                    .Extention = ExtensionOf(f("type")),
                    .Dimension = DimensionOf(f("size"), f("itag"), f("quality")),
                    .VideoSize = SizeOf(f("clen"), link)})
            Next
            Return result
        End Function

        Private Shared Function VideoId(url As String) As String
            If url Is Nothing Then Return Nothing
            url = url.Trim()
            Dim u As Uri = Nothing
            If Not Uri.TryCreate(url, UriKind.Absolute, u) Then
                Return If(url.Contains("/") OrElse url.Contains("?"), Nothing, url)
            End If
            Dim v As String = HttpUtility.ParseQueryString(u.Query)("v")
            If Not String.IsNullOrEmpty(v) Then Return v
            Dim segments As String() = u.AbsolutePath.Trim("/"c).Split("/"c)
            Dim last As String = segments(segments.Length - 1)
            Return If(last = "" OrElse last = "watch", Nothing, last)
        End Function

        ''' <summary>"video/mp4; codecs=..." gives "mp4", "video/x-flv" "flv", "video/3gpp" "3gp".</summary>
        Private Shared Function ExtensionOf(type As String) As String
            If String.IsNullOrEmpty(type) Then Return ""
            Dim mime As String = type.Split(";"c)(0).Trim().ToLowerInvariant()
            Dim subtype As String = mime.Substring(mime.IndexOf("/"c) + 1)
            If subtype.StartsWith("x-") Then subtype = subtype.Substring(2)
            Select Case subtype
                Case "3gpp" : Return "3gp"
                Case "quicktime" : Return "mov"
                Case Else : Return subtype
            End Select
        End Function

        ''' <summary>From the entry's size ("1280x720") if given, else its itag, else its quality.</summary>
        Private Shared Function DimensionOf(sizeText As String, itag As String, quality As String) As Size
            If Not String.IsNullOrEmpty(sizeText) Then
                Dim p As String() = sizeText.ToLowerInvariant().Split("x"c)
                Dim w, h As Integer
                If p.Length = 2 AndAlso Integer.TryParse(p(0), w) AndAlso Integer.TryParse(p(1), h) Then Return New Size(w, h)
            End If
            Select Case itag
                Case "5" : Return New Size(400, 240)
                Case "17" : Return New Size(176, 144)
                Case "36" : Return New Size(320, 240)
                Case "18", "34", "43" : Return New Size(640, 360)
                Case "35", "44" : Return New Size(854, 480)
                Case "22", "45" : Return New Size(1280, 720)
                Case "37", "46" : Return New Size(1920, 1080)
                Case "38" : Return New Size(4096, 3072)
            End Select
            Select Case If(quality, "").ToLowerInvariant()
                Case "tiny" : Return New Size(256, 144)
                Case "small" : Return New Size(426, 240)
                Case "medium" : Return New Size(640, 360)
                Case "large" : Return New Size(854, 480)
                Case "hd720" : Return New Size(1280, 720)
                Case "hd1080" : Return New Size(1920, 1080)
            End Select
            Return Size.Empty
        End Function

        ''' <summary>The entry's clen, else the url's clen, else the Content-Length of a HEAD request.</summary>
        Private Shared Function SizeOf(clen As String, link As String) As Long
            Dim n As Long
            If Long.TryParse(clen, n) Then Return n
            Try
                If Long.TryParse(HttpUtility.ParseQueryString(New Uri(link).Query)("clen"), n) Then Return n
                Dim request As HttpWebRequest = CType(WebRequest.Create(link), HttpWebRequest)
                request.Method = "HEAD"
                request.Timeout = 15000
                Using response As WebResponse = request.GetResponse()
                    Return Math.Max(0L, response.ContentLength)
                End Using
            Catch ex As Exception When TypeOf ex Is WebException OrElse TypeOf ex Is UriFormatException OrElse TypeOf ex Is NotSupportedException
                Return 0
            End Try
        End Function
    End Class
End Namespace
