' Helpers on the main form for a tabbed Gecko browser. They fetch the browser in the selected tab
' of the centre or side pane and wire its events, and they also normalise typed addresses, check
' URL and IP shapes and pick a lock icon from the security state. They hide or show the favourites
' bar and window border around scrolling, driven by a settings XML file: hideScroll loads that
' file into settings, and showControl reads settings as last loaded without reloading it.
Imports Gecko
Imports Gecko.DOM
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Security.Principal
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Xml
Imports System.Xml.Xsl
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents tsbStatusBar As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents oDoc As System.Windows.Forms.HtmlDocument

    Public Property treeHistory As System.Windows.Forms.TreeView
        Set(value As System.Windows.Forms.TreeView)
            Me.historyTreeView = value
        End Set
        Get
            Return Me.historyTreeView
        End Get
    End Property
    Public Function getCurrentBrowser() As Gecko.GeckoWebBrowser
        ' The first control of the selected tab is cast implicitly to a browser. When no tab is
        ' selected, the tab is empty or its first control is not a browser, the exception is
        ' caught and Nothing is returned, so callers must test for Nothing.
        Try
            getCurrentBrowser = tcCenter200.SelectedTab.Controls(0)
        Catch ex As Exception
            MyGCCollect.smallObject() 'purge de lists
            Return Nothing
        End Try
    End Function
    Public Function getCurrentBrowserSide() As Gecko.GeckoWebBrowser
        Try
            getCurrentBrowserSide = tcSide200.SelectedTab.Controls(0)
        Catch ex As Exception
            MyGCCollect.smallObject() 'purge de lists
            Return Nothing
        End Try
    End Function
    Friend Function getSelectedBrowser() As Boolean
        ' Only the exact value "Center" gives True; any other value, including an empty one, means
        ' the side pane.
        If My.Settings.SelectedTabControl = "Center" Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function getCurrentuser() As Boolean
        ' True only for the exact value "sys".
        If My.Settings.CurrentUser = "sys" Then
            Return True
        Else
            Return False
        End If
    End Function

    ' desactivat Sc Error
    Private Sub SuppressScriptErrorsOnly(ByVal browser As System.Windows.Forms.WebBrowser)
        ' Script errors are hidden at two levels: the control's own suppression flag here, and the
        ' page window's Error event through the handler added below.
        browser.ScriptErrorsSuppressed = True
        AddHandler browser.Navigated, AddressOf browser_Navigated
    End Sub
    Private Sub browser_Navigated(sender As Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
        ' Each navigation produces a new Document.Window, so the error handler is attached again
        ' after every navigation.
        AddHandler DirectCast(sender, System.Windows.Forms.WebBrowser).Document.Window.Error, AddressOf Window_Error
    End Sub
    Private Sub Window_Error(sender As Object, e As System.Windows.Forms.HtmlElementErrorEventArgs)
        ' Marking the error handled keeps it from being reported.
        e.Handled = True
    End Sub
    'end desactivat sc error 

    ' ProgBar Changements...
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As System.Windows.Forms.ProgressBar, ByVal ProgressBar_Color As ProgressBarColor) ' change color for existing progress bar
        ' The colour value is passed as the message's wParam to the bar's native window handle.
        SendMessage(ProgressBar_Name.Handle, &H410, ProgressBar_Color, 0)
    End Sub
    'end ProgBar Changements...

    Public Property resizeDir As ResizeDirection
        Get
            Return _resizeDir
        End Get
        Set(value As ResizeDirection)
            _resizeDir = value
            ' Cursors are paired by axis; diagonals are paired by shared line, so BottomLeft and
            ' TopRight both get the NE-SW arrow. Any other value resets the cursor to Default.
            Select Case value
                Case ResizeDirection.Left, ResizeDirection.Right
                    Me.Cursor = System.Windows.Forms.Cursors.SizeWE
                Case ResizeDirection.Top, ResizeDirection.Bottom
                    Me.Cursor = System.Windows.Forms.Cursors.SizeNS
                Case ResizeDirection.BottomLeft, ResizeDirection.TopRight
                    Me.Cursor = System.Windows.Forms.Cursors.SizeNESW
                Case ResizeDirection.BottomRight, ResizeDirection.TopLeft
                    Me.Cursor = System.Windows.Forms.Cursors.SizeNWSE
                Case Else
                    Me.Cursor = System.Windows.Forms.Cursors.Default
            End Select
        End Set
    End Property

    Public Function FixAddress(ByVal address As String) As String
        If String.IsNullOrEmpty(address) Then Return Nothing
        If address.Equals("about:blank") Then Return Nothing

        ' An address with its own scheme (file, ftp ...) stays; a name that starts with www or a
        ' local host name (no dot) gets no www.
        If Not address.Contains("://") Then
            address = If(address.StartsWith("www.") OrElse Not address.Split("/"c, ":"c)(0).Contains("."), "http://", "http://www.") & address
        End If
        Return address
    End Function

    Public Shared Function IsValidUrl(ByVal url As String) As Boolean
        Try
            Return Regex.IsMatch(url, "(http|ftp|https|file)://([\w-]+\.)+(/[\w- ./?%&=]*)?")
        Catch e As Exception
            Return False
        End Try
    End Function
    Public Shared Function IsValidIP(ByVal ipAddress As String) As Boolean
        ' Anchored to the whole string, with exactly four octets, each from 0 to 255; leading
        ' zeros such as "010" are accepted.
        Return Regex.IsMatch(ipAddress, "^(25[0-5]|2[0-4]\d|[0-1]?\d?\d)(\.(25[0-5]|2[0-4]\d|[0-1]?\d?\d)){3}$")
    End Function

    Public Function getSecurityBrowser(ByVal wb As Gecko.GeckoWebBrowser) As System.Drawing.Image
        ' Only the Secure state shows the lock; every other state shows the unlocked icon.
        Select Case wb.SecurityState
            Case GeckoSecurityState.Secure
                getSecurityBrowser = My.Resources.Lock__1_
            Case GeckoSecurityState.Broken
                getSecurityBrowser = My.Resources.Unlocked
            Case GeckoSecurityState.Insecure
                getSecurityBrowser = My.Resources.Unlocked
            Case Else
                getSecurityBrowser = My.Resources.Unlocked
        End Select

    End Function
    Public Function GetUserName() As String
        If TypeOf My.User.CurrentPrincipal Is System.Security.Principal.WindowsPrincipal Then
            Dim parts() As String = Split(My.User.Name, "\")
            Dim username As String = parts(1)
            Return username
        Else
            Return My.User.Name
        End If
    End Function

    ''' <summary>
    ''' Call this once per browser. Apart from Download, no handler is removed first, so a second
    ''' call on the same browser would fire each event twice.
    ''' </summary>
    Friend Sub all_handler(ByVal _webBrowser As GeckoWebBrowser)

        AddHandler _webBrowser.DocumentCompleted, AddressOf GeckoWb_DocumentCompleted
        AddHandler _webBrowser.CanGoForwardChanged, AddressOf GeckoWb_CanGoFwd
        AddHandler _webBrowser.CanGoBackChanged, AddressOf GeckoWb_CanGoBack
        AddHandler _webBrowser.DocumentTitleChanged, AddressOf GeckoWb_DocumentTitleChanged
        AddHandler _webBrowser.StatusTextChanged, AddressOf GeckoWb_StatusTextChanged
        AddHandler _webBrowser.CreateWindow, AddressOf GeckoWb_NewWindow
        AddHandler _webBrowser.CreateWindow2, AddressOf GeckoWb_NewWindow2
        AddHandler _webBrowser.Navigating, AddressOf GeckoWb_NavigatingExtended
        AddHandler _webBrowser.SecurityStateChanged, AddressOf GeckoWb_EncryptionLevelChanged
        AddHandler _webBrowser.Navigated, AddressOf GeckoWb_Navigated
        AddHandler _webBrowser.DomContextMenu, AddressOf GeckoWb_ContextMenu 'context menu...
        AddHandler _webBrowser.NSSError, AddressOf gwBrowser_NSSError  ' security error
        ' LauncherDialog.Download is shared by every browser: the handler is joined once, or each
        ' download would show its dialog once for every browser joined.
        RemoveHandler LauncherDialog.Download, AddressOf geckoDetect_download
        AddHandler LauncherDialog.Download, AddressOf geckoDetect_download
        AddHandler _webBrowser.DomClick, AddressOf GeckoWb_MouseDown
        AddHandler _webBrowser.DomMouseScroll, AddressOf gwBrowser_MouseScroll ' scroll
        AddHandler _webBrowser.DomKeyDown, AddressOf gwBrowser_KeyDown
    End Sub

    '/////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub hideControl()
        ' Because this uses Or, the controls are hidden unless both the centre and side browsers
        ' are busy; a pane whose tab holds no browser (e.g. the settings) counts as not busy.
        If getCurrentBrowser() Is Nothing OrElse Not getCurrentBrowser.IsBusy OrElse getCurrentBrowserSide() Is Nothing OrElse Not getCurrentBrowserSide.IsBusy Then
            msBarFav.Visible = False
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        End If
    End Sub

    Private Sub hideScroll()
        If System.IO.File.Exists(settingsXml) Then
            settings.Load(settingsXml)
            ' The settings are read by position: the 14th child element's first attribute,
            ' converted implicitly to Boolean, so reordering the XML changes what is read.
            Dim _statusToolMework As Boolean = settings.DocumentElement.ChildNodes(13).Attributes(0).Value
            ' Hiding happens only when that flag and scrollOnce are both set, and showControl sets
            ' scrollOnce again.
            If _statusToolMework AndAlso My.Settings.scrollOnce Then
                Dim t3 = New Task(AddressOf Me.hideControl)
                With t3
                    ' RunSynchronously runs hideControl on the calling UI thread, so it may touch
                    ' controls; the Wait then returns at once because the task has already
                    ' finished.
                    .RunSynchronously()
                    .Wait(100)
                    If .IsCompleted Or .IsCanceled Then
                        .Dispose()
                        MyGCCollect.collectMe(t3)
                    End If
                End With
            End If
        End If
    End Sub

    Private Sub showControl()
        ' The busy test is the same as in hideControl, so restoring happens under the same
        ' conditions as hiding.
        If getCurrentBrowser() Is Nothing OrElse Not getCurrentBrowser.IsBusy OrElse getCurrentBrowserSide() Is Nothing OrElse Not getCurrentBrowserSide.IsBusy Then
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
            ' The bar's visibility comes from the third child element's first attribute in
            ' settings as last loaded.
            msBarFav.Visible = settings.DocumentElement.ChildNodes(2).Attributes(0).Value
            ' Setting scrollOnce to True lets the next hideScroll hide the controls again.
            My.Settings.scrollOnce = True
        End If
    End Sub

End Class
