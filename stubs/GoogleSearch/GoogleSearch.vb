' Stands in for the outside "Google.API.Search" library, which cannot be had here: a plain
' replacement written from the program's calls (cboLv.vb searchItem, frmOnlineSearch.vb
' searchItem), with only the members they use. It does the real work: it asks the AJAX web search
' service, GET http://ajax.googleapis.com/ajax/services/search/web?v=1.0&q=...&rsz=...&start=..., and reads the
' results out of its JSON answer, page after page, until it has enough or there are no more.
' Like any WebClient it goes through the default web proxy.
Option Strict On

Imports System.Collections.Generic
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.Script.Serialization

Namespace Google.API.Search

    ''' <summary>One web page found.</summary>
    Public Interface IWebResult
        ''' <summary>The page's title as plain text.</summary>
        ReadOnly Property Title As String
        ''' <summary>The page's address.</summary>
        ReadOnly Property Url As String
    End Interface

    Public Class GwebSearchClient

        ''' <summary>The most results the service gives in one page.</summary>
        Private Const PageSize As Integer = 8

        ''' <summary>
        ''' Up to count results for keyword. Throws when the service cannot be reached or refuses the
        ''' first page; a later page that fails ends the list.
        ''' </summary>
        Public Function Search(keyword As String, count As Integer) As IList(Of IWebResult)
            Dim results As New List(Of IWebResult)
            Dim json As New JavaScriptSerializer()
            Do While results.Count < count
                Dim start As Integer = results.Count
                Dim rsz As Integer = Math.Min(PageSize, count - start)
                Dim address As String = "http://ajax.googleapis.com/ajax/services/search/web?v=1.0&q=" &
                    Uri.EscapeDataString(If(keyword, "")) & "&rsz=" & rsz & "&start=" & start
                Dim answer As Dictionary(Of String, Object)
                Try
                    Using wc As New WebClient()
                        wc.Encoding = Encoding.UTF8
                        answer = TryCast(json.DeserializeObject(wc.DownloadString(address)), Dictionary(Of String, Object))
                    End Using
                Catch ex As WebException When start > 0
                    Exit Do
                End Try

                Dim status As Integer = CInt(If(Field(answer, "responseStatus"), 200))
                Dim data As Dictionary(Of String, Object) = TryCast(Field(answer, "responseData"), Dictionary(Of String, Object))
                If status <> 200 OrElse data Is Nothing Then
                    If start > 0 Then Exit Do
                    Throw New WebException("The search service answered " & status & ": " &
                                           CStr(If(Field(answer, "responseDetails"), "no results")))
                End If

                Dim page As Object() = If(TryCast(Field(data, "results"), Object()), New Object() {})
                For Each item As Object In page
                    Dim r As Dictionary(Of String, Object) = TryCast(item, Dictionary(Of String, Object))
                    If r Is Nothing OrElse results.Count >= count Then Continue For
                    Dim title As String = CStr(If(Field(r, "titleNoFormatting"), Regex.Replace(CStr(If(Field(r, "title"), "")), "<[^>]*>", "")))
                    Dim url As String = CStr(If(Field(r, "url"), Field(r, "unescapedUrl")))
                    results.Add(New WebResult(HttpUtility.HtmlDecode(title), url))
                Next
                If results.Count = start OrElse Not HasPageFrom(Field(data, "cursor"), results.Count) Then Exit Do
            Loop
            Return results
        End Function

        Private Shared Function Field(d As Dictionary(Of String, Object), name As String) As Object
            Dim v As Object = Nothing
            If d IsNot Nothing Then d.TryGetValue(name, v)
            Return v
        End Function

        ''' <summary>
        ''' Whether the cursor lists a page starting at or after start. A cursor without pages does
        ''' not tell, so the next page is asked for anyway.
        ''' </summary>
        Private Shared Function HasPageFrom(cursor As Object, start As Integer) As Boolean
            Dim pages As Object() = TryCast(Field(TryCast(cursor, Dictionary(Of String, Object)), "pages"), Object())
            If pages Is Nothing Then Return True
            For Each p As Object In pages
                Dim s As Integer
                If Integer.TryParse(Convert.ToString(Field(TryCast(p, Dictionary(Of String, Object)), "start")), s) AndAlso s >= start Then Return True
            Next
            Return False
        End Function

        Private NotInheritable Class WebResult
            Implements IWebResult
            Private ReadOnly _title, _url As String
            Public Sub New(title As String, url As String)
                _title = title
                _url = url
            End Sub
            Public ReadOnly Property Title As String Implements IWebResult.Title
                Get
                    Return _title
                End Get
            End Property
            Public ReadOnly Property Url As String Implements IWebResult.Url
                Get
                    Return _url
                End Get
            End Property
            Public Overrides Function ToString() As String
                Return _title & " <" & _url & ">"
            End Function
        End Class
    End Class
End Namespace
