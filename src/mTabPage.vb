' Builds a new browser tab: a Gecko browser filling a tab page, a thin progress bar on top, and a
' start page chosen from settings. The sys user loads the shared settings file and any other user
' loads its own Load.xml. Both then use the same setting to choose between the bundled home page
' and a saved start address.
Imports System.Xml
Imports System.IO
Imports Gecko

Public Class mTabPage
    Public _webBrowser As GeckoWebBrowser
    Private _tabPage As TabPage
    Private settings As XmlDocument = New XmlDocument()
    Private _pBar As ProgressBar
    Private settingsXml As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
    Private pathUser As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"

    Public Sub New()
    End Sub
    Friend Function addNewTab(ByVal tc As TabControl, ByVal user As String, ByVal menu As ContextMenu) As TabPage
        _webBrowser = New GeckoWebBrowser()
        _tabPage = New TabPage()
        _tabPage.Controls.Add(_webBrowser)
        _webBrowser.Dock = DockStyle.Fill
        _webBrowser.NoDefaultContextMenu = False
        _webBrowser.ContextMenu = menu
        If getUser(user) Then
            If IO.File.Exists(settingsXml) Then
                settings.Load(settingsXml)
            End If
            ' The first attribute of the fifteenth settings element is read as a Boolean, and true
            ' opens the bundled home page.
            _webBrowser.Navigate(startHomePage(settings.DocumentElement.ChildNodes(14).Attributes(0).Value))
        Else
            If IO.File.Exists(pathUser & "\" & user & "Load.xml") Then
                settings.Load(pathUser & "\" & user & "Load.xml")
            End If
            _webBrowser.Navigate(startHomePage(settings.DocumentElement.ChildNodes(14).Attributes(0).Value))
        End If

        _pBar = New ProgressBar()
        _pBar.Dock = DockStyle.Top
        _pBar.Size = New Size(_pBar.Width, 5)
        _tabPage.Controls.Add(_pBar)
        ' Inserting before the last index keeps the existing last tab page at the end.
        tc.TabPages.Insert(tc.TabCount - 1, _tabPage)
        tc.SelectedTab = _tabPage
        frmMain.all_handler(_webBrowser)
        MyGCCollect.smallObject()
        Return _tabPage
    End Function
    Private Function getUser(ByVal user As String) As Boolean
        If user = "sys" Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function startHomePage(ByVal hp As Boolean) As String
        Select Case (hp)
            Case True
                Return "file://" & IO.Path.Combine(System.Environment.CurrentDirectory, "custom/home.html")
            Case False
                ' The start address always comes from the shared settings file, in the sixth
                ' element's first attribute, even for a user's own settings.
                settings.Load(settingsXml)
                Return settings.DocumentElement.ChildNodes(5).Attributes(0).Value
            Case Else
                Return String.Empty
        End Select
    End Function
End Class
