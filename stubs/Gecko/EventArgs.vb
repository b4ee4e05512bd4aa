' Stands in for the GeckoFx engine: a plain stand-in, not a renderer.
' Arguments of the browser's events, and the download launcher.
Imports System.ComponentModel

Namespace Gecko.Events

    Public Class GeckoNavigatingEventArgs
        Inherits CancelEventArgs

        Friend Sub New(uri As Uri)
            Me.Uri = uri
        End Sub

        Public ReadOnly Property Uri As Uri
    End Class

    Public Class GeckoDocumentCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class GeckoNSSErrorEventArgs
        Inherits EventArgs

        Friend Sub New(uri As Uri, message As String)
            Me.Uri = uri
            Me.Message = message
        End Sub

        Public ReadOnly Property Uri As Uri
        Public ReadOnly Property Message As String
        ''' <summary>Set by a handler to keep the error page from being shown.</summary>
        Public Property Handled As Boolean
    End Class

End Namespace

Namespace Gecko

    Public Class GeckoNavigatedEventArgs
        Inherits EventArgs
    End Class

    Public Class GeckoProgressEventArgs
        Inherits EventArgs

        Friend Sub New(current As Integer, maximum As Integer)
            CurrentProgress = current
            MaximumProgress = maximum
        End Sub

        Public ReadOnly Property CurrentProgress As Integer
        Public ReadOnly Property MaximumProgress As Integer
    End Class

    Public Class GeckoCreateWindowEventArgs
        Inherits EventArgs

        ''' <summary>A handler may set the browser that opens the new window's page; otherwise the link's browser does.</summary>
        Public Property WebBrowser As GeckoWebBrowser
    End Class

    Public Class GeckoCreateWindow2EventArgs
        Inherits CancelEventArgs

        Friend Sub New(uri As String)
            Me.Uri = uri
        End Sub

        Public ReadOnly Property Uri As String
    End Class

    Public Enum GeckoSecurityState
        Insecure
        Broken
        Secure
    End Enum

    ''' <summary>Raises Download for a response that is a file rather than a page.</summary>
    Public NotInheritable Class LauncherDialog
        Private Sub New()
        End Sub

        Public Shared Event Download As EventHandler(Of LauncherDialogEvent)

        Friend Shared Sub Raise(sender As Object, e As LauncherDialogEvent)
            RaiseEvent Download(sender, e)
        End Sub
    End Class

    Public Class LauncherDialogEvent
        Inherits EventArgs

        Friend Sub New(url As String, filename As String)
            Me.Url = url
            Me.Filename = filename
        End Sub

        Public ReadOnly Property Url As String
        Public ReadOnly Property Filename As String

        ''' <summary>Tells the engine not to handle the download itself; the stand-in never saves files, so nothing follows either way.</summary>
        Public Sub Cancel()
        End Sub
    End Class

End Namespace
