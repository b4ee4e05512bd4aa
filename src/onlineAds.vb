' Removes a known ad host name from a page's body HTML, picking the first listed host whose text
' contains the given string.
Imports System.Web
Imports System.Text
Imports Gecko

Public Class onlineAds
    Dim listAds() As String = {"tpc.googlesyndication.com", "googleads.g.doubleclick.net", "ads.trafficjunky.net", "engine.adbooth.com", "ced.sascdn.com", "ads01.groovinads.com", "cloudfront.net"}
    Dim i As Integer = 0
    Public Sub Main(ByVal wb As GeckoWebBrowser, ByVal ads As String)
        parseItems(wb, ads)
    End Sub
    Private Sub parseItems(ByVal wb As GeckoWebBrowser, ByVal ads As String)
        Dim sb As New StringBuilder(wb.Document.Body.InnerHtml)
        Dim empty As String = ""
        Dim found As String = searchAds(ads)
        If found.Length = 0 Then
            Return
        End If
        ' Every occurrence of that whole host name is removed, and the full body HTML is written
        ' back to the page.
        sb.Replace(found, empty)
        wb.Document.Body.InnerHtml = sb.ToString()
    End Sub
    Private Function searchAds(ByVal item As String) As String

        For Each s As String In listAds
            If s.Contains(item) Then
                Return s
            End If
        Next
        Return String.Empty
    End Function
    Friend Function getCount(ByVal i As Integer) As Integer
        ' Only the argument is incremented; the field i is left unchanged.
        i += 1
        Return i
    End Function
End Class
