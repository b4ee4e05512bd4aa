Imports System.Data.SqlClient
Imports System.Web.HttpUtility

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Interface"
    ''' <summary>
    ''' The Private fields from here on are reachable only inside frmMain, so only this form can
    ''' wire or change these menus. The Friend fields can also be reached by other code in the same
    ''' assembly.
    ''' </summary>
    Private WithEvents linkContextMenu As ContextMenuStrip
    Private WithEvents openToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents openInNewTabToolStripMenuItem As ToolStripMenuItem
    Private WithEvents openInNewWindowToolStripMenuItem As ToolStripMenuItem
    Private WithEvents toolStripMenuItem5 As ToolStripSeparator
    Private WithEvents deleteToolStripMenuItem As ToolStripMenuItem
    Private WithEvents renameToolStripMenuItem As ToolStripMenuItem
    Private WithEvents favContextMenu As ContextMenuStrip
    Private WithEvents openToolStripMenuItem2 As ToolStripMenuItem
    Private WithEvents openInNewWindowToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents toolStripMenuItem7 As ToolStripSeparator
    Private WithEvents deleteToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents renameToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents histContextMenu As ContextMenuStrip
    Private WithEvents openToolStripMenuItem3 As ToolStripMenuItem
    Private WithEvents openInNewTabToolStripMenuItem2 As ToolStripMenuItem
    Private WithEvents openInNewWindowToolStripMenuItem2 As ToolStripMenuItem
    Private WithEvents toolStripMenuItem12 As ToolStripSeparator
    Private WithEvents tsAddToFavoritesFromHistory As ToolStripMenuItem
    Private WithEvents tsdeleteHistory As ToolStripMenuItem
    Private WithEvents toolBarContextMenu As ContextMenuStrip
    Private WithEvents menuBarToolStripMenuItem As ToolStripMenuItem
    Private WithEvents commandBarToolStripMenuItem As ToolStripMenuItem
    Private WithEvents linksBarToolStripMenuItem As ToolStripMenuItem
    Private WithEvents menuTabCenter As ContextMenuStrip
    Private WithEvents closeTabToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents duplicateTabToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents menuTabSide As ContextMenuStrip
    Private WithEvents tsClose As ToolStripMenuItem
    ''' <summary>
    ''' These are Private, so status-bar updates must go through members of this form.
    ''' </summary>
    Private WithEvents tspbLoad As ToolStripProgressBar
    Private WithEvents tsbtnEncryptationState As ToolStripStatusLabel

#End Region

End Class
