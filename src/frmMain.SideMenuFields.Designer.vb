Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Rango menuSide"
    'opciones del menú lateral definido el 2023 para darle un poco de fumil
    Private WithEvents msSideNewTab As ToolStripMenuItem
    ''' <summary>
    ''' As WithEvents fields, Handles clauses fire only for the item currently assigned. Assigning a
    ''' new item moves those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Private WithEvents msSideDuplicateTab As ToolStripMenuItem
    Private WithEvents msSideNewWindow As ToolStripMenuItem
    Private WithEvents msSideCloseTab As ToolStripMenuItem

    Private WithEvents msSideOpen As ToolStripMenuItem
    Private WithEvents msSideSaveAs As ToolStripMenuItem

    Private WithEvents ToolStripSeparator17 As ToolStripSeparator

    Private WithEvents msSidePrint As ToolStripMenuItem
    Private WithEvents msSidePrintPreview As ToolStripMenuItem

    Private WithEvents ToolStripSeparator18 As ToolStripSeparator

    Private WithEvents msSideProperties As ToolStripMenuItem
    Private WithEvents ToolStripMenuItem31 As ToolStripMenuItem

    Private WithEvents msSideCut As ToolStripMenuItem
    Private WithEvents msSideCopy As ToolStripMenuItem
    Private WithEvents msSidePaste As ToolStripMenuItem

    Private WithEvents ToolStripSeparator19 As ToolStripSeparator

    Private WithEvents msSideSelectAll As ToolStripMenuItem

    Private WithEvents msSideFavoritesMenu As ToolStripMenuItem
    Private WithEvents msSideAddToFav As ToolStripMenuItem
    Private WithEvents msSideAddToFavBar As ToolStripMenuItem

    Private WithEvents ToolStripSeparator20 As ToolStripSeparator
    Private WithEvents msSideOrganizeFav As ToolStripMenuItem

    Private WithEvents ToolStripSeparator21 As ToolStripSeparator

    Private WithEvents msSideLinks As ToolStripMenuItem

    Private WithEvents msSideSeeMenu As ToolStripMenuItem

    Private WithEvents tsBrowsingBar As ToolStripMenuItem
    Private WithEvents msSideSeeFav As ToolStripMenuItem
    Private WithEvents msSideSeeHistory As ToolStripMenuItem

    Private WithEvents ToolStripSeparator23 As ToolStripSeparator

    Private WithEvents tsGoTo As ToolStripMenuItem
    Private WithEvents msSideGoBack As ToolStripMenuItem
    Private WithEvents msSideGoFwd As ToolStripMenuItem

    Private WithEvents ToolStripSeparator24 As ToolStripSeparator
    Private WithEvents msSideGoHomePage As ToolStripMenuItem

    Private WithEvents ToolStripSeparator25 As ToolStripSeparator

    Private WithEvents msSideStop As ToolStripMenuItem
    Private WithEvents msSideRefresh As ToolStripMenuItem


    Private WithEvents ToolStripSeparator26 As ToolStripSeparator
    Private WithEvents ToolStripMenuItem53 As ToolStripMenuItem

    Private WithEvents msSideMoreZoom As ToolStripMenuItem
    Private WithEvents msSideLessZoom As ToolStripMenuItem


    Private WithEvents msSideSourceCode As ToolStripMenuItem

    Private WithEvents msSizeFullScreen As ToolStripMenuItem
    Private WithEvents ToolStripMenuItem58 As ToolStripMenuItem


    Private WithEvents msSideDeleteHistory As ToolStripMenuItem
    Private WithEvents msSideCookiesExplorer As ToolStripMenuItem

#End Region 'Rango menu side
End Class
