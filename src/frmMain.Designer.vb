Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.LeftTc1 = New System.Windows.Forms.TabControl()
        Me.tb1 = New System.Windows.Forms.TabPage()
        Me.tb2 = New System.Windows.Forms.TabPage()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.linkContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.openToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.openInNewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.openInNewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirEnVentanaLadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.deleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.renameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.histContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.openToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.openInNewTabToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.openInNewWindowToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirEnVentanaAbajoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsAddToFavoritesFromHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsdeleteHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgListView = New System.Windows.Forms.ImageList(Me.components)
        Me.menuTabCenter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.closeTabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.duplicateTabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevaVentanaAbajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecargarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadAllTabsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToMyGroupsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarAFavoritosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.CerrarPestañaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTabSide = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirPestañaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargarInicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecargarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CerrarPestañaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorMenu = New System.Windows.Forms.ToolStrip()
        Me.toolBarContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.linksBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.commandBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorBack = New System.Windows.Forms.ToolStripButton()
        Me.tsNavigatorFoward = New System.Windows.Forms.ToolStripButton()
        Me.tsNavigatorCoreHome = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsNavigatorHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorHomeChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.MyGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorSiteIcon = New System.Windows.Forms.ToolStripSplitButton()
        Me.RecentlyOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenMoreHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorCboBar = New System.Windows.Forms.ToolStripTextBox()
        Me.tsNavigatorRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsNavigatorStop = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFav = New System.Windows.Forms.ToolStripSplitButton()
        Me.AgregarAFavoritosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListaDeFavoritosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirBarraDeFavoritosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorCfg = New System.Windows.Forms.ToolStripButton()
        Me.tsNavigatorCoreTv = New System.Windows.Forms.ToolStripSplitButton()
        Me.VideoPlaybackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorDownloadTv = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescargarAudioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorImagesTv = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorCoreEdit = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsNavigatorWholePageEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorRegionPageEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorSelectionEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenTextEditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorSourceEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNavigatorDownloadHistory = New System.Windows.Forms.ToolStripButton()
        Me.tsNavigatorSearchBar = New System.Windows.Forms.ToolStripTextBox()
        Me.tsNavigatorSearchButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsMediaFeatures = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbtnGallery = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsTopSignIn1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.IniciarSesionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMangeUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.msImportExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menNoLinksCenter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BackwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FowardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSilentTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.TranslateWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToMyGroupsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsAddToFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveLinkComoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyLinkToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InspeccionarElementoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropiedadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInsideWbSide = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsSideOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSideNewTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNewWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToMyGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSideFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSideSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSideProp = New System.Windows.Forms.ToolStripMenuItem()
        Me.favContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.openToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.openInNewWindowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AbrirEnVentanaAbajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirEnVentanaArribaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.deleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.renameToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.CustomizeTitleWidthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlyImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlyTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageAndTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBottom = New System.Windows.Forms.StatusStrip()
        Me.tsbStatusBar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsLblSeparator = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspbLoad = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsbtnZoom = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsMenuZoomOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMenuZoomIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMenu400 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMenu200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMenu150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMenu100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMenu50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnEncryptationState = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbtnSecureWeb = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tpnew = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.tsTopMenu = New System.Windows.Forms.ToolStrip()
        Me.tsTopBellanex = New System.Windows.Forms.ToolStripButton()
        Me.tsTopClose = New System.Windows.Forms.ToolStripButton()
        Me.tsTopMaximize = New System.Windows.Forms.ToolStripButton()
        Me.tsTopMinimaze = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnFeedback = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnDualMode = New System.Windows.Forms.ToolStripButton()
        Me.tsTopCloseSession = New System.Windows.Forms.ToolStripButton()
        Me.tsTopSignIn = New System.Windows.Forms.ToolStripSplitButton()
        Me.IniciarSesionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarNuevoUsarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportExportUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.msBarMenu = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideNewTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideDuplicateTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideNewWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideCloseTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSidePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSidePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSideProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSidePaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSideSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideFavoritesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideAddToFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideAddToFavBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSideOrganizeFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSideLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSideSeeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBrowsingBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideSeeFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideSeeHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsGoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideGoBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideGoFwd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSideGoHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.msSideGoSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideMoreZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideLessZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideSourceCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSizeFullScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem58 = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideDeleteHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideCookiesExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideWebInspector = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideSecurityInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem63 = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.msSideAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.msBarFav = New System.Windows.Forms.ToolStrip()
        Me.tsBarFavorites = New System.Windows.Forms.ToolStripButton()
        Me.tsBarAddFav = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmS = New System.Windows.Forms.Timer(Me.components)
        Me.imgLoading = New System.Windows.Forms.ImageList(Me.components)
        Me.tmLoading = New System.Windows.Forms.Timer(Me.components)
        Me.scBellanexBrowser = New System.Windows.Forms.SplitContainer()
        Me.tcShowGallery = New System.Windows.Forms.TabControl()
        Me.tpWb = New System.Windows.Forms.TabPage()
        Me.pnWebSite = New System.Windows.Forms.Panel()
        Me.pnFav1 = New System.Windows.Forms.Panel()
        Me.pnInside6 = New System.Windows.Forms.Panel()
        Me.cMenuLv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenNewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnFavV = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl6 = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOpenNew6 = New System.Windows.Forms.Button()
        Me.lb6 = New System.Windows.Forms.Label()
        Me.pnG1 = New System.Windows.Forms.Panel()
        Me.btnCloseG1 = New System.Windows.Forms.Button()
        Me.pnMost1 = New System.Windows.Forms.Panel()
        Me.pnInside4 = New System.Windows.Forms.Panel()
        Me.btnShowMostV = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lbl4 = New System.Windows.Forms.LinkLabel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnOpenNew4 = New System.Windows.Forms.Button()
        Me.lb4 = New System.Windows.Forms.Label()
        Me.pnLast1 = New System.Windows.Forms.Panel()
        Me.pnInside5 = New System.Windows.Forms.Panel()
        Me.btnLastV = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl5 = New System.Windows.Forms.LinkLabel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnOpenNew5 = New System.Windows.Forms.Button()
        Me.lb5 = New System.Windows.Forms.Label()
        Me.tpList = New System.Windows.Forms.TabPage()
        Me.pnList = New System.Windows.Forms.Panel()
        Me.pnG2 = New System.Windows.Forms.Panel()
        Me.btnCloseG2 = New System.Windows.Forms.Button()
        Me.pnMost2 = New System.Windows.Forms.Panel()
        Me.lv4 = New System.Windows.Forms.ListView()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnDelete4 = New System.Windows.Forms.Button()
        Me.lb10 = New System.Windows.Forms.Label()
        Me.pnLast2 = New System.Windows.Forms.Panel()
        Me.lv5 = New System.Windows.Forms.ListView()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.btnDelete5 = New System.Windows.Forms.Button()
        Me.lb11 = New System.Windows.Forms.Label()
        Me.pnFav2 = New System.Windows.Forms.Panel()
        Me.lv6 = New System.Windows.Forms.ListView()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.btnDelete6 = New System.Windows.Forms.Button()
        Me.lb12 = New System.Windows.Forms.Label()
        Me.scAllBrowser = New System.Windows.Forms.SplitContainer()
        Me.scMainBrowser = New System.Windows.Forms.SplitContainer()
        Me.tcCenter200 = New Bellanex.TabControlButton()
        Me.tpLast1 = New System.Windows.Forms.TabPage()
        Me.g1 = New Gecko.GeckoWebBrowser()
        Me.scBottomDev = New System.Windows.Forms.SplitContainer()
        Me.tcFavHis = New System.Windows.Forms.TabControl()
        Me.favTabPage = New System.Windows.Forms.TabPage()
        Me.favTreeView = New System.Windows.Forms.TreeView()
        Me.pnFav = New System.Windows.Forms.Panel()
        Me.llManageBookmark = New System.Windows.Forms.LinkLabel()
        Me.btnFavClose = New System.Windows.Forms.Button()
        Me.btnCloseFavHistory = New System.Windows.Forms.Button()
        Me.historyTabPage = New System.Windows.Forms.TabPage()
        Me.pnTree = New System.Windows.Forms.Panel()
        Me.historyTreeView = New System.Windows.Forms.TreeView()
        Me.pnSearch = New System.Windows.Forms.Panel()
        Me.cboHistory = New System.Windows.Forms.ComboBox()
        Me.txtSearchTree = New System.Windows.Forms.TextBox()
        Me.btnCloseHistory = New System.Windows.Forms.Button()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.groupTabPage = New System.Windows.Forms.TabPage()
        Me.tvGroup = New System.Windows.Forms.TreeView()
        Me.pnBottom = New System.Windows.Forms.Panel()
        Me.btnCloseGroup = New System.Windows.Forms.Button()
        Me.llStartUp = New System.Windows.Forms.LinkLabel()
        Me.scSecondaryBrowser = New System.Windows.Forms.SplitContainer()
        Me.tcSide200 = New Bellanex.TabControlButton()
        Me.tpLast2 = New System.Windows.Forms.TabPage()
        Me.g2 = New Gecko.GeckoWebBrowser()
        Me.rtb1 = New Bellanex.RichTextBoxPrint()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnGmail = New System.Windows.Forms.Button()
        Me.ImgEditor = New System.Windows.Forms.ImageList(Me.components)
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnBullet = New System.Windows.Forms.Button()
        Me.btnSave1 = New System.Windows.Forms.Button()
        Me.ButtonRight = New System.Windows.Forms.Button()
        Me.ButtonCenter = New System.Windows.Forms.Button()
        Me.ButtonLeft = New System.Windows.Forms.Button()
        Me.pnlBarUp = New System.Windows.Forms.Panel()
        Me.btnRedo = New System.Windows.Forms.Button()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.btnCloseE = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnSaveDoc = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnBackColorWord = New System.Windows.Forms.Button()
        Me.bntScreenShot = New System.Windows.Forms.Button()
        Me.nud1 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBoxColorSelected = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cboFont = New System.Windows.Forms.ComboBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnInsertImage = New System.Windows.Forms.Button()
        Me.btnStrikeout = New System.Windows.Forms.Button()
        Me.btnUnderlined = New System.Windows.Forms.Button()
        Me.btnItalic = New System.Windows.Forms.Button()
        Me.btnBlod = New System.Windows.Forms.Button()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnCut = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.pd1 = New System.Drawing.Printing.PrintDocument()
        Me.cd1 = New System.Windows.Forms.ColorDialog()
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.trmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tsAlert = New System.Windows.Forms.ToolStrip()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsL1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsLTitle = New System.Windows.Forms.ToolStripLabel()
        Me.menuLinksCenter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOpenNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOpenWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAddGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmClose = New System.Windows.Forms.Timer(Me.components)
        Me.tmOpenFav = New System.Windows.Forms.Timer(Me.components)
        Me.tmLoadingSession = New System.Windows.Forms.Timer(Me.components)
        Me.pbCenter = New System.Windows.Forms.ProgressBar()
        Me.bwTabs = New System.ComponentModel.BackgroundWorker()
        Me.pnTopBar = New System.Windows.Forms.Panel()
        Me.btnTUser = New System.Windows.Forms.Button()
        Me.btnMinimizeT = New System.Windows.Forms.Button()
        Me.btnTmaxi = New System.Windows.Forms.Button()
        Me.btnTclose = New System.Windows.Forms.Button()
        Me.pnMajor1 = New System.Windows.Forms.Panel()
        Me.bwShowControls = New System.ComponentModel.BackgroundWorker()
        Me.tsPopUp = New System.Windows.Forms.ToolStrip()
        Me.tsBtnClosePopup = New System.Windows.Forms.ToolStripButton()
        Me.tslbl1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AllowOnceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllowPermanentilyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBtnAddException = New System.Windows.Forms.ToolStripButton()
        Me.menuImagesCenter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.copyPictureLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPictureContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.savePicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.openPicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.viewSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.tpLast = New System.Windows.Forms.TabPage()
        Me.tmSearch = New System.Windows.Forms.Timer(Me.components)
        Me.menuImagesSide = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiCopyPic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCopyCont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSavePic = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOpenPic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmSlideMini = New System.Windows.Forms.Timer(Me.components)
        Me.lsShow = New Bellanex.LoadStatus()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.LeftTc1.SuspendLayout()
        Me.linkContextMenu.SuspendLayout()
        Me.histContextMenu.SuspendLayout()
        Me.menuTabCenter.SuspendLayout()
        Me.menuTabSide.SuspendLayout()
        Me.tsNavigatorMenu.SuspendLayout()
        Me.toolBarContextMenu.SuspendLayout()
        Me.menNoLinksCenter.SuspendLayout()
        Me.menuInsideWbSide.SuspendLayout()
        Me.favContextMenu.SuspendLayout()
        Me.tsBottom.SuspendLayout()
        Me.tsTopMenu.SuspendLayout()
        Me.msBarMenu.SuspendLayout()
        Me.msBarFav.SuspendLayout()
        CType(Me.scBellanexBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scBellanexBrowser.Panel1.SuspendLayout()
        Me.scBellanexBrowser.Panel2.SuspendLayout()
        Me.scBellanexBrowser.SuspendLayout()
        Me.tcShowGallery.SuspendLayout()
        Me.tpWb.SuspendLayout()
        Me.pnWebSite.SuspendLayout()
        Me.pnFav1.SuspendLayout()
        Me.pnInside6.SuspendLayout()
        Me.cMenuLv.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnG1.SuspendLayout()
        Me.pnMost1.SuspendLayout()
        Me.pnInside4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnLast1.SuspendLayout()
        Me.pnInside5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.tpList.SuspendLayout()
        Me.pnList.SuspendLayout()
        Me.pnG2.SuspendLayout()
        Me.pnMost2.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnLast2.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.pnFav2.SuspendLayout()
        Me.Panel26.SuspendLayout()
        CType(Me.scAllBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scAllBrowser.Panel1.SuspendLayout()
        Me.scAllBrowser.Panel2.SuspendLayout()
        Me.scAllBrowser.SuspendLayout()
        CType(Me.scMainBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMainBrowser.Panel1.SuspendLayout()
        Me.scMainBrowser.Panel2.SuspendLayout()
        Me.scMainBrowser.SuspendLayout()
        Me.tcCenter200.SuspendLayout()
        Me.tpLast1.SuspendLayout()
        CType(Me.scBottomDev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scBottomDev.Panel1.SuspendLayout()
        Me.scBottomDev.SuspendLayout()
        Me.tcFavHis.SuspendLayout()
        Me.favTabPage.SuspendLayout()
        Me.pnFav.SuspendLayout()
        Me.historyTabPage.SuspendLayout()
        Me.pnTree.SuspendLayout()
        Me.pnSearch.SuspendLayout()
        Me.groupTabPage.SuspendLayout()
        Me.pnBottom.SuspendLayout()
        CType(Me.scSecondaryBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSecondaryBrowser.Panel1.SuspendLayout()
        Me.scSecondaryBrowser.Panel2.SuspendLayout()
        Me.scSecondaryBrowser.SuspendLayout()
        Me.tcSide200.SuspendLayout()
        Me.tpLast2.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlBarUp.SuspendLayout()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxColorSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tsAlert.SuspendLayout()
        Me.menuLinksCenter.SuspendLayout()
        Me.pnTopBar.SuspendLayout()
        Me.pnMajor1.SuspendLayout()
        Me.tsPopUp.SuspendLayout()
        Me.menuImagesCenter.SuspendLayout()
        Me.menuImagesSide.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.LeftTc1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lv1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.ForeColor = System.Drawing.Color.DimGray
        Me.SplitContainer1.Size = New System.Drawing.Size(955, 121)
        Me.SplitContainer1.SplitterDistance = 709
        Me.SplitContainer1.TabIndex = 0
        '
        'LeftTc1
        '
        Me.LeftTc1.Controls.Add(Me.tb1)
        Me.LeftTc1.Controls.Add(Me.tb2)
        Me.LeftTc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftTc1.Location = New System.Drawing.Point(0, 0)
        Me.LeftTc1.Name = "LeftTc1"
        Me.LeftTc1.SelectedIndex = 0
        Me.LeftTc1.Size = New System.Drawing.Size(709, 121)
        Me.LeftTc1.TabIndex = 0
        '
        'tb1
        '
        Me.tb1.Location = New System.Drawing.Point(4, 22)
        Me.tb1.Name = "tb1"
        Me.tb1.Padding = New System.Windows.Forms.Padding(3)
        Me.tb1.Size = New System.Drawing.Size(701, 95)
        Me.tb1.TabIndex = 0
        Me.tb1.Text = "Favorites"
        Me.tb1.UseVisualStyleBackColor = True
        '
        'tb2
        '
        Me.tb2.Location = New System.Drawing.Point(4, 22)
        Me.tb2.Name = "tb2"
        Me.tb2.Padding = New System.Windows.Forms.Padding(3)
        Me.tb2.Size = New System.Drawing.Size(701, 95)
        Me.tb2.TabIndex = 1
        Me.tb2.Text = "History"
        Me.tb2.UseVisualStyleBackColor = True
        '
        'lv1
        '
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(709, 121)
        Me.lv1.TabIndex = 0
        Me.lv1.UseCompatibleStateImageBehavior = False
        '
        'linkContextMenu
        '
        Me.linkContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.openToolStripMenuItem1, Me.openInNewTabToolStripMenuItem, Me.toolStripMenuItem5, Me.openInNewWindowToolStripMenuItem, Me.AbrirEnVentanaLadoToolStripMenuItem, Me.ToolStripSeparator9, Me.deleteToolStripMenuItem, Me.renameToolStripMenuItem})
        Me.linkContextMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.linkContextMenu.Name = "linkContextMenu"
        Me.linkContextMenu.Size = New System.Drawing.Size(187, 148)
        '
        'openToolStripMenuItem1
        '
        Me.openToolStripMenuItem1.Name = "openToolStripMenuItem1"
        Me.openToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.openToolStripMenuItem1.Text = "Open"
        '
        'openInNewTabToolStripMenuItem
        '
        Me.openInNewTabToolStripMenuItem.Name = "openInNewTabToolStripMenuItem"
        Me.openInNewTabToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.openInNewTabToolStripMenuItem.Text = "Open in new tab"
        '
        'toolStripMenuItem5
        '
        Me.toolStripMenuItem5.Name = "toolStripMenuItem5"
        Me.toolStripMenuItem5.Size = New System.Drawing.Size(183, 6)
        '
        'openInNewWindowToolStripMenuItem
        '
        Me.openInNewWindowToolStripMenuItem.Name = "openInNewWindowToolStripMenuItem"
        Me.openInNewWindowToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.openInNewWindowToolStripMenuItem.Text = "Open in new window"
        '
        'AbrirEnVentanaLadoToolStripMenuItem
        '
        Me.AbrirEnVentanaLadoToolStripMenuItem.Name = "AbrirEnVentanaLadoToolStripMenuItem"
        Me.AbrirEnVentanaLadoToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AbrirEnVentanaLadoToolStripMenuItem.Text = "Open in dual mode"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(183, 6)
        '
        'deleteToolStripMenuItem
        '
        Me.deleteToolStripMenuItem.Name = "deleteToolStripMenuItem"
        Me.deleteToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.deleteToolStripMenuItem.Text = "Delete"
        '
        'renameToolStripMenuItem
        '
        Me.renameToolStripMenuItem.Name = "renameToolStripMenuItem"
        Me.renameToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.renameToolStripMenuItem.Text = "Rename"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1430415371_rating.png")
        Me.imgList.Images.SetKeyName(1, "1408362172_internet.png")
        Me.imgList.Images.SetKeyName(2, "1426962994_tear_of_calendar.png")
        Me.imgList.Images.SetKeyName(3, "1408393013_add_file.png")
        Me.imgList.Images.SetKeyName(4, "1428175498_globe-01-24.png")
        Me.imgList.Images.SetKeyName(5, "1_loading.png")
        Me.imgList.Images.SetKeyName(6, "2_loading.png")
        Me.imgList.Images.SetKeyName(7, "3_loading.png")
        Me.imgList.Images.SetKeyName(8, "4_loading.png")
        Me.imgList.Images.SetKeyName(9, "20x20.png")
        Me.imgList.Images.SetKeyName(HTLEFT, "1.png")
        Me.imgList.Images.SetKeyName(HTRIGHT, "2.png")
        Me.imgList.Images.SetKeyName(HTTOP, "3.png")
        Me.imgList.Images.SetKeyName(HTTOPLEFT, "4.png")
        Me.imgList.Images.SetKeyName(HTTOPRIGHT, "1.png")
        '
        'histContextMenu
        '
        Me.histContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.openToolStripMenuItem3, Me.openInNewTabToolStripMenuItem2, Me.toolStripMenuItem12, Me.openInNewWindowToolStripMenuItem2, Me.AbrirEnVentanaAbajoToolStripMenuItem1, Me.ToolStripSeparator1, Me.tsAddToFavoritesFromHistory, Me.tsdeleteHistory})
        Me.histContextMenu.Name = "histContextMenu"
        Me.histContextMenu.Size = New System.Drawing.Size(187, 148)
        '
        'openToolStripMenuItem3
        '
        Me.openToolStripMenuItem3.Name = "openToolStripMenuItem3"
        Me.openToolStripMenuItem3.Size = New System.Drawing.Size(186, 22)
        Me.openToolStripMenuItem3.Text = "Open"
        '
        'openInNewTabToolStripMenuItem2
        '
        Me.openInNewTabToolStripMenuItem2.Name = "openInNewTabToolStripMenuItem2"
        Me.openInNewTabToolStripMenuItem2.Size = New System.Drawing.Size(186, 22)
        Me.openInNewTabToolStripMenuItem2.Text = "Open in new tab"
        '
        'toolStripMenuItem12
        '
        Me.toolStripMenuItem12.Name = "toolStripMenuItem12"
        Me.toolStripMenuItem12.Size = New System.Drawing.Size(183, 6)
        '
        'openInNewWindowToolStripMenuItem2
        '
        Me.openInNewWindowToolStripMenuItem2.Name = "openInNewWindowToolStripMenuItem2"
        Me.openInNewWindowToolStripMenuItem2.Size = New System.Drawing.Size(186, 22)
        Me.openInNewWindowToolStripMenuItem2.Text = "Open in new window"
        '
        'AbrirEnVentanaAbajoToolStripMenuItem1
        '
        Me.AbrirEnVentanaAbajoToolStripMenuItem1.Name = "AbrirEnVentanaAbajoToolStripMenuItem1"
        Me.AbrirEnVentanaAbajoToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.AbrirEnVentanaAbajoToolStripMenuItem1.Text = "Open in dual mode"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(183, 6)
        '
        'tsAddToFavoritesFromHistory
        '
        Me.tsAddToFavoritesFromHistory.Name = "tsAddToFavoritesFromHistory"
        Me.tsAddToFavoritesFromHistory.Size = New System.Drawing.Size(186, 22)
        Me.tsAddToFavoritesFromHistory.Text = "Add to Bookmark"
        '
        'tsdeleteHistory
        '
        Me.tsdeleteHistory.Name = "tsdeleteHistory"
        Me.tsdeleteHistory.Size = New System.Drawing.Size(186, 22)
        Me.tsdeleteHistory.Text = "Delete"
        '
        'imgListView
        '
        Me.imgListView.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgListView.ImageSize = New System.Drawing.Size(200, 200)
        Me.imgListView.TransparentColor = System.Drawing.Color.Transparent
        '
        'menuTabCenter
        '
        Me.menuTabCenter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.closeTabToolStripMenuItem1, Me.DuplicateTabToolStripMenuItem, Me.duplicateTabToolStripMenuItem1, Me.NuevaVentanaAbajoToolStripMenuItem, Me.ToolStripSeparator5, Me.RecargarToolStripMenuItem, Me.ReloadAllTabsToolStripMenuItem, Me.ToolStripSeparator6, Me.AddToMyGroupsToolStripMenuItem2, Me.AgregarAFavoritosToolStripMenuItem, Me.ToolStripSeparator7, Me.CerrarPestañaToolStripMenuItem})
        Me.menuTabCenter.Name = "contextMenuStrip1"
        Me.menuTabCenter.ShowImageMargin = False
        Me.menuTabCenter.Size = New System.Drawing.Size(203, 220)
        '
        'closeTabToolStripMenuItem1
        '
        Me.closeTabToolStripMenuItem1.Name = "closeTabToolStripMenuItem1"
        Me.closeTabToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.closeTabToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.closeTabToolStripMenuItem1.Text = "New tab"
        '
        'DuplicateTabToolStripMenuItem
        '
        Me.DuplicateTabToolStripMenuItem.Name = "DuplicateTabToolStripMenuItem"
        Me.DuplicateTabToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DuplicateTabToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DuplicateTabToolStripMenuItem.Text = "Duplicate tab"
        '
        'duplicateTabToolStripMenuItem1
        '
        Me.duplicateTabToolStripMenuItem1.Name = "duplicateTabToolStripMenuItem1"
        Me.duplicateTabToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.duplicateTabToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.duplicateTabToolStripMenuItem1.Text = "New window"
        '
        'NuevaVentanaAbajoToolStripMenuItem
        '
        Me.NuevaVentanaAbajoToolStripMenuItem.Name = "NuevaVentanaAbajoToolStripMenuItem"
        Me.NuevaVentanaAbajoToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.NuevaVentanaAbajoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.NuevaVentanaAbajoToolStripMenuItem.Text = "Open dual mode"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(199, 6)
        '
        'RecargarToolStripMenuItem
        '
        Me.RecargarToolStripMenuItem.Name = "RecargarToolStripMenuItem"
        Me.RecargarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RecargarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RecargarToolStripMenuItem.Text = "Reload"
        '
        'ReloadAllTabsToolStripMenuItem
        '
        Me.ReloadAllTabsToolStripMenuItem.Name = "ReloadAllTabsToolStripMenuItem"
        Me.ReloadAllTabsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ReloadAllTabsToolStripMenuItem.Text = "Reload all tabs"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(199, 6)
        '
        'AddToMyGroupsToolStripMenuItem2
        '
        Me.AddToMyGroupsToolStripMenuItem2.Name = "AddToMyGroupsToolStripMenuItem2"
        Me.AddToMyGroupsToolStripMenuItem2.Size = New System.Drawing.Size(202, 22)
        Me.AddToMyGroupsToolStripMenuItem2.Text = "Add to My Groups"
        '
        'AgregarAFavoritosToolStripMenuItem
        '
        Me.AgregarAFavoritosToolStripMenuItem.Name = "AgregarAFavoritosToolStripMenuItem"
        Me.AgregarAFavoritosToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AgregarAFavoritosToolStripMenuItem.Text = "Add to Bookmarks"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(199, 6)
        '
        'CerrarPestañaToolStripMenuItem
        '
        Me.CerrarPestañaToolStripMenuItem.Name = "CerrarPestañaToolStripMenuItem"
        Me.CerrarPestañaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.CerrarPestañaToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CerrarPestañaToolStripMenuItem.Text = "Close Tab"
        '
        'menuTabSide
        '
        Me.menuTabSide.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirPestañaToolStripMenuItem, Me.CargarInicioToolStripMenuItem, Me.RecargarToolStripMenuItem1, Me.ToolStripSeparator8, Me.CerrarPestañaToolStripMenuItem1, Me.tsClose})
        Me.menuTabSide.Name = "contextMenuStrip1"
        Me.menuTabSide.ShowImageMargin = False
        Me.menuTabSide.Size = New System.Drawing.Size(141, 120)
        '
        'AbrirPestañaToolStripMenuItem
        '
        Me.AbrirPestañaToolStripMenuItem.Name = "AbrirPestañaToolStripMenuItem"
        Me.AbrirPestañaToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.AbrirPestañaToolStripMenuItem.Text = "Open Tab"
        '
        'CargarInicioToolStripMenuItem
        '
        Me.CargarInicioToolStripMenuItem.Name = "CargarInicioToolStripMenuItem"
        Me.CargarInicioToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.CargarInicioToolStripMenuItem.Text = "Load Home Page"
        '
        'RecargarToolStripMenuItem1
        '
        Me.RecargarToolStripMenuItem1.Name = "RecargarToolStripMenuItem1"
        Me.RecargarToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.RecargarToolStripMenuItem1.Text = "Reload Page"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(137, 6)
        '
        'CerrarPestañaToolStripMenuItem1
        '
        Me.CerrarPestañaToolStripMenuItem1.Name = "CerrarPestañaToolStripMenuItem1"
        Me.CerrarPestañaToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.CerrarPestañaToolStripMenuItem1.Text = "Close Tab"
        '
        'tsClose
        '
        Me.tsClose.Name = "tsClose"
        Me.tsClose.Size = New System.Drawing.Size(140, 22)
        Me.tsClose.Text = "Close dual mode"
        '
        'tsNavigatorMenu
        '
        Me.tsNavigatorMenu.AllowMerge = False
        Me.tsNavigatorMenu.AutoSize = False
        Me.tsNavigatorMenu.BackColor = System.Drawing.Color.Transparent
        Me.tsNavigatorMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsNavigatorMenu.ContextMenuStrip = Me.toolBarContextMenu
        Me.tsNavigatorMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsNavigatorMenu.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsNavigatorMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsNavigatorMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsNavigatorBack, Me.tsNavigatorFoward, Me.tsNavigatorCoreHome, Me.tsNavigatorSiteIcon, Me.tsNavigatorCboBar, Me.tsNavigatorRefresh, Me.tsNavigatorStop, Me.tsbtnFav, Me.tsNavigatorCfg, Me.tsNavigatorCoreTv, Me.tsNavigatorCoreEdit, Me.tsNavigatorDownloadHistory, Me.tsNavigatorSearchBar, Me.tsNavigatorSearchButton, Me.tsMediaFeatures, Me.tsTopSignIn1})
        Me.tsNavigatorMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsNavigatorMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsNavigatorMenu.Name = "tsNavigatorMenu"
        Me.tsNavigatorMenu.Padding = New System.Windows.Forms.Padding(0)
        Me.tsNavigatorMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsNavigatorMenu.Size = New System.Drawing.Size(1142, HTTOPRIGHT)
        Me.tsNavigatorMenu.TabIndex = HTTOPRIGHT
        Me.tsNavigatorMenu.Visible = False
        '
        'toolBarContextMenu
        '
        Me.toolBarContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuBarToolStripMenuItem, Me.linksBarToolStripMenuItem, Me.commandBarToolStripMenuItem})
        Me.toolBarContextMenu.Name = "toolBarContextMenu"
        Me.toolBarContextMenu.OwnerItem = Me.tsbtnToolBar
        Me.toolBarContextMenu.Size = New System.Drawing.Size(151, 70)
        '
        'menuBarToolStripMenuItem
        '
        Me.menuBarToolStripMenuItem.CheckOnClick = True
        Me.menuBarToolStripMenuItem.Name = "menuBarToolStripMenuItem"
        Me.menuBarToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.menuBarToolStripMenuItem.Text = "Menu Bar"
        '
        'linksBarToolStripMenuItem
        '
        Me.linksBarToolStripMenuItem.Name = "linksBarToolStripMenuItem"
        Me.linksBarToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.linksBarToolStripMenuItem.Text = "Boolmarks Bar"
        '
        'commandBarToolStripMenuItem
        '
        Me.commandBarToolStripMenuItem.CheckOnClick = True
        Me.commandBarToolStripMenuItem.Name = "commandBarToolStripMenuItem"
        Me.commandBarToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.commandBarToolStripMenuItem.Text = "Status Bar"
        '
        'tsbtnToolBar
        '
        Me.tsbtnToolBar.DropDown = Me.toolBarContextMenu
        Me.tsbtnToolBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsbtnToolBar.Name = "tsbtnToolBar"
        Me.tsbtnToolBar.Size = New System.Drawing.Size(159, 22)
        Me.tsbtnToolBar.Text = "Toolbars"
        '
        'tsNavigatorBack
        '
        Me.tsNavigatorBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorBack.Enabled = False
        Me.tsNavigatorBack.Image = CType(resources.GetObject("tsNavigatorBack.Image"), System.Drawing.Image)
        Me.tsNavigatorBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsNavigatorBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorBack.Name = "tsNavigatorBack"
        Me.tsNavigatorBack.Size = New System.Drawing.Size(28, HTRIGHT)
        Me.tsNavigatorBack.Text = "Backward"
        Me.tsNavigatorBack.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsNavigatorBack.ToolTipText = "Backward"
        '
        'tsNavigatorFoward
        '
        Me.tsNavigatorFoward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorFoward.Enabled = False
        Me.tsNavigatorFoward.Image = CType(resources.GetObject("tsNavigatorFoward.Image"), System.Drawing.Image)
        Me.tsNavigatorFoward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsNavigatorFoward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorFoward.Name = "tsNavigatorFoward"
        Me.tsNavigatorFoward.Size = New System.Drawing.Size(28, HTRIGHT)
        Me.tsNavigatorFoward.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsNavigatorFoward.ToolTipText = "Foward"
        '
        'tsNavigatorCoreHome
        '
        Me.tsNavigatorCoreHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorCoreHome.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsNavigatorHomePage, Me.tsNavigatorHomeChange, Me.ToolStripSeparator31, Me.MyGroupsToolStripMenuItem})
        Me.tsNavigatorCoreHome.Image = CType(resources.GetObject("tsNavigatorCoreHome.Image"), System.Drawing.Image)
        Me.tsNavigatorCoreHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorCoreHome.Name = "tsNavigatorCoreHome"
        Me.tsNavigatorCoreHome.Size = New System.Drawing.Size(32, HTRIGHT)
        Me.tsNavigatorCoreHome.Text = "Home page"
        Me.tsNavigatorCoreHome.ToolTipText = "Home page"
        Me.tsNavigatorCoreHome.Visible = False
        '
        'tsNavigatorHomePage
        '
        Me.tsNavigatorHomePage.BackColor = System.Drawing.Color.White
        Me.tsNavigatorHomePage.Name = "tsNavigatorHomePage"
        Me.tsNavigatorHomePage.Size = New System.Drawing.Size(215, 22)
        Me.tsNavigatorHomePage.Text = "Home"
        '
        'tsNavigatorHomeChange
        '
        Me.tsNavigatorHomeChange.BackColor = System.Drawing.Color.White
        Me.tsNavigatorHomeChange.Name = "tsNavigatorHomeChange"
        Me.tsNavigatorHomeChange.Size = New System.Drawing.Size(215, 22)
        Me.tsNavigatorHomeChange.Text = "Add or change home page"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(212, 6)
        '
        'MyGroupsToolStripMenuItem
        '
        Me.MyGroupsToolStripMenuItem.Name = "MyGroupsToolStripMenuItem"
        Me.MyGroupsToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.MyGroupsToolStripMenuItem.Text = "Add to My Groups"
        '
        'tsNavigatorSiteIcon
        '
        Me.tsNavigatorSiteIcon.BackColor = System.Drawing.Color.Transparent
        Me.tsNavigatorSiteIcon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorSiteIcon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecentlyOpenToolStripMenuItem, Me.ToolStripSeparator2, Me.OpenMoreHistoryToolStripMenuItem})
        Me.tsNavigatorSiteIcon.Image = CType(resources.GetObject("tsNavigatorSiteIcon.Image"), System.Drawing.Image)
        Me.tsNavigatorSiteIcon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorSiteIcon.Name = "tsNavigatorSiteIcon"
        Me.tsNavigatorSiteIcon.Size = New System.Drawing.Size(32, HTRIGHT)
        Me.tsNavigatorSiteIcon.Text = "Site icon"
        Me.tsNavigatorSiteIcon.ToolTipText = "Site icon"
        '
        'RecentlyOpenToolStripMenuItem
        '
        Me.RecentlyOpenToolStripMenuItem.Image = CType(resources.GetObject("RecentlyOpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RecentlyOpenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RecentlyOpenToolStripMenuItem.Name = "RecentlyOpenToolStripMenuItem"
        Me.RecentlyOpenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.RecentlyOpenToolStripMenuItem.Text = "Recently opened sites"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(185, 6)
        '
        'OpenMoreHistoryToolStripMenuItem
        '
        Me.OpenMoreHistoryToolStripMenuItem.Image = CType(resources.GetObject("OpenMoreHistoryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenMoreHistoryToolStripMenuItem.Name = "OpenMoreHistoryToolStripMenuItem"
        Me.OpenMoreHistoryToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.OpenMoreHistoryToolStripMenuItem.Text = "Open History"
        '
        'tsNavigatorCboBar
        '
        Me.tsNavigatorCboBar.AutoSize = False
        Me.tsNavigatorCboBar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tsNavigatorCboBar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsNavigatorCboBar.Margin = New System.Windows.Forms.Padding(0)
        Me.tsNavigatorCboBar.Name = "tsNavigatorCboBar"
        Me.tsNavigatorCboBar.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.tsNavigatorCboBar.Size = New System.Drawing.Size(890, 25)
        '
        'tsNavigatorRefresh
        '
        Me.tsNavigatorRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorRefresh.Image = CType(resources.GetObject("tsNavigatorRefresh.Image"), System.Drawing.Image)
        Me.tsNavigatorRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorRefresh.Name = "tsNavigatorRefresh"
        Me.tsNavigatorRefresh.Size = New System.Drawing.Size(23, HTRIGHT)
        Me.tsNavigatorRefresh.Text = "Refresh"
        '
        'tsNavigatorStop
        '
        Me.tsNavigatorStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorStop.Image = CType(resources.GetObject("tsNavigatorStop.Image"), System.Drawing.Image)
        Me.tsNavigatorStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorStop.Name = "tsNavigatorStop"
        Me.tsNavigatorStop.Size = New System.Drawing.Size(23, HTRIGHT)
        Me.tsNavigatorStop.Text = "Stop"
        '
        'tsbtnFav
        '
        Me.tsbtnFav.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnFav.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarAFavoritosToolStripMenuItem1, Me.ManageBookmarksToolStripMenuItem, Me.ToolStripSeparator30, Me.ListaDeFavoritosToolStripMenuItem, Me.AbrirBarraDeFavoritosToolStripMenuItem})
        Me.tsbtnFav.Image = CType(resources.GetObject("tsbtnFav.Image"), System.Drawing.Image)
        Me.tsbtnFav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFav.Name = "tsbtnFav"
        Me.tsbtnFav.Size = New System.Drawing.Size(32, HTRIGHT)
        Me.tsbtnFav.Text = "Add or select bookmarks"
        Me.tsbtnFav.ToolTipText = "Add or select bookmarks"
        '
        'AgregarAFavoritosToolStripMenuItem1
        '
        Me.AgregarAFavoritosToolStripMenuItem1.Image = CType(resources.GetObject("AgregarAFavoritosToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AgregarAFavoritosToolStripMenuItem1.Name = "AgregarAFavoritosToolStripMenuItem1"
        Me.AgregarAFavoritosToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.AgregarAFavoritosToolStripMenuItem1.Text = "Add to Bookmarks"
        '
        'ManageBookmarksToolStripMenuItem
        '
        Me.ManageBookmarksToolStripMenuItem.Name = "ManageBookmarksToolStripMenuItem"
        Me.ManageBookmarksToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ManageBookmarksToolStripMenuItem.Text = "Manage Bookmarks"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(176, 6)
        '
        'ListaDeFavoritosToolStripMenuItem
        '
        Me.ListaDeFavoritosToolStripMenuItem.Name = "ListaDeFavoritosToolStripMenuItem"
        Me.ListaDeFavoritosToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ListaDeFavoritosToolStripMenuItem.Text = "List of Bookmarks"
        Me.ListaDeFavoritosToolStripMenuItem.Visible = False
        '
        'AbrirBarraDeFavoritosToolStripMenuItem
        '
        Me.AbrirBarraDeFavoritosToolStripMenuItem.Image = CType(resources.GetObject("AbrirBarraDeFavoritosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AbrirBarraDeFavoritosToolStripMenuItem.Name = "AbrirBarraDeFavoritosToolStripMenuItem"
        Me.AbrirBarraDeFavoritosToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.AbrirBarraDeFavoritosToolStripMenuItem.Text = "Bookmarks Bar"
        '
        'tsNavigatorCfg
        '
        Me.tsNavigatorCfg.BackColor = System.Drawing.Color.Transparent
        Me.tsNavigatorCfg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorCfg.Image = CType(resources.GetObject("tsNavigatorCfg.Image"), System.Drawing.Image)
        Me.tsNavigatorCfg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorCfg.Name = "tsNavigatorCfg"
        Me.tsNavigatorCfg.Size = New System.Drawing.Size(23, HTRIGHT)
        Me.tsNavigatorCfg.Text = "Configuraciones"
        Me.tsNavigatorCfg.ToolTipText = "Settings"
        '
        'tsNavigatorCoreTv
        '
        Me.tsNavigatorCoreTv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorCoreTv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VideoPlaybackToolStripMenuItem, Me.tsNavigatorDownloadTv, Me.DescargarAudioToolStripMenuItem, Me.tsNavigatorImagesTv})
        Me.tsNavigatorCoreTv.Image = CType(resources.GetObject("tsNavigatorCoreTv.Image"), System.Drawing.Image)
        Me.tsNavigatorCoreTv.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsNavigatorCoreTv.Name = "tsNavigatorCoreTv"
        Me.tsNavigatorCoreTv.Size = New System.Drawing.Size(32, 20)
        Me.tsNavigatorCoreTv.ToolTipText = "Videos and images"
        Me.tsNavigatorCoreTv.Visible = False
        '
        'VideoPlaybackToolStripMenuItem
        '
        Me.VideoPlaybackToolStripMenuItem.Image = CType(resources.GetObject("VideoPlaybackToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VideoPlaybackToolStripMenuItem.Name = "VideoPlaybackToolStripMenuItem"
        Me.VideoPlaybackToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.VideoPlaybackToolStripMenuItem.Text = "Zero Video"
        '
        'tsNavigatorDownloadTv
        '
        Me.tsNavigatorDownloadTv.Image = CType(resources.GetObject("tsNavigatorDownloadTv.Image"), System.Drawing.Image)
        Me.tsNavigatorDownloadTv.Name = "tsNavigatorDownloadTv"
        Me.tsNavigatorDownloadTv.Size = New System.Drawing.Size(207, 22)
        Me.tsNavigatorDownloadTv.Text = "Download video"
        '
        'DescargarAudioToolStripMenuItem
        '
        Me.DescargarAudioToolStripMenuItem.Image = CType(resources.GetObject("DescargarAudioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DescargarAudioToolStripMenuItem.Name = "DescargarAudioToolStripMenuItem"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class
