Partial Public Class frmBrowser
    Inherits Form

#Region "New Bookmark - Context menu"
    ''' <summary>
    ''' Private, unlike the surrounding Friend items, so only code inside frmBrowser can reach it,
    ''' from any of its partial files. Other classes in the assembly cannot.
    ''' </summary>
    Private WithEvents tsmProperties As ToolStripMenuItem
#End Region

    ''' <summary>
    ''' This field and turboMode are Private, so code outside frmBrowser cannot reach them directly
    ''' and must go through the form's own members.
    ''' </summary>
    Private WithEvents videoDownloader As ToolStripMenuItem
    Private WithEvents turboMode As ToolStripMenuItem
End Class
