Imports Gecko
Imports System.Resources
Imports System.Globalization
Imports System.Threading
Imports System.Text
Imports System.Collections.Generic

''' <summary>
''' Finds a typed word in the current page body, shows a count and highlights every match in yellow.
''' </summary>
Public Class frmFindWordOnBody
    Private t1 As String = "Found word:"
    Private t2 As String = "times"
    Friend Sub translation()
        Dim rm As New ResourceManager("Bellanex.FindWordOnBody", GetType(frmFindWordOnBody).Assembly)
        t1 = rm.GetString("Found word:")
        t2 = rm.GetString("times")
        btnSearch.Text = rm.GetString("Search")
        lblSearchA.Text = rm.GetString("Search a word:")
        lblFoundCount.Text = rm.GetObject("Found word:")
        Me.Text = rm.GetString("Search for words")
        cb1.Text = rm.GetString("Match case")
    End Sub

    ''' <summary>
    ''' "Center" selects the main browser; any other setting value selects the side browser. Only
    ''' the body's text is searched, not its tags.
    ''' </summary>
    Private Function getCurrentOuter() As String
        Dim current As String
        If My.Settings.SelectedTabControl = "Center" Then
            current = frmMain.getCurrentBrowser.Document.Body.OuterHtml
        Else
            current = frmMain.getCurrentBrowserSide.Document.Body.OuterHtml
        End If
        Return Regex.Replace(current, "<[^>]*>", " ")
    End Function

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try
            Dim search As System.String
            Dim count As Integer
            If Me.txtSearchWord.Text <> String.Empty Then
                search = Me.txtSearchWord.Text
                ' An exception here or below, including from a search word longer than the markup,
                ' is swallowed by the empty Catch, leaving the label unchanged.
                count = FindIndexes(search, getCurrentOuter).Count
                lblFoundCount.Text = t1 & " " & count & " " & t2

                If My.Settings.SelectedTabControl = "Center" Then
                    ' Replace follows "Match case" and runs on the text between the tags of the body
                    ' content, and the result is written back as the body content, so earlier
                    ' highlights stay in the page.
                    Dim sbHaystack As New StringBuilder(frmMain.getCurrentBrowser.Document.Body.InnerHtml)
                    Dim sNeedle As String = "<span style='background-color: rgb(255, 255, 0);'>$0</span>"
                    frmMain.getCurrentBrowser.Document.Body.InnerHtml = Regex.Replace(sbHaystack.ToString, "(?<=^|>)[^<]+", Function(m) Regex.Replace(m.Value, Regex.Escape(txtSearchWord.Text), sNeedle, If(cb1.Checked, RegexOptions.None, RegexOptions.IgnoreCase)))
                Else
                    Dim sbHaystack As New StringBuilder(frmMain.getCurrentBrowserSide.Document.Body.InnerHtml)
                    Dim sNeedle As String = "<span style='background-color: rgb(255, 255, 0);'>$0</span>"
                    frmMain.getCurrentBrowserSide.Document.Body.InnerHtml = Regex.Replace(sbHaystack.ToString, "(?<=^|>)[^<]+", Function(m) Regex.Replace(m.Value, Regex.Escape(txtSearchWord.Text), sNeedle, If(cb1.Checked, RegexOptions.None, RegexOptions.IgnoreCase)))
                End If

                ' Clearing the box readies it for the next search.
                txtSearchWord.Text = String.Empty
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns the start positions of non-overlapping matches, the first search from the start,
    ''' each later one resuming one needle length past the last position. Example: "ab" in
    ''' "abyab" searches from 0, finds 0, then from 2 finds 3, then from 5 gets -1, giving {0, 3}.
    ''' </summary>
    Private Function FindIndexes(ByVal searchWord As String, ByVal src As String) As List(Of Integer)
        Dim haystack As String = src
        Dim needle As String = searchWord

        Dim index As Integer = 0
        Dim result As New List(Of Integer)

        While index >= 0
            index = haystack.IndexOf(needle, If(result.Count = 0, 0, index + needle.Length), If(cb1.Checked, StringComparison.CurrentCulture, StringComparison.CurrentCultureIgnoreCase))

            If index >= 0 Then
                result.Add(index)
            End If
        End While
        Return result
    End Function

    Private Sub frmFindWordOnBody_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The UI culture must be set before translation so the resource lookup uses the chosen
        ' language.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.CurrentCulture)
        translation()
        lblFoundCount.Text = t1
    End Sub

    Private Sub frmFindWordOnBody_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Me Is Nothing Then
            Me.Dispose()
            MyGCCollect.collectMe(Me)
        End If
    End Sub
End Class
