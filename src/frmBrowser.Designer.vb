Partial Class frmBrowser
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowser))
        Me.NewTab = New System.Windows.Forms.TabPage()
        Me.g1 = New Gecko.GeckoWebBrowser()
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
        Me.pbCenter = New System.Windows.Forms.ProgressBar()
        Me.msBarFav = New System.Windows.Forms.ToolStrip()
        Me.toolBarContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.videoDownloader = New System.Windows.Forms.ToolStripMenuItem()
        Me.linksBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.turboMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBarFavorites = New System.Windows.Forms.ToolStripButton()
        Me.tsBarAddFav = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnTop = New System.Windows.Forms.Panel()
        Me.pnBar = New System.Windows.Forms.Panel()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.menuUrlBar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.miCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.miUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnShare = New System.Windows.Forms.Button()
        Me.imgList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnTop5 = New System.Windows.Forms.Button()
        Me.btnTurboMode = New System.Windows.Forms.Button()
        Me.btnLight = New System.Windows.Forms.Button()
        Me.btnSecurity = New System.Windows.Forms.Button()
        Me.btnFav = New System.Windows.Forms.Button()
        Me.pnRight = New System.Windows.Forms.Panel()
        Me.btnSearchImages = New System.Windows.Forms.Button()
        Me.ImageList24 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnTabManager = New System.Windows.Forms.Button()
        Me.btnPartialPic = New System.Windows.Forms.Button()
        Me.btnPopUp = New System.Windows.Forms.Button()
        Me.btnYoutubeDownloader = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.pnLeft = New System.Windows.Forms.Panel()
        Me.btnFoward = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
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
        Me.tcFake = New System.Windows.Forms.TabControl()
        Me.tmS = New System.Windows.Forms.Timer(Me.components)
        Me.tmLoading = New System.Windows.Forms.Timer(Me.components)
        Me.menuImagesCenter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.copyPictureLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPictureContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.savePicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.openPicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.viewSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLinksCenter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOpenNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInBackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOpenWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAddGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmSearch = New System.Windows.Forms.Timer(Me.components)
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmS1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmPopUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AllowOnceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllowPermanentlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmImage = New System.Windows.Forms.Timer(Me.components)
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopySelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyInEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyInEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bw1 = New System.ComponentModel.BackgroundWorker()
        Me.NewTab.SuspendLayout()
        Me.menNoLinksCenter.SuspendLayout()
        Me.msBarFav.SuspendLayout()
        Me.toolBarContextMenu.SuspendLayout()
        Me.pnTop.SuspendLayout()
        Me.pnBar.SuspendLayout()
        Me.menuUrlBar.SuspendLayout()
        Me.pnRight.SuspendLayout()
        Me.pnLeft.SuspendLayout()
        Me.favContextMenu.SuspendLayout()
        Me.tcFake.SuspendLayout()
        Me.menuImagesCenter.SuspendLayout()
        Me.menuLinksCenter.SuspendLayout()
        Me.cmPopUp.SuspendLayout()
        Me.cms.SuspendLayout()
        Me.SuspendLayout()
        '
        'NewTab
        '
        Me.NewTab.BackColor = System.Drawing.Color.Transparent
        Me.NewTab.Controls.Add(Me.g1)
        Me.NewTab.Controls.Add(Me.pbCenter)
        Me.NewTab.Controls.Add(Me.msBarFav)
        Me.NewTab.Controls.Add(Me.pnTop)
        Me.NewTab.Location = New System.Drawing.Point(4, 22)
        Me.NewTab.Name = "NewTab"
        Me.NewTab.Padding = New System.Windows.Forms.Padding(3)
        Me.NewTab.Size = New System.Drawing.Size(928, 474)
        Me.NewTab.TabIndex = 1
        '
        'g1
        '
        Me.g1.ContextMenuStrip = Me.menNoLinksCenter
        Me.g1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.g1.Location = New System.Drawing.Point(3, 61)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(922, 410)
        Me.g1.TabIndex = 21
        Me.g1.UseHttpActivityObserver = False
        '
        'menNoLinksCenter
        '
        Me.menNoLinksCenter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.menNoLinksCenter.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.menNoLinksCenter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackwardToolStripMenuItem, Me.FowardToolStripMenuItem, Me.ReloadToolStripMenuItem, Me.ToolStripSeparator10, Me.NewTabToolStripMenuItem, Me.NewSilentTabToolStripMenuItem, Me.NewWindowsToolStripMenuItem, Me.DownloadImagesToolStripMenuItem, Me.ToolStripSeparator33, Me.TranslateWebsiteToolStripMenuItem, Me.AddToMyGroupsToolStripMenuItem1, Me.tsAddToFavorites, Me.ToolStripSeparator14, Me.SaveLinkComoToolStripMenuItem, Me.InspeccionarElementoToolStripMenuItem, Me.PropiedadesToolStripMenuItem})
        Me.menNoLinksCenter.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Table
        Me.menNoLinksCenter.Name = "contextMenuStrip1"
        Me.menNoLinksCenter.Size = New System.Drawing.Size(223, 308)
        '
        'BackwardToolStripMenuItem
        '
        Me.BackwardToolStripMenuItem.Image = CType(resources.GetObject("BackwardToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BackwardToolStripMenuItem.Name = "BackwardToolStripMenuItem"
        Me.BackwardToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.BackwardToolStripMenuItem.Text = "Backward"
        '
        'FowardToolStripMenuItem
        '
        Me.FowardToolStripMenuItem.Image = CType(resources.GetObject("FowardToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FowardToolStripMenuItem.Name = "FowardToolStripMenuItem"
        Me.FowardToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.FowardToolStripMenuItem.Text = "Forward"
        '
        'ReloadToolStripMenuItem
        '
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ReloadToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ReloadToolStripMenuItem.Text = "Reload"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(219, 6)
        '
        'NewTabToolStripMenuItem
        '
        Me.NewTabToolStripMenuItem.Name = "NewTabToolStripMenuItem"
        Me.NewTabToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.NewTabToolStripMenuItem.Text = "New tab"
        Me.NewTabToolStripMenuItem.Visible = False
        '
        'NewSilentTabToolStripMenuItem
        '
        Me.NewSilentTabToolStripMenuItem.Name = "NewSilentTabToolStripMenuItem"
        Me.NewSilentTabToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.NewSilentTabToolStripMenuItem.Text = "New silent tab"
        Me.NewSilentTabToolStripMenuItem.Visible = False
        '
        'NewWindowsToolStripMenuItem
        '
        Me.NewWindowsToolStripMenuItem.Name = "NewWindowsToolStripMenuItem"
        Me.NewWindowsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.NewWindowsToolStripMenuItem.Text = "Dual mode"
        Me.NewWindowsToolStripMenuItem.Visible = False
        '
        'DownloadImagesToolStripMenuItem
        '
        Me.DownloadImagesToolStripMenuItem.Image = CType(resources.GetObject("DownloadImagesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DownloadImagesToolStripMenuItem.Name = "DownloadImagesToolStripMenuItem"
        Me.DownloadImagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DownloadImagesToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.DownloadImagesToolStripMenuItem.Text = "Download images"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(219, 6)
        '
        'TranslateWebsiteToolStripMenuItem
        '
        Me.TranslateWebsiteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleToolStripMenuItem, Me.BingToolStripMenuItem})
        Me.TranslateWebsiteToolStripMenuItem.Image = CType(resources.GetObject("TranslateWebsiteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TranslateWebsiteToolStripMenuItem.Name = "TranslateWebsiteToolStripMenuItem"
        Me.TranslateWebsiteToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.TranslateWebsiteToolStripMenuItem.Text = "Translate website"
        '
        'GoogleToolStripMenuItem
        '
        Me.GoogleToolStripMenuItem.Name = "GoogleToolStripMenuItem"
        Me.GoogleToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.GoogleToolStripMenuItem.Text = "Google"
        '
        'BingToolStripMenuItem
        '
        Me.BingToolStripMenuItem.Name = "BingToolStripMenuItem"
        Me.BingToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.BingToolStripMenuItem.Text = "Bing!"
        '
        'AddToMyGroupsToolStripMenuItem1
        '
        Me.AddToMyGroupsToolStripMenuItem1.Name = "AddToMyGroupsToolStripMenuItem1"
        Me.AddToMyGroupsToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.AddToMyGroupsToolStripMenuItem1.Text = "Add to My Groups"
        '
        'tsAddToFavorites
        '
        Me.tsAddToFavorites.Image = CType(resources.GetObject("tsAddToFavorites.Image"), System.Drawing.Image)
        Me.tsAddToFavorites.Name = "tsAddToFavorites"
        Me.tsAddToFavorites.Size = New System.Drawing.Size(222, 22)
        Me.tsAddToFavorites.Text = "Add to Bookmarks"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(219, 6)
        '
        'SaveLinkComoToolStripMenuItem
        '
        Me.SaveLinkComoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyWebsiteToolStripMenuItem, Me.ImageContentToolStripMenuItem, Me.ImageLinkToolStripMenuItem, Me.CopyLinkToolStripMenuItem1})
        Me.SaveLinkComoToolStripMenuItem.Name = "SaveLinkComoToolStripMenuItem"
        Me.SaveLinkComoToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SaveLinkComoToolStripMenuItem.Text = "Save link as..."
        '
        'CopyWebsiteToolStripMenuItem
        '
        Me.CopyWebsiteToolStripMenuItem.Name = "CopyWebsiteToolStripMenuItem"
        Me.CopyWebsiteToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.CopyWebsiteToolStripMenuItem.Text = "Copy website"
        '
        'ImageContentToolStripMenuItem
        '
        Me.ImageContentToolStripMenuItem.Name = "ImageContentToolStripMenuItem"
        Me.ImageContentToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ImageContentToolStripMenuItem.Text = "Copy image Content"
        Me.ImageContentToolStripMenuItem.Visible = False
        '
        'ImageLinkToolStripMenuItem
        '
        Me.ImageLinkToolStripMenuItem.Name = "ImageLinkToolStripMenuItem"
        Me.ImageLinkToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ImageLinkToolStripMenuItem.Text = "Copy image Link"
        Me.ImageLinkToolStripMenuItem.Visible = False
        '
        'CopyLinkToolStripMenuItem1
        '
        Me.CopyLinkToolStripMenuItem1.Name = "CopyLinkToolStripMenuItem1"
        Me.CopyLinkToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.CopyLinkToolStripMenuItem1.Text = "Copy Link"
        '
        'InspeccionarElementoToolStripMenuItem
        '
        Me.InspeccionarElementoToolStripMenuItem.Name = "InspeccionarElementoToolStripMenuItem"
        Me.InspeccionarElementoToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.InspeccionarElementoToolStripMenuItem.Text = "Inspect element"
        '
        'PropiedadesToolStripMenuItem
        '
        Me.PropiedadesToolStripMenuItem.Name = "PropiedadesToolStripMenuItem"
        Me.PropiedadesToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.PropiedadesToolStripMenuItem.Text = "Properties"
        '
        'pbCenter
        '
        Me.pbCenter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbCenter.Location = New System.Drawing.Point(3, 58)
        Me.pbCenter.Name = "pbCenter"
        Me.pbCenter.Size = New System.Drawing.Size(922, 3)
        Me.pbCenter.TabIndex = 20
        '
        'msBarFav
        '
        Me.msBarFav.AllowMerge = False
        Me.msBarFav.AutoSize = False
        Me.msBarFav.BackColor = System.Drawing.Color.Transparent
        Me.msBarFav.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msBarFav.ContextMenuStrip = Me.toolBarContextMenu
        Me.msBarFav.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.msBarFav.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.msBarFav.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBarFavorites, Me.tsBarAddFav, Me.ToolStripSeparator4})
        Me.msBarFav.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.msBarFav.Location = New System.Drawing.Point(3, 33)
        Me.msBarFav.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.msBarFav.Name = "msBarFav"
        Me.msBarFav.Padding = New System.Windows.Forms.Padding(0)
        Me.msBarFav.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.msBarFav.Size = New System.Drawing.Size(922, 25)
        Me.msBarFav.TabIndex = 19
        '
        'toolBarContextMenu
        '
        Me.toolBarContextMenu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolBarContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.videoDownloader, Me.linksBarToolStripMenuItem, Me.turboMode})
        Me.toolBarContextMenu.Name = "toolBarContextMenu"
        Me.toolBarContextMenu.Size = New System.Drawing.Size(186, 70)
        '
        'videoDownloader
        '
        Me.videoDownloader.CheckOnClick = True
        Me.videoDownloader.Name = "videoDownloader"
        Me.videoDownloader.Size = New System.Drawing.Size(185, 22)
        Me.videoDownloader.Text = "Video Downloader"
        '
        'linksBarToolStripMenuItem
        '
        Me.linksBarToolStripMenuItem.Name = "linksBarToolStripMenuItem"
        Me.linksBarToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.linksBarToolStripMenuItem.Text = "Boolmarks Bar"
        '
        'turboMode
        '
        Me.turboMode.CheckOnClick = True
        Me.turboMode.Name = "turboMode"
        Me.turboMode.Size = New System.Drawing.Size(185, 22)
        Me.turboMode.Text = "Turbo Mode"
        '
        'tsBarFavorites
        '
        Me.tsBarFavorites.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBarFavorites.Image = CType(resources.GetObject("tsBarFavorites.Image"), System.Drawing.Image)
        Me.tsBarFavorites.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBarFavorites.Name = "tsBarFavorites"
        Me.tsBarFavorites.Size = New System.Drawing.Size(23, 22)
        Me.tsBarFavorites.Text = "View Bookmarks and History"
        Me.tsBarFavorites.ToolTipText = "View Bookmarks and History"
        '
        'tsBarAddFav
        '
        Me.tsBarAddFav.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBarAddFav.Image = CType(resources.GetObject("tsBarAddFav.Image"), System.Drawing.Image)
        Me.tsBarAddFav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBarAddFav.Name = "tsBarAddFav"
        Me.tsBarAddFav.Size = New System.Drawing.Size(23, 22)
        Me.tsBarAddFav.ToolTipText = "Add to Bookmarks"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'pnTop
        '
        Me.pnTop.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.ContextMenuStrip = Me.toolBarContextMenu
        Me.pnTop.Controls.Add(Me.pnBar)
        Me.pnTop.Controls.Add(Me.pnRight)
        Me.pnTop.Controls.Add(Me.pnLeft)
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(3, 3)
        Me.pnTop.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.Size = New System.Drawing.Size(922, 30)
        Me.pnTop.TabIndex = 0
        '
        'pnBar
        '
        Me.pnBar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnBar.BackColor = System.Drawing.Color.White
        Me.pnBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnBar.Controls.Add(Me.txtUrl)
        Me.pnBar.Controls.Add(Me.btnRead)
        Me.pnBar.Controls.Add(Me.btnShare)
        Me.pnBar.Controls.Add(Me.btnTop5)
        Me.pnBar.Controls.Add(Me.btnTurboMode)
        Me.pnBar.Controls.Add(Me.btnLight)
        Me.pnBar.Controls.Add(Me.btnSecurity)
        Me.pnBar.Controls.Add(Me.btnFav)
        Me.pnBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnBar.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.pnBar.Location = New System.Drawing.Point(102, 0)
        Me.pnBar.Name = "pnBar"
        Me.pnBar.Size = New System.Drawing.Size(582, 30)
        Me.pnBar.TabIndex = 5
        '
        'txtUrl
        '
        Me.txtUrl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUrl.ContextMenuStrip = Me.menuUrlBar
        Me.txtUrl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtUrl.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrl.Location = New System.Drawing.Point(22, 6)
        Me.txtUrl.Multiline = True
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(354, 22)
        Me.txtUrl.TabIndex = 20
        '
        'menuUrlBar
        '
        Me.menuUrlBar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuUrlBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miCopy, Me.miCut, Me.miUndo, Me.miSelectAll})
        Me.menuUrlBar.Name = "cms"
        Me.menuUrlBar.ShowImageMargin = False
        Me.menuUrlBar.Size = New System.Drawing.Size(104, 92)
        '
        'miCopy
        '
        Me.miCopy.Name = "miCopy"
        Me.miCopy.Size = New System.Drawing.Size(103, 22)
        Me.miCopy.Text = "Copy"
        '
        'miCut
        '
        Me.miCut.Name = "miCut"
        Me.miCut.Size = New System.Drawing.Size(103, 22)
        Me.miCut.Text = "Cut"
        '
        'miUndo
        '
        Me.miUndo.Name = "miUndo"
        Me.miUndo.Size = New System.Drawing.Size(103, 22)
        Me.miUndo.Text = "Undo"
        '
        'miSelectAll
        '
        Me.miSelectAll.Name = "miSelectAll"
        Me.miSelectAll.Size = New System.Drawing.Size(103, 22)
        Me.miSelectAll.Text = "Select All"
        '
        'btnRead
        '
        Me.btnRead.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRead.BackColor = System.Drawing.Color.Transparent
        Me.btnRead.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRead.FlatAppearance.BorderSize = 0
        Me.btnRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRead.Image = CType(resources.GetObject("btnRead.Image"), System.Drawing.Image)
        Me.btnRead.Location = New System.Drawing.Point(376, 0)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(34, 28)
        Me.btnRead.TabIndex = 19
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'btnShare
        '
        Me.btnShare.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnShare.BackColor = System.Drawing.Color.Transparent
        Me.btnShare.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnShare.FlatAppearance.BorderSize = 0
        Me.btnShare.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShare.ImageIndex = 42
        Me.btnShare.ImageList = Me.imgList16
        Me.btnShare.Location = New System.Drawing.Point(410, 0)
        Me.btnShare.Name = "btnShare"
        Me.btnShare.Size = New System.Drawing.Size(34, 28)
        Me.btnShare.TabIndex = 17
        Me.btnShare.UseVisualStyleBackColor = False
        '
        'imgList16
        '
        Me.imgList16.ImageStream = CType(resources.GetObject("imgList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList16.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList16.Images.SetKeyName(0, "1452223610_miscellaneous-07.png")
        Me.imgList16.Images.SetKeyName(1, "1452223627_miscellaneous-08.png")
        Me.imgList16.Images.SetKeyName(2, "1437254282_lock.png")
        Me.imgList16.Images.SetKeyName(3, "1437254282_unlock.png")
        Me.imgList16.Images.SetKeyName(4, "1451593606_cloud-key-lock.png")
        Me.imgList16.Images.SetKeyName(5, "1451593627_cloud-safety-shield.png")
        Me.imgList16.Images.SetKeyName(6, "1451593649_cloud-question-mark.png")
        Me.imgList16.Images.SetKeyName(7, "1452469834_black_5_favorite_star.png")
        Me.imgList16.Images.SetKeyName(8, "1430415414_stop.png")
        Me.imgList16.Images.SetKeyName(9, "1430415379_conference.png")
        Me.imgList16.Images.SetKeyName(10, "1418115866_refresh-01-32.png")
        Me.imgList16.Images.SetKeyName(11, "forward1.png")
        Me.imgList16.Images.SetKeyName(12, "back1.png")
        Me.imgList16.Images.SetKeyName(13, "opciones.png")
        Me.imgList16.Images.SetKeyName(14, "1_loading.png")
        Me.imgList16.Images.SetKeyName(15, "2_loading.png")
        Me.imgList16.Images.SetKeyName(16, "3_loading.png")
        Me.imgList16.Images.SetKeyName(17, "4_loading.png")
        Me.imgList16.Images.SetKeyName(18, "1400413733_reload_alt.png")
        Me.imgList16.Images.SetKeyName(19, "1400413891_refresh.png")
        Me.imgList16.Images.SetKeyName(20, "1408190667__refresh.png")
        Me.imgList16.Images.SetKeyName(21, "1408359232_star.png")
        Me.imgList16.Images.SetKeyName(22, "1435288663_arrow-down-01.png")
        Me.imgList16.Images.SetKeyName(23, "1456456958_lock_basic_green.png")
        Me.imgList16.Images.SetKeyName(24, "1456456981_lock-unlock_basic_red.png")
        Me.imgList16.Images.SetKeyName(25, "1456457428_Lock.png")
        Me.imgList16.Images.SetKeyName(26, "Unlocked.png")
        Me.imgList16.Images.SetKeyName(27, "1416773864_24-16.png")
        Me.imgList16.Images.SetKeyName(28, "1456474293_Bracket_Left.png")
        Me.imgList16.Images.SetKeyName(29, "1456474295_Bracket_Right.png")
        Me.imgList16.Images.SetKeyName(30, "1456474300_Menu.png")
        Me.imgList16.Images.SetKeyName(31, "1456474339_Cross.png")
        Me.imgList16.Images.SetKeyName(32, "1456474481_Bracket_Up.png")
        Me.imgList16.Images.SetKeyName(33, "1456474520_Download_2.png")
        Me.imgList16.Images.SetKeyName(34, "1456480355_Weather_icons_grey-11.png")
        Me.imgList16.Images.SetKeyName(35, "1456480456_Weather_icons_grey-12.png")
        Me.imgList16.Images.SetKeyName(36, "1456480496_moon.png")
        Me.imgList16.Images.SetKeyName(37, "20x20.png")
        Me.imgList16.Images.SetKeyName(38, "1456650438_rocket.png")
        Me.imgList16.Images.SetKeyName(39, "1456650851_YouTube.png")
        Me.imgList16.Images.SetKeyName(40, "1456888945_Stop.png")
        Me.imgList16.Images.SetKeyName(41, "606540665_1457414841_folder.png")
        Me.imgList16.Images.SetKeyName(42, "1408191125_share.png")
        '
        'btnTop5
        '
        Me.btnTop5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTop5.BackColor = System.Drawing.Color.Transparent
        Me.btnTop5.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTop5.FlatAppearance.BorderSize = 0
        Me.btnTop5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTop5.Image = CType(resources.GetObject("btnTop5.Image"), System.Drawing.Image)
        Me.btnTop5.Location = New System.Drawing.Point(444, 0)
        Me.btnTop5.Name = "btnTop5"
        Me.btnTop5.Size = New System.Drawing.Size(34, 28)
        Me.btnTop5.TabIndex = 15
        Me.tt1.SetToolTip(Me.btnTop5, "Top 5")
        Me.btnTop5.UseVisualStyleBackColor = False
        '
        'btnTurboMode
        '
        Me.btnTurboMode.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTurboMode.BackColor = System.Drawing.Color.Transparent
        Me.btnTurboMode.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTurboMode.FlatAppearance.BorderSize = 0
        Me.btnTurboMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurboMode.ImageIndex = 38
        Me.btnTurboMode.ImageList = Me.imgList16
        Me.btnTurboMode.Location = New System.Drawing.Point(478, 0)
        Me.btnTurboMode.Name = "btnTurboMode"
        Me.btnTurboMode.Size = New System.Drawing.Size(34, 28)
        Me.btnTurboMode.TabIndex = 13
        Me.btnTurboMode.UseVisualStyleBackColor = False
        '
        'btnLight
        '
        Me.btnLight.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnLight.BackColor = System.Drawing.Color.Transparent
        Me.btnLight.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLight.FlatAppearance.BorderSize = 0
        Me.btnLight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLight.ImageIndex = 36
        Me.btnLight.ImageList = Me.imgList16
        Me.btnLight.Location = New System.Drawing.Point(512, 0)
        Me.btnLight.Name = "btnLight"
        Me.btnLight.Size = New System.Drawing.Size(34, 28)
        Me.btnLight.TabIndex = 11
        Me.btnLight.UseVisualStyleBackColor = False
        '
        'btnSecurity
        '
        Me.btnSecurity.AutoSize = True
        Me.btnSecurity.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSecurity.BackColor = System.Drawing.Color.Transparent
        Me.btnSecurity.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSecurity.FlatAppearance.BorderSize = 0
        Me.btnSecurity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSecurity.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSecurity.ForeColor = System.Drawing.Color.DarkGray
        Me.btnSecurity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSecurity.ImageKey = "1456457428_Lock.png"
        Me.btnSecurity.ImageList = Me.imgList16
        Me.btnSecurity.Location = New System.Drawing.Point(0, 0)
        Me.btnSecurity.Name = "btnSecurity"
        Me.btnSecurity.Size = New System.Drawing.Size(22, 28)
        Me.btnSecurity.TabIndex = 9
        Me.btnSecurity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSecurity.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSecurity.UseVisualStyleBackColor = False
        '
        'btnFav
        '
        Me.btnFav.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFav.BackColor = System.Drawing.Color.Transparent
        Me.btnFav.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFav.FlatAppearance.BorderSize = 0
        Me.btnFav.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFav.ImageIndex = 21
        Me.btnFav.ImageList = Me.imgList16
        Me.btnFav.Location = New System.Drawing.Point(546, 0)
        Me.btnFav.Name = "btnFav"
        Me.btnFav.Size = New System.Drawing.Size(34, 28)
        Me.btnFav.TabIndex = 6
        Me.btnFav.UseVisualStyleBackColor = False
        '
        'pnRight
        '
        Me.pnRight.AutoSize = True
        Me.pnRight.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnRight.Controls.Add(Me.btnSearchImages)
        Me.pnRight.Controls.Add(Me.btnTabManager)
        Me.pnRight.Controls.Add(Me.btnPartialPic)
        Me.pnRight.Controls.Add(Me.btnPopUp)
        Me.pnRight.Controls.Add(Me.btnYoutubeDownloader)
        Me.pnRight.Controls.Add(Me.btnDownload)
        Me.pnRight.Controls.Add(Me.btnSettings)
        Me.pnRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnRight.Location = New System.Drawing.Point(684, 0)
        Me.pnRight.Name = "pnRight"
        Me.pnRight.Size = New System.Drawing.Size(238, 30)
        Me.pnRight.TabIndex = 4
        '
        'btnSearchImages
        '
        Me.btnSearchImages.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSearchImages.BackColor = System.Drawing.Color.Transparent
        Me.btnSearchImages.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSearchImages.FlatAppearance.BorderSize = 0
        Me.btnSearchImages.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchImages.ImageIndex = 24
        Me.btnSearchImages.ImageList = Me.ImageList24
        Me.btnSearchImages.Location = New System.Drawing.Point(204, 0)
        Me.btnSearchImages.Name = "btnSearchImages"
        Me.btnSearchImages.Size = New System.Drawing.Size(34, 30)
        Me.btnSearchImages.TabIndex = 17
        Me.btnSearchImages.UseVisualStyleBackColor = False
        '
        'ImageList24
        '
        Me.ImageList24.ImageStream = CType(resources.GetObject("ImageList24.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList24.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList24.Images.SetKeyName(0, "1408190667__refresh.png")
        Me.ImageList24.Images.SetKeyName(1, "1430415414_stop.png")
        Me.ImageList24.Images.SetKeyName(2, "1452469834_black_5_favorite_star.png")
        Me.ImageList24.Images.SetKeyName(3, "1456474293_Bracket_Left.png")
        Me.ImageList24.Images.SetKeyName(4, "1456474295_Bracket_Right.png")
        Me.ImageList24.Images.SetKeyName(5, "1456474520_Download_2.png")
        Me.ImageList24.Images.SetKeyName(6, "1456474300_Menu.png")
        Me.ImageList24.Images.SetKeyName(7, "1456475359_cloud-users.png")
        Me.ImageList24.Images.SetKeyName(8, "1456650851_YouTube.png")
        Me.ImageList24.Images.SetKeyName(9, "1429727428_youtube_v2-24.png")
        Me.ImageList24.Images.SetKeyName(10, "1456650954_Youtube.png")
        Me.ImageList24.Images.SetKeyName(11, "add user alt.png")
        Me.ImageList24.Images.SetKeyName(12, "user_group (1).png")
        Me.ImageList24.Images.SetKeyName(13, "1456814485_YouTube.png")
        Me.ImageList24.Images.SetKeyName(14, "1456814491_youtube-social-media.png")
        Me.ImageList24.Images.SetKeyName(15, "1456888945_Stop.png")
        Me.ImageList24.Images.SetKeyName(16, "1432228840_photo.png")
        Me.ImageList24.Images.SetKeyName(17, "1457262185_BT_camera.png")
        Me.ImageList24.Images.SetKeyName(18, "1399318860_tab_add.png")
        Me.ImageList24.Images.SetKeyName(19, "1457263203_ic_tab_48px.png")
        Me.ImageList24.Images.SetKeyName(20, "145785124_1457415167_photo.png")
        Me.ImageList24.Images.SetKeyName(21, "1706699912_1457415123_download.png")
        Me.ImageList24.Images.SetKeyName(22, "1457827627_1457414883_star.png")
        Me.ImageList24.Images.SetKeyName(23, "309730157_1457414862_camera.png")
        Me.ImageList24.Images.SetKeyName(24, "1457490377__gallery.png")
        '
        'btnTabManager
        '
        Me.btnTabManager.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTabManager.BackColor = System.Drawing.Color.Transparent
        Me.btnTabManager.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTabManager.FlatAppearance.BorderSize = 0
        Me.btnTabManager.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTabManager.ImageIndex = 19
        Me.btnTabManager.ImageList = Me.ImageList24
        Me.btnTabManager.Location = New System.Drawing.Point(170, 0)
        Me.btnTabManager.Name = "btnTabManager"
        Me.btnTabManager.Size = New System.Drawing.Size(34, 30)
        Me.btnTabManager.TabIndex = 16
        Me.btnTabManager.UseVisualStyleBackColor = False
        '
        'btnPartialPic
        '
        Me.btnPartialPic.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPartialPic.BackColor = System.Drawing.Color.Transparent
        Me.btnPartialPic.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPartialPic.FlatAppearance.BorderSize = 0
        Me.btnPartialPic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartialPic.ImageIndex = 17
        Me.btnPartialPic.ImageList = Me.ImageList24
        Me.btnPartialPic.Location = New System.Drawing.Point(136, 0)
        Me.btnPartialPic.Name = "btnPartialPic"
        Me.btnPartialPic.Size = New System.Drawing.Size(34, 30)
        Me.btnPartialPic.TabIndex = 15
        Me.btnPartialPic.UseVisualStyleBackColor = False
        '
        'btnPopUp
        '
        Me.btnPopUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPopUp.BackColor = System.Drawing.Color.Transparent
        Me.btnPopUp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPopUp.FlatAppearance.BorderSize = 0
        Me.btnPopUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPopUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPopUp.ForeColor = System.Drawing.Color.Black
        Me.btnPopUp.ImageIndex = 15
        Me.btnPopUp.ImageList = Me.ImageList24
        Me.btnPopUp.Location = New System.Drawing.Point(102, 0)
        Me.btnPopUp.Name = "btnPopUp"
        Me.btnPopUp.Size = New System.Drawing.Size(34, 30)
        Me.btnPopUp.TabIndex = 14
        Me.btnPopUp.Text = "0"
        Me.btnPopUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPopUp.UseVisualStyleBackColor = False
        '
        'btnYoutubeDownloader
        '
        Me.btnYoutubeDownloader.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnYoutubeDownloader.BackColor = System.Drawing.Color.Transparent
        Me.btnYoutubeDownloader.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnYoutubeDownloader.FlatAppearance.BorderSize = 0
        Me.btnYoutubeDownloader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnYoutubeDownloader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYoutubeDownloader.ImageIndex = 10
        Me.btnYoutubeDownloader.ImageList = Me.ImageList24
        Me.btnYoutubeDownloader.Location = New System.Drawing.Point(68, 0)
        Me.btnYoutubeDownloader.Name = "btnYoutubeDownloader"
        Me.btnYoutubeDownloader.Size = New System.Drawing.Size(34, 30)
        Me.btnYoutubeDownloader.TabIndex = 13
        Me.btnYoutubeDownloader.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnYoutubeDownloader.UseVisualStyleBackColor = False
        '
        'btnDownload
        '
        Me.btnDownload.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDownload.BackColor = System.Drawing.Color.Transparent
        Me.btnDownload.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDownload.FlatAppearance.BorderSize = 0
        Me.btnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownload.ImageIndex = 5
        Me.btnDownload.ImageList = Me.ImageList24
        Me.btnDownload.Location = New System.Drawing.Point(34, 0)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(34, 30)
        Me.btnDownload.TabIndex = 12
        Me.btnDownload.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDownload.UseVisualStyleBackColor = False
        '
        'btnSettings
        '
        Me.btnSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSettings.BackColor = System.Drawing.Color.Transparent
        Me.btnSettings.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSettings.FlatAppearance.BorderSize = 0
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.ImageIndex = 6
        Me.btnSettings.ImageList = Me.ImageList24
        Me.btnSettings.Location = New System.Drawing.Point(0, 0)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(34, 30)
        Me.btnSettings.TabIndex = 11
        Me.btnSettings.UseVisualStyleBackColor = False
        '
        'pnLeft
        '
        Me.pnLeft.Controls.Add(Me.btnFoward)
        Me.pnLeft.Controls.Add(Me.btnBack)
        Me.pnLeft.Controls.Add(Me.btnStop)
        Me.pnLeft.Controls.Add(Me.btnRefresh)
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.Size = New System.Drawing.Size(102, 30)
        Me.pnLeft.TabIndex = 3
        '
        'btnFoward
        '
        Me.btnFoward.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFoward.BackColor = System.Drawing.Color.Transparent
        Me.btnFoward.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnFoward.FlatAppearance.BorderSize = 0
        Me.btnFoward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFoward.ImageIndex = 4
        Me.btnFoward.ImageList = Me.ImageList24
        Me.btnFoward.Location = New System.Drawing.Point(34, 0)
        Me.btnFoward.Name = "btnFoward"
        Me.btnFoward.Size = New System.Drawing.Size(33, 30)
        Me.btnFoward.TabIndex = 11
        Me.btnFoward.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnBack.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnBack.FlatAppearance.BorderSize = 0
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.ImageIndex = 3
        Me.btnBack.ImageList = Me.ImageList24
        Me.btnBack.Location = New System.Drawing.Point(0, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(34, 30)
        Me.btnBack.TabIndex = 10
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnStop.BackColor = System.Drawing.Color.Transparent
        Me.btnStop.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStop.FlatAppearance.BorderSize = 0
        Me.btnStop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnStop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop.ImageIndex = 8
        Me.btnStop.ImageList = Me.imgList16
        Me.btnStop.Location = New System.Drawing.Point(34, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(34, 30)
        Me.btnStop.TabIndex = 8
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'btnRefresh
        '
        Me.btnRefresh.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.ImageIndex = 0
        Me.btnRefresh.ImageList = Me.ImageList24
        Me.btnRefresh.Location = New System.Drawing.Point(68, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(34, 30)
        Me.btnRefresh.TabIndex = 7
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'favContextMenu
        '
        Me.favContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.openToolStripMenuItem2, Me.openInNewWindowToolStripMenuItem1, Me.toolStripMenuItem7, Me.AbrirEnVentanaAbajoToolStripMenuItem, Me.AbrirEnVentanaArribaToolStripMenuItem, Me.ToolStripSeparator3, Me.deleteToolStripMenuItem1, Me.renameToolStripMenuItem1, Me.ToolStripSeparator29, Me.CustomizeTitleWidthToolStripMenuItem})
        Me.favContextMenu.Name = "favContextMenu"
        Me.favContextMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.favContextMenu.ShowImageMargin = False
        Me.favContextMenu.Size = New System.Drawing.Size(162, 176)
        '
        'openToolStripMenuItem2
        '
        Me.openToolStripMenuItem2.Name = "openToolStripMenuItem2"
        Me.openToolStripMenuItem2.Size = New System.Drawing.Size(161, 22)
        Me.openToolStripMenuItem2.Text = "Open"
        '
        'openInNewWindowToolStripMenuItem1
        '
        Me.openInNewWindowToolStripMenuItem1.Name = "openInNewWindowToolStripMenuItem1"
        Me.openInNewWindowToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.openInNewWindowToolStripMenuItem1.Text = "Open in new tab"
        '
        'toolStripMenuItem7
        '
        Me.toolStripMenuItem7.Name = "toolStripMenuItem7"
        Me.toolStripMenuItem7.Size = New System.Drawing.Size(158, 6)
        '
        'AbrirEnVentanaAbajoToolStripMenuItem
        '
        Me.AbrirEnVentanaAbajoToolStripMenuItem.Name = "AbrirEnVentanaAbajoToolStripMenuItem"
        Me.AbrirEnVentanaAbajoToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AbrirEnVentanaAbajoToolStripMenuItem.Text = "Open in new window"
        '
        'AbrirEnVentanaArribaToolStripMenuItem
        '
        Me.AbrirEnVentanaArribaToolStripMenuItem.Name = "AbrirEnVentanaArribaToolStripMenuItem"
        Me.AbrirEnVentanaArribaToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AbrirEnVentanaArribaToolStripMenuItem.Text = "Open dual mode"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(158, 6)
        '
        'deleteToolStripMenuItem1
        '
        Me.deleteToolStripMenuItem1.Name = "deleteToolStripMenuItem1"
        Me.deleteToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.deleteToolStripMenuItem1.Text = "Delete"
        '
        'renameToolStripMenuItem1
        '
        Me.renameToolStripMenuItem1.Name = "renameToolStripMenuItem1"
        Me.renameToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.renameToolStripMenuItem1.Text = "Rename"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(158, 6)
        '
        'CustomizeTitleWidthToolStripMenuItem
        '
        Me.CustomizeTitleWidthToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlyImageToolStripMenuItem, Me.OnlyTextToolStripMenuItem, Me.ImageAndTextToolStripMenuItem})
        Me.CustomizeTitleWidthToolStripMenuItem.Name = "CustomizeTitleWidthToolStripMenuItem"
        Me.CustomizeTitleWidthToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CustomizeTitleWidthToolStripMenuItem.Text = "Customize title width"
        '
        'OnlyImageToolStripMenuItem
        '
        Me.OnlyImageToolStripMenuItem.Name = "OnlyImageToolStripMenuItem"
        Me.OnlyImageToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OnlyImageToolStripMenuItem.Text = "Only image"
        '
        'OnlyTextToolStripMenuItem
        '
        Me.OnlyTextToolStripMenuItem.Name = "OnlyTextToolStripMenuItem"
        Me.OnlyTextToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OnlyTextToolStripMenuItem.Text = "Only text"
        '
        'ImageAndTextToolStripMenuItem
        '
        Me.ImageAndTextToolStripMenuItem.Checked = True
        Me.ImageAndTextToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ImageAndTextToolStripMenuItem.Name = "ImageAndTextToolStripMenuItem"
        Me.ImageAndTextToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ImageAndTextToolStripMenuItem.Text = "Image and Text"
        '
        'tcFake
        '
        Me.tcFake.Controls.Add(Me.NewTab)
        Me.tcFake.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcFake.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tcFake.Location = New System.Drawing.Point(0, 0)
        Me.tcFake.Name = "tcFake"
        Me.tcFake.SelectedIndex = 0
        Me.tcFake.Size = New System.Drawing.Size(936, 500)
        Me.tcFake.TabIndex = 0
        '
        'tmS
        '
        '
        'tmLoading
        '
        '
        'menuImagesCenter
        '
        Me.menuImagesCenter.BackColor = System.Drawing.Color.Transparent
        Me.menuImagesCenter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.copyPictureLink, Me.CopyPictureContentToolStripMenuItem, Me.savePicture, Me.openPicture, Me.ToolStripSeparator35, Me.viewSource})
        Me.menuImagesCenter.Name = "contextMenuStrip1"
        Me.menuImagesCenter.ShowImageMargin = False
        Me.menuImagesCenter.Size = New System.Drawing.Size(164, 120)
        '
        'copyPictureLink
        '
        Me.copyPictureLink.Name = "copyPictureLink"
        Me.copyPictureLink.Size = New System.Drawing.Size(163, 22)
        Me.copyPictureLink.Text = "Copy Picture Link"
        '
        'CopyPictureContentToolStripMenuItem
        '
        Me.CopyPictureContentToolStripMenuItem.Name = "CopyPictureContentToolStripMenuItem"
        Me.CopyPictureContentToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CopyPictureContentToolStripMenuItem.Text = "Copy Picture Content"
        '
        'savePicture
        '
        Me.savePicture.Name = "savePicture"
        Me.savePicture.ShowShortcutKeys = False
        Me.savePicture.Size = New System.Drawing.Size(163, 22)
        Me.savePicture.Text = "Save Picture"
        '
        'openPicture
        '
        Me.openPicture.Name = "openPicture"
        Me.openPicture.ShowShortcutKeys = False
        Me.openPicture.Size = New System.Drawing.Size(163, 22)
        Me.openPicture.Text = "Open Picture"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(160, 6)
        '
        'viewSource
        '
        Me.viewSource.Name = "viewSource"
        Me.viewSource.Size = New System.Drawing.Size(163, 22)
        Me.viewSource.Text = "View Source"
        '
        'menuLinksCenter
        '
        Me.menuLinksCenter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.menuLinksCenter.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.menuLinksCenter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmOpen, Me.tsmOpenNew, Me.OpenInBackgroundToolStripMenuItem, Me.tsmOpenWindow, Me.ToolStripSeparator15, Me.tsmAddGroup, Me.tsmAddBook, Me.ToolStripSeparator16, Me.tsmSaveAs, Me.tsmProperties})
        Me.menuLinksCenter.Name = "contextMenuStrip1"
        Me.menuLinksCenter.ShowImageMargin = False
        Me.menuLinksCenter.Size = New System.Drawing.Size(172, 192)
        '
        'tsmOpen
        '
        Me.tsmOpen.Name = "tsmOpen"
        Me.tsmOpen.Size = New System.Drawing.Size(171, 22)
        Me.tsmOpen.Text = "Open"
        '
        'tsmOpenNew
        '
        Me.tsmOpenNew.Name = "tsmOpenNew"
        Me.tsmOpenNew.ShowShortcutKeys = False
        Me.tsmOpenNew.Size = New System.Drawing.Size(171, 22)
        Me.tsmOpenNew.Text = "Open in new tab"
        '
        'OpenInBackgroundToolStripMenuItem
        '
        Me.OpenInBackgroundToolStripMenuItem.Name = "OpenInBackgroundToolStripMenuItem"
        Me.OpenInBackgroundToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.OpenInBackgroundToolStripMenuItem.Text = "Open in background"
        '
        'tsmOpenWindow
        '
        Me.tsmOpenWindow.Name = "tsmOpenWindow"
        Me.tsmOpenWindow.ShowShortcutKeys = False
        Me.tsmOpenWindow.Size = New System.Drawing.Size(171, 22)
        Me.tsmOpenWindow.Text = "Open in new window"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(168, 6)
        '
        'tsmAddGroup
        '
        Me.tsmAddGroup.Name = "tsmAddGroup"
        Me.tsmAddGroup.Size = New System.Drawing.Size(171, 22)
        Me.tsmAddGroup.Text = "Add to My Groups"
        '
        'tsmAddBook
        '
        Me.tsmAddBook.Name = "tsmAddBook"
        Me.tsmAddBook.Size = New System.Drawing.Size(171, 22)
        Me.tsmAddBook.Text = "Add to Bookmarks"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(168, 6)
        '
        'tsmSaveAs
        '
        Me.tsmSaveAs.Name = "tsmSaveAs"
        Me.tsmSaveAs.Size = New System.Drawing.Size(171, 22)
        Me.tsmSaveAs.Text = "Save link as..."
        '
        'tsmProperties
        '
        Me.tsmProperties.Name = "tsmProperties"
        Me.tsmProperties.Size = New System.Drawing.Size(171, 22)
        Me.tsmProperties.Text = "Properties"
        '
        'tmSearch
        '
        '
        'tmS1
        '
        '
        'cmPopUp
        '
        Me.cmPopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllowOnceToolStripMenuItem, Me.AllowPermanentlyToolStripMenuItem, Me.ToolStripSeparator1, Me.CloseToolStripMenuItem})
        Me.cmPopUp.Name = "cmPopUp"
        Me.cmPopUp.Size = New System.Drawing.Size(175, 76)
        '
        'AllowOnceToolStripMenuItem
        '
        Me.AllowOnceToolStripMenuItem.Name = "AllowOnceToolStripMenuItem"
        Me.AllowOnceToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AllowOnceToolStripMenuItem.Text = "Allow Once"
        '
        'AllowPermanentlyToolStripMenuItem
        '
        Me.AllowPermanentlyToolStripMenuItem.Name = "AllowPermanentlyToolStripMenuItem"
        Me.AllowPermanentlyToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AllowPermanentlyToolStripMenuItem.Text = "Allow Permanently"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'tmImage
        '
        '
        'cms
        '
        Me.cms.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopySelected, Me.CopyInEditor, Me.CopyAllToolStripMenuItem, Me.CopyInEditorToolStripMenuItem})
        Me.cms.Name = "cms"
        Me.cms.ShowImageMargin = False
        Me.cms.Size = New System.Drawing.Size(179, 92)
        '
        'CopySelected
        '
        Me.CopySelected.Name = "CopySelected"
        Me.CopySelected.Size = New System.Drawing.Size(178, 22)
        Me.CopySelected.Text = "Copy"
        '
        'CopyInEditor
        '
        Me.CopyInEditor.Name = "CopyInEditor"
        Me.CopyInEditor.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.CopyInEditor.Size = New System.Drawing.Size(178, 22)
        Me.CopyInEditor.Text = "Copy in Editor"
        '
        'CopyAllToolStripMenuItem
        '
        Me.CopyAllToolStripMenuItem.Name = "CopyAllToolStripMenuItem"
        Me.CopyAllToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CopyAllToolStripMenuItem.Text = "Copy All"
        '
        'CopyInEditorToolStripMenuItem
        '
        Me.CopyInEditorToolStripMenuItem.Name = "CopyInEditorToolStripMenuItem"
        Me.CopyInEditorToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CopyInEditorToolStripMenuItem.Text = "Copy All in Editor"
        '
        'bw1
        '
        Me.bw1.WorkerReportsProgress = True
        Me.bw1.WorkerSupportsCancellation = True
        '
        'frmBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(936, 500)
        Me.Controls.Add(Me.tcFake)
        Me.Name = "frmBrowser"
        Me.Text = "frmBrowser"
        Me.NewTab.ResumeLayout(False)
        Me.menNoLinksCenter.ResumeLayout(False)
        Me.msBarFav.ResumeLayout(False)
        Me.msBarFav.PerformLayout()
        Me.toolBarContextMenu.ResumeLayout(False)
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        Me.pnBar.ResumeLayout(False)
        Me.pnBar.PerformLayout()
        Me.menuUrlBar.ResumeLayout(False)
        Me.pnRight.ResumeLayout(False)
        Me.pnLeft.ResumeLayout(False)
        Me.favContextMenu.ResumeLayout(False)
        Me.tcFake.ResumeLayout(False)
        Me.menuImagesCenter.ResumeLayout(False)
        Me.menuLinksCenter.ResumeLayout(False)
        Me.cmPopUp.ResumeLayout(False)
        Me.cms.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
