' Stands in for the GeckoFx engine: a plain stand-in, not a renderer.
' XPCOM start-up, preferences, services and the nsI* interfaces the program calls.
Imports System.IO

Namespace Gecko

    Public NotInheritable Class Xpcom
        Private Sub New()
        End Sub

        Public Shared Property ProfileDirectory As String

        ''' <summary>The stand-in has no engine files to load from the folder: nothing to do.</summary>
        Public Shared Sub Initialize(binDirectory As String)
        End Sub

        ''' <summary>Stops the loads still running in every browser.</summary>
        Public Shared Sub Shutdown()
            ' Only the running loads are stopped. Nothing like Gecko's XPCOM shutdown happens, so
            ' later calls still work.
            GeckoWebBrowser.StopAll()
        End Sub

        Public Shared ReadOnly Property ComponentRegistrar As nsIComponentRegistrar = New Components()
        Public Shared ReadOnly Property ComponentManager As nsIComponentManager = New Components()

        Public Shared Function GetService(Of T)(contractID As String) As T
            Return Create(Of T)(contractID)
        End Function

        Public Shared Function CreateInstance(Of T)(contractID As String) As T
            Return Create(Of T)(contractID)
        End Function

        Public Shared Function QueryInterface(Of T)(obj As Object) As T
            If TypeOf obj Is T Then Return DirectCast(obj, T)
            Return Nothing
        End Function

        ''' <summary>
        ''' The contract ID is ignored except in the error message: the requested interface type
        ''' alone picks the object. Each call makes a new one, so GetService gives no shared
        ''' service. Types not listed throw NotSupportedException, unlike Gecko, which resolves any
        ''' registered contract.
        ''' </summary>
        Private Shared Function Create(Of T)(contractID As String) As T
            Dim made As Object
            Select Case GetType(T)
                Case GetType(nsIBrowserHistory) : made = New BrowserHistory()
                Case GetType(nsICookieManager) : made = New CookieManager()
                Case GetType(nsIPrintSettingsService) : made = New PrintSettingsService()
                Case GetType(nsILocalFile), GetType(nsIFile) : made = New LocalFile()
                Case Else : Throw New NotSupportedException("The Gecko stand-in has no component " & contractID & " for " & GetType(T).Name & ".")
            End Select
            Return DirectCast(made, T)
        End Function
    End Class

    Public NotInheritable Class Contracts
        Private Sub New()
        End Sub

        Public Const NavHistoryService As String = "@mozilla.org/browser/nav-history-service;1"
    End Class

    ''' <summary>Preference values by name. A value in User wins over the one in Default.</summary>
    Public NotInheritable Class GeckoPreferences
        Private ReadOnly _values As New Dictionary(Of String, Object)

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property [Default] As New GeckoPreferences()
        Public Shared ReadOnly Property User As New GeckoPreferences()

        Default Public Property Item(prefName As String) As Object
            Get
                SyncLock _values
                    Dim value As Object = Nothing
                    _values.TryGetValue(prefName, value)
                    Return value
                End SyncLock
            End Get
            Set(value As Object)
                SyncLock _values
                    _values(prefName) = value
                End SyncLock
            End Set
        End Property

        Friend Shared Function Lookup(prefName As String) As Object
            Return If(User(prefName), [Default](prefName))
        End Function
    End Class

    Public Class nsAString
        Private ReadOnly _value As String

        Public Sub New(value As String)
            _value = value
        End Sub

        Public Overrides Function ToString() As String
            Return _value
        End Function
    End Class

    Public Interface nsIFile
        Sub Append(node As nsAString)
    End Interface

    Public Interface nsILocalFile
        Inherits nsIFile
        Sub InitWithPath(filePath As nsAString)
        Function Clone() As nsIFile
    End Interface

    Public Interface nsIComponentRegistrar
        Sub AutoRegister(aSpec As nsIFile)
    End Interface

    Public Interface nsIComponentManager
        Sub AddBootstrappedManifestLocation(aLocation As nsILocalFile)
    End Interface

    Public Interface nsIBrowserHistory
        Sub RemoveAllPages()
    End Interface

    Public Interface nsICookieManager
        Sub RemoveAll()
    End Interface

    Public Interface nsIPrintSettings
    End Interface

    Public Interface nsIPrintSettingsService
        Function GetNewPrintSettingsAttribute() As nsIPrintSettings
    End Interface

    Public Interface nsIWebBrowserPrint
    End Interface

    Public Interface nsIContentViewer
        Sub SetPageMode(pageMode As Boolean, printSettings As nsIPrintSettings)
    End Interface

    Public Interface nsIDocShell
        Function GetContentViewerAttribute() As nsIContentViewer
    End Interface

    Public Interface nsIMarkupDocumentViewer
        Sub SetFullZoomAttribute(aFullZoom As Single)
    End Interface

    Friend Class LocalFile
        Implements nsILocalFile

        Private _path As String

        Public Sub InitWithPath(filePath As nsAString) Implements nsILocalFile.InitWithPath
            Dim path = filePath.ToString()
            If Not IO.Path.IsPathRooted(path) Then Throw New ArgumentException("The path must be absolute: " & path)
            _path = path
        End Sub

        Public Sub Append(node As nsAString) Implements nsIFile.Append
            _path = Path.Combine(_path, node.ToString())
        End Sub

        Public Function Clone() As nsIFile Implements nsILocalFile.Clone
            Return New LocalFile With {._path = _path}
        End Function
    End Class

    ''' <summary>The stand-in has no extension components: registering them does nothing.</summary>
    Friend Class Components
        Implements nsIComponentRegistrar, nsIComponentManager

        Public Sub AutoRegister(aSpec As nsIFile) Implements nsIComponentRegistrar.AutoRegister
        End Sub

        Public Sub AddBootstrappedManifestLocation(aLocation As nsILocalFile) Implements nsIComponentManager.AddBootstrappedManifestLocation
        End Sub
    End Class

    Friend Class BrowserHistory
        Implements nsIBrowserHistory

        ''' <summary>Empties the back/forward list of every browser.</summary>
        Public Sub RemoveAllPages() Implements nsIBrowserHistory.RemoveAllPages
            ' Gecko's removeAllPages clears the stored global history; here only each browser's
            ' session list is emptied.
            GeckoWebBrowser.ClearAllHistory()
        End Sub
    End Class

    Friend Class CookieManager
        Implements nsICookieManager

        Public Sub RemoveAll() Implements nsICookieManager.RemoveAll
            PageLoad.Cookies = New Net.CookieContainer()
        End Sub
    End Class

    Friend Class PrintSettings
        Implements nsIPrintSettings
    End Class

    Friend Class PrintSettingsService
        Implements nsIPrintSettingsService

        Public Function GetNewPrintSettingsAttribute() As nsIPrintSettings Implements nsIPrintSettingsService.GetNewPrintSettingsAttribute
            Return New PrintSettings()
        End Function
    End Class

End Namespace
