Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents msSideSecurityInfo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem63 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents msSideHelp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents msSideAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsLblSeparator As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsTopSignIn As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents IniciarSesionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgregarNuevoUsarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsTopCloseSession As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmLoadingSession As System.Windows.Forms.Timer
    Friend WithEvents InspeccionarElementoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropiedadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNavigatorFoward As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNavigatorCoreHome As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsNavigatorHomePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorHomeChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnFav As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents AgregarAFavoritosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaDeFavoritosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AbrirBarraDeFavoritosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsNavigatorRefresh As System.Windows.Forms.ToolStripButton
    Private WithEvents tsNavigatorStop As System.Windows.Forms.ToolStripButton
    Private WithEvents tsNavigatorSearchBar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsNavigatorCoreTv As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsNavigatorDownloadTv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescargarAudioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorImagesTv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorCoreEdit As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsNavigatorWholePageEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorRegionPageEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorSelectionEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorSourceEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNavigatorDownloadHistory As System.Windows.Forms.ToolStripButton
    Private WithEvents tsNavigatorCfg As System.Windows.Forms.ToolStripButton
    Friend WithEvents msBarFav As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBarFavorites As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBarAddFav As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator

End Class
