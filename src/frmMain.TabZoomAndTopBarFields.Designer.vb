Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecargarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AgregarAFavoritosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CerrarPestañaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnSecureWeb As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbtnZoom As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsMenu400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenu200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenu150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenu100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenu50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenuZoomOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenuZoomIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AbrirPestañaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CerrarPestañaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirEnVentanaLadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FowardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsAddToFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSideOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSideNewTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNewWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSideFav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsSideProp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveLinkComoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSideSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecargarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Private WithEvents tsbtnToolBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsTopMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsTopBellanex As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsTopClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsTopMaximize As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsTopMinimaze As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

End Class
