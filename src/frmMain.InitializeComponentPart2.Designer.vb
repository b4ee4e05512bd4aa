Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.DescargarAudioToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DescargarAudioToolStripMenuItem.Text = "Convert video to MP3"
        Me.tsNavigatorImagesTv.Image = CType(resources.GetObject("tsNavigatorImagesTv.Image"), System.Drawing.Image)
        Me.tsNavigatorImagesTv.Name = "tsNavigatorImagesTv"
        Me.tsNavigatorImagesTv.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsNavigatorImagesTv.Size = New System.Drawing.Size(207, 22)
        Me.tsNavigatorImagesTv.Text = "Download images"
        Me.tsNavigatorCoreEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsNavigatorCoreEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorCoreEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsNavigatorWholePageEdit, Me.tsNavigatorRegionPageEdit, Me.tsNavigatorSelectionEdit, Me.OpenTextEditionToolStripMenuItem, Me.tsNavigatorSourceEdit})
        Me.tsNavigatorCoreEdit.Image = CType(resources.GetObject("tsNavigatorCoreEdit.Image"), System.Drawing.Image)
        Me.tsNavigatorCoreEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorCoreEdit.Name = "tsNavigatorCoreEdit"
        Me.tsNavigatorCoreEdit.Size = New System.Drawing.Size(32, 20)
        Me.tsNavigatorCoreEdit.ToolTipText = "Edit options"
        Me.tsNavigatorCoreEdit.Visible = False
        '
        'tsNavigatorWholePageEdit
        '
        Me.tsNavigatorWholePageEdit.BackColor = System.Drawing.SystemColors.Control
        Me.tsNavigatorWholePageEdit.Image = CType(resources.GetObject("tsNavigatorWholePageEdit.Image"), System.Drawing.Image)
        Me.tsNavigatorWholePageEdit.Name = "tsNavigatorWholePageEdit"
        Me.tsNavigatorWholePageEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsNavigatorWholePageEdit.Size = New System.Drawing.Size(229, 22)
        Me.tsNavigatorWholePageEdit.Text = "Capture whole screen"
        '
        'tsNavigatorRegionPageEdit
        '
        Me.tsNavigatorRegionPageEdit.BackColor = System.Drawing.Color.White
        Me.tsNavigatorRegionPageEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsNavigatorRegionPageEdit.Image = CType(resources.GetObject("tsNavigatorRegionPageEdit.Image"), System.Drawing.Image)
        Me.tsNavigatorRegionPageEdit.Name = "tsNavigatorRegionPageEdit"
        Me.tsNavigatorRegionPageEdit.Size = New System.Drawing.Size(229, 22)
        Me.tsNavigatorRegionPageEdit.Text = "Capture part of screen"
        '
        'tsNavigatorSelectionEdit
        '
        Me.tsNavigatorSelectionEdit.BackColor = System.Drawing.Color.White
        Me.tsNavigatorSelectionEdit.Image = CType(resources.GetObject("tsNavigatorSelectionEdit.Image"), System.Drawing.Image)
        Me.tsNavigatorSelectionEdit.Name = "tsNavigatorSelectionEdit"
        Me.tsNavigatorSelectionEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsNavigatorSelectionEdit.Size = New System.Drawing.Size(229, 22)
        Me.tsNavigatorSelectionEdit.Text = "Copy selection"
        '
        'OpenTextEditionToolStripMenuItem
        '
        Me.OpenTextEditionToolStripMenuItem.Image = CType(resources.GetObject("OpenTextEditionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenTextEditionToolStripMenuItem.Name = "OpenTextEditionToolStripMenuItem"
        Me.OpenTextEditionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.OpenTextEditionToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OpenTextEditionToolStripMenuItem.Text = "Text Editor"
        '
        'tsNavigatorSourceEdit
        '
        Me.tsNavigatorSourceEdit.BackColor = System.Drawing.Color.White
        Me.tsNavigatorSourceEdit.Image = CType(resources.GetObject("tsNavigatorSourceEdit.Image"), System.Drawing.Image)
        Me.tsNavigatorSourceEdit.Name = "tsNavigatorSourceEdit"
        Me.tsNavigatorSourceEdit.Size = New System.Drawing.Size(229, 22)
        Me.tsNavigatorSourceEdit.Text = "Source code"
        '
        'tsNavigatorDownloadHistory
        '
        Me.tsNavigatorDownloadHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorDownloadHistory.Image = CType(resources.GetObject("tsNavigatorDownloadHistory.Image"), System.Drawing.Image)
        Me.tsNavigatorDownloadHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNavigatorDownloadHistory.Name = "tsNavigatorDownloadHistory"
        Me.tsNavigatorDownloadHistory.Size = New System.Drawing.Size(23, 20)
        Me.tsNavigatorDownloadHistory.Text = "Downloads"
        Me.tsNavigatorDownloadHistory.ToolTipText = "Downloads"
        Me.tsNavigatorDownloadHistory.Visible = False
        '
        'tsNavigatorSearchBar
        '
        Me.tsNavigatorSearchBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsNavigatorSearchBar.Name = "tsNavigatorSearchBar"
        Me.tsNavigatorSearchBar.Size = New System.Drawing.Size(125, 23)
        Me.tsNavigatorSearchBar.Text = "Search website"
        Me.tsNavigatorSearchBar.Visible = False
        '
        'tsNavigatorSearchButton
        '
        Me.tsNavigatorSearchButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsNavigatorSearchButton.BackColor = System.Drawing.Color.Transparent
        Me.tsNavigatorSearchButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNavigatorSearchButton.Image = My.Resources.Resources.googleIcon
        Me.tsNavigatorSearchButton.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsNavigatorSearchButton.Name = "tsNavigatorSearchButton"
        Me.tsNavigatorSearchButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsNavigatorSearchButton.Size = New System.Drawing.Size(32, 20)
        Me.tsNavigatorSearchButton.Text = "Search Providers"
        Me.tsNavigatorSearchButton.ToolTipText = "https://www.google.com/?hl=en#hl=en&q="
        Me.tsNavigatorSearchButton.Visible = False
        '
        'tsMediaFeatures
        '
        Me.tsMediaFeatures.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMediaFeatures.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnGallery, Me.TabManagerToolStripMenuItem})
        Me.tsMediaFeatures.Image = CType(resources.GetObject("tsMediaFeatures.Image"), System.Drawing.Image)
        Me.tsMediaFeatures.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMediaFeatures.Name = "tsMediaFeatures"
        Me.tsMediaFeatures.Size = New System.Drawing.Size(32, 20)
        Me.tsMediaFeatures.Text = "Media "
        Me.tsMediaFeatures.Visible = False
        '
        'tsbtnGallery
        '
        Me.tsbtnGallery.Image = CType(resources.GetObject("tsbtnGallery.Image"), System.Drawing.Image)
        Me.tsbtnGallery.Name = "tsbtnGallery"
        Me.tsbtnGallery.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsbtnGallery.Size = New System.Drawing.Size(189, 22)
        Me.tsbtnGallery.Text = "Floating Galery"
        '
        'TabManagerToolStripMenuItem
        '
        Me.TabManagerToolStripMenuItem.Image = CType(resources.GetObject("TabManagerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TabManagerToolStripMenuItem.Name = "TabManagerToolStripMenuItem"
        Me.TabManagerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.TabManagerToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TabManagerToolStripMenuItem.Text = "Tab Manager"
        '
        'tsTopSignIn1
        '
        Me.tsTopSignIn1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTopSignIn1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IniciarSesionToolStripMenuItem1, Me.tsmiMangeUser, Me.msImportExport})
        Me.tsTopSignIn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsTopSignIn1.Image = CType(resources.GetObject("tsTopSignIn1.Image"), System.Drawing.Image)
        Me.tsTopSignIn1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTopSignIn1.Margin = New System.Windows.Forms.Padding(0, 1, HTLEFT, 2)
        Me.tsTopSignIn1.Name = "tsTopSignIn1"
        Me.tsTopSignIn1.Size = New System.Drawing.Size(32, HTRIGHT)
        Me.tsTopSignIn1.ToolTipText = "Sign up an user to log in"
        '
        'IniciarSesionToolStripMenuItem1
        '
        Me.IniciarSesionToolStripMenuItem1.Image = CType(resources.GetObject("IniciarSesionToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.IniciarSesionToolStripMenuItem1.Name = "IniciarSesionToolStripMenuItem1"
        Me.IniciarSesionToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.IniciarSesionToolStripMenuItem1.Text = "Log in"
        '
        'tsmiMangeUser
        '
        Me.tsmiMangeUser.Image = CType(resources.GetObject("tsmiMangeUser.Image"), System.Drawing.Image)
        Me.tsmiMangeUser.Name = "tsmiMangeUser"
        Me.tsmiMangeUser.Size = New System.Drawing.Size(179, 22)
        Me.tsmiMangeUser.Text = "Manage Users"
        '
        'msImportExport
        '
        Me.msImportExport.Image = CType(resources.GetObject("msImportExport.Image"), System.Drawing.Image)
        Me.msImportExport.Name = "msImportExport"
        Me.msImportExport.Size = New System.Drawing.Size(179, 22)
        Me.msImportExport.Text = "Import/Export Users"
        '
        'menNoLinksCenter
        '
        Me.menNoLinksCenter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackwardToolStripMenuItem, Me.FowardToolStripMenuItem, Me.ReloadToolStripMenuItem, Me.ToolStripSeparator10, Me.NewTabToolStripMenuItem, Me.NewSilentTabToolStripMenuItem, Me.NewWindowsToolStripMenuItem, Me.DownloadImagesToolStripMenuItem, Me.ToolStripSeparator33, Me.TranslateWebsiteToolStripMenuItem, Me.AddToMyGroupsToolStripMenuItem1, Me.tsAddToFavorites, Me.ToolStripSeparator14, Me.SaveLinkComoToolStripMenuItem, Me.InspeccionarElementoToolStripMenuItem, Me.PropiedadesToolStripMenuItem})
        Me.menNoLinksCenter.Name = "contextMenuStrip1"
        Me.menNoLinksCenter.Size = New System.Drawing.Size(208, 308)
        '
        'BackwardToolStripMenuItem
        '
        Me.BackwardToolStripMenuItem.Image = CType(resources.GetObject("BackwardToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BackwardToolStripMenuItem.Name = "BackwardToolStripMenuItem"
        Me.BackwardToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BackwardToolStripMenuItem.Text = "Backward"
        '
        'FowardToolStripMenuItem
        '
        Me.FowardToolStripMenuItem.Image = CType(resources.GetObject("FowardToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FowardToolStripMenuItem.Name = "FowardToolStripMenuItem"
        Me.FowardToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.FowardToolStripMenuItem.Text = "Forward"
        '
        'ReloadToolStripMenuItem
        '
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ReloadToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ReloadToolStripMenuItem.Text = "Reload"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(204, 6)
        '
        'NewTabToolStripMenuItem
        '
        Me.NewTabToolStripMenuItem.Name = "NewTabToolStripMenuItem"
        Me.NewTabToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.NewTabToolStripMenuItem.Text = "New tab"
        Me.NewTabToolStripMenuItem.Visible = False
        '
        'NewSilentTabToolStripMenuItem
        '
        Me.NewSilentTabToolStripMenuItem.Name = "NewSilentTabToolStripMenuItem"
        Me.NewSilentTabToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.NewSilentTabToolStripMenuItem.Text = "New silent tab"
        Me.NewSilentTabToolStripMenuItem.Visible = False
        '
        'NewWindowsToolStripMenuItem
        '
        Me.NewWindowsToolStripMenuItem.Name = "NewWindowsToolStripMenuItem"
        Me.NewWindowsToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.NewWindowsToolStripMenuItem.Text = "Dual mode"
        Me.NewWindowsToolStripMenuItem.Visible = False
        '
        'DownloadImagesToolStripMenuItem
        '
        Me.DownloadImagesToolStripMenuItem.Image = CType(resources.GetObject("DownloadImagesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DownloadImagesToolStripMenuItem.Name = "DownloadImagesToolStripMenuItem"
        Me.DownloadImagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DownloadImagesToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DownloadImagesToolStripMenuItem.Text = "Download images"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(204, 6)
        '
        'TranslateWebsiteToolStripMenuItem
        '
        Me.TranslateWebsiteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleToolStripMenuItem, Me.BingToolStripMenuItem})
        Me.TranslateWebsiteToolStripMenuItem.Image = CType(resources.GetObject("TranslateWebsiteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TranslateWebsiteToolStripMenuItem.Name = "TranslateWebsiteToolStripMenuItem"
        Me.TranslateWebsiteToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.TranslateWebsiteToolStripMenuItem.Text = "Translate website"
        '
        'GoogleToolStripMenuItem
        '
        Me.GoogleToolStripMenuItem.Name = "GoogleToolStripMenuItem"
        Me.GoogleToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.GoogleToolStripMenuItem.Text = "Google"
        '
        'BingToolStripMenuItem
        '
        Me.BingToolStripMenuItem.Name = "BingToolStripMenuItem"
        Me.BingToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.BingToolStripMenuItem.Text = "Bing!"
        '
        'AddToMyGroupsToolStripMenuItem1
        '
        Me.AddToMyGroupsToolStripMenuItem1.Name = "AddToMyGroupsToolStripMenuItem1"
        Me.AddToMyGroupsToolStripMenuItem1.Size = New System.Drawing.Size(207, 22)
        Me.AddToMyGroupsToolStripMenuItem1.Text = "Add to My Groups"
        '
        'tsAddToFavorites
        '
        Me.tsAddToFavorites.Image = CType(resources.GetObject("tsAddToFavorites.Image"), System.Drawing.Image)
        Me.tsAddToFavorites.Name = "tsAddToFavorites"
        Me.tsAddToFavorites.Size = New System.Drawing.Size(207, 22)
        Me.tsAddToFavorites.Text = "Add to Bookmarks"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(204, 6)
        '
        'SaveLinkComoToolStripMenuItem
        '
        Me.SaveLinkComoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyWebsiteToolStripMenuItem, Me.ImageContentToolStripMenuItem, Me.ImageLinkToolStripMenuItem, Me.CopyLinkToolStripMenuItem1})
        Me.SaveLinkComoToolStripMenuItem.Name = "SaveLinkComoToolStripMenuItem"
        Me.SaveLinkComoToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SaveLinkComoToolStripMenuItem.Text = "Save link as..."
        '
        'CopyWebsiteToolStripMenuItem
        '
        Me.CopyWebsiteToolStripMenuItem.Name = "CopyWebsiteToolStripMenuItem"
        Me.CopyWebsiteToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CopyWebsiteToolStripMenuItem.Text = "Copy website"
        '
        'ImageContentToolStripMenuItem
        '
        Me.ImageContentToolStripMenuItem.Name = "ImageContentToolStripMenuItem"
        Me.ImageContentToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImageContentToolStripMenuItem.Text = "Copy image Content"
        Me.ImageContentToolStripMenuItem.Visible = False
        '
        'ImageLinkToolStripMenuItem
        '
        Me.ImageLinkToolStripMenuItem.Name = "ImageLinkToolStripMenuItem"
        Me.ImageLinkToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImageLinkToolStripMenuItem.Text = "Copy image Link"
        Me.ImageLinkToolStripMenuItem.Visible = False
        '
        'CopyLinkToolStripMenuItem1
        '
        Me.CopyLinkToolStripMenuItem1.Name = "CopyLinkToolStripMenuItem1"
        Me.CopyLinkToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.CopyLinkToolStripMenuItem1.Text = "Copy Link"
        '
        'InspeccionarElementoToolStripMenuItem
        '
        Me.InspeccionarElementoToolStripMenuItem.Name = "InspeccionarElementoToolStripMenuItem"
        Me.InspeccionarElementoToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.InspeccionarElementoToolStripMenuItem.Text = "Inspect element"
        '
        'PropiedadesToolStripMenuItem
        '
        Me.PropiedadesToolStripMenuItem.Name = "PropiedadesToolStripMenuItem"
        Me.PropiedadesToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PropiedadesToolStripMenuItem.Text = "Properties"
        '
        'menuInsideWbSide
        '
        Me.menuInsideWbSide.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSideOpen, Me.tsSideNewTab, Me.tsNewWindow, Me.ToolStripSeparator12, Me.AddToMyGroupsToolStripMenuItem, Me.tsSideFav, Me.ToolStripSeparator13, Me.tsSideSaveAs, Me.tsSideProp})
        Me.menuInsideWbSide.Name = "contextMenuStrip1"
        Me.menuInsideWbSide.Size = New System.Drawing.Size(187, 170)
        '
        'tsSideOpen
        '
        Me.tsSideOpen.Name = "tsSideOpen"
        Me.tsSideOpen.Size = New System.Drawing.Size(186, 22)
        Me.tsSideOpen.Text = "Open"
        '
        'tsSideNewTab
        '
        Me.tsSideNewTab.Name = "tsSideNewTab"
        Me.tsSideNewTab.Size = New System.Drawing.Size(186, 22)
        Me.tsSideNewTab.Text = "Open in new tab"
        '
        'tsNewWindow
        '
        Me.tsNewWindow.Name = "tsNewWindow"
        Me.tsNewWindow.Size = New System.Drawing.Size(186, 22)
        Me.tsNewWindow.Text = "Open in new window"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(183, 6)
        '
        'AddToMyGroupsToolStripMenuItem
        '
        Me.AddToMyGroupsToolStripMenuItem.Name = "AddToMyGroupsToolStripMenuItem"
        Me.AddToMyGroupsToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AddToMyGroupsToolStripMenuItem.Text = "Add to My Groups"
        '
        'tsSideFav
        '
        Me.tsSideFav.Name = "tsSideFav"
        Me.tsSideFav.Size = New System.Drawing.Size(186, 22)
        Me.tsSideFav.Text = "Add to Bookmarks"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(183, 6)
        '
        'tsSideSaveAs
        '
        Me.tsSideSaveAs.Name = "tsSideSaveAs"
        Me.tsSideSaveAs.Size = New System.Drawing.Size(186, 22)
        Me.tsSideSaveAs.Text = "Save link as..."
        '
        'tsSideProp
        '
        Me.tsSideProp.Name = "tsSideProp"
        Me.tsSideProp.Size = New System.Drawing.Size(186, 22)
        Me.tsSideProp.Text = "Properties"
        '
        'favContextMenu
        '
        Me.favContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.openToolStripMenuItem2, Me.openInNewWindowToolStripMenuItem1, Me.toolStripMenuItem7, Me.AbrirEnVentanaAbajoToolStripMenuItem, Me.AbrirEnVentanaArribaToolStripMenuItem, Me.ToolStripSeparator3, Me.deleteToolStripMenuItem1, Me.renameToolStripMenuItem1, Me.ToolStripSeparator29, Me.CustomizeTitleWidthToolStripMenuItem})
        Me.favContextMenu.Name = "favContextMenu"
        Me.favContextMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.favContextMenu.Size = New System.Drawing.Size(187, 176)
        '
        'openToolStripMenuItem2
        '
        Me.openToolStripMenuItem2.Name = "openToolStripMenuItem2"
        Me.openToolStripMenuItem2.Size = New System.Drawing.Size(186, 22)
        Me.openToolStripMenuItem2.Text = "Open"
        '
        'openInNewWindowToolStripMenuItem1
        '
        Me.openInNewWindowToolStripMenuItem1.Name = "openInNewWindowToolStripMenuItem1"
        Me.openInNewWindowToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.openInNewWindowToolStripMenuItem1.Text = "Open in new tab"
        '
        'toolStripMenuItem7
        '
        Me.toolStripMenuItem7.Name = "toolStripMenuItem7"
        Me.toolStripMenuItem7.Size = New System.Drawing.Size(183, 6)
        '
        'AbrirEnVentanaAbajoToolStripMenuItem
        '
        Me.AbrirEnVentanaAbajoToolStripMenuItem.Name = "AbrirEnVentanaAbajoToolStripMenuItem"
        Me.AbrirEnVentanaAbajoToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AbrirEnVentanaAbajoToolStripMenuItem.Text = "Open in new window"
        '
        'AbrirEnVentanaArribaToolStripMenuItem
        '
        Me.AbrirEnVentanaArribaToolStripMenuItem.Name = "AbrirEnVentanaArribaToolStripMenuItem"
        Me.AbrirEnVentanaArribaToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AbrirEnVentanaArribaToolStripMenuItem.Text = "Open dual mode"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(183, 6)
        '
        'deleteToolStripMenuItem1
        '
        Me.deleteToolStripMenuItem1.Name = "deleteToolStripMenuItem1"
        Me.deleteToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.deleteToolStripMenuItem1.Text = "Delete"
        '
        'renameToolStripMenuItem1
        '
        Me.renameToolStripMenuItem1.Name = "renameToolStripMenuItem1"
        Me.renameToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.renameToolStripMenuItem1.Text = "Rename"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(183, 6)
        '
        'CustomizeTitleWidthToolStripMenuItem
        '
        Me.CustomizeTitleWidthToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlyImageToolStripMenuItem, Me.OnlyTextToolStripMenuItem, Me.ImageAndTextToolStripMenuItem})
        Me.CustomizeTitleWidthToolStripMenuItem.Name = "CustomizeTitleWidthToolStripMenuItem"
        Me.CustomizeTitleWidthToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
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
        'tsBottom
        '
        Me.tsBottom.AllowMerge = False
        Me.tsBottom.BackColor = System.Drawing.Color.Transparent
        Me.tsBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsBottom.ContextMenuStrip = Me.toolBarContextMenu
        Me.tsBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStatusBar, Me.tsLblSeparator, Me.tspbLoad, Me.tsbtnZoom, Me.tsbtnEncryptationState, Me.tsbtnSecureWeb})
        Me.tsBottom.Location = New System.Drawing.Point(3, 586)
        Me.tsBottom.Name = "tsBottom"
        Me.tsBottom.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsBottom.ShowItemToolTips = True
        Me.tsBottom.Size = New System.Drawing.Size(1142, 22)
        Me.tsBottom.TabIndex = HTLEFT
        Me.tsBottom.Text = "sStrip1"
        Me.tsBottom.Visible = False
        '
        'tsbStatusBar
        '
        Me.tsbStatusBar.BackColor = System.Drawing.Color.Gray
        Me.tsbStatusBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsbStatusBar.Name = "tsbStatusBar"
        Me.tsbStatusBar.Size = New System.Drawing.Size(618, HTBOTTOMRIGHT)
        Me.tsbStatusBar.Spring = True
        Me.tsbStatusBar.Text = "Loading state"
        Me.tsbStatusBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsLblSeparator
        '
        Me.tsLblSeparator.Name = "tsLblSeparator"
        Me.tsLblSeparator.Size = New System.Drawing.Size(HTLEFT, HTBOTTOMRIGHT)
        Me.tsLblSeparator.Text = "|"
        '
        'tspbLoad
        '
        Me.tspbLoad.Name = "tspbLoad"
        Me.tspbLoad.Size = New System.Drawing.Size(120, 16)
        Me.tspbLoad.Step = 5
        '
        'tsbtnZoom
        '
        Me.tsbtnZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMenuZoomOut, Me.tsMenuZoomIn, Me.tsMenuSeparator, Me.tsMenu400, Me.tsMenu200, Me.tsMenu150, Me.tsMenu100, Me.tsMenu50})
        Me.tsbtnZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnZoom.Name = "tsbtnZoom"
        Me.tsbtnZoom.Size = New System.Drawing.Size(51, 20)
        Me.tsbtnZoom.Text = "100%"
        Me.tsbtnZoom.ToolTipText = "Change zoom of webpage"
        '
        'tsMenuZoomOut
        '
        Me.tsMenuZoomOut.Name = "tsMenuZoomOut"
        Me.tsMenuZoomOut.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsMenuZoomOut.Size = New System.Drawing.Size(168, 22)
        Me.tsMenuZoomOut.Text = "Zoom Out"
        '
        'tsMenuZoomIn
        '
        Me.tsMenuZoomIn.Name = "tsMenuZoomIn"
        Me.tsMenuZoomIn.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsMenuZoomIn.Size = New System.Drawing.Size(168, 22)
        Me.tsMenuZoomIn.Text = "Zoom In"
        '
        'tsMenuSeparator
        '
        Me.tsMenuSeparator.Name = "tsMenuSeparator"
        Me.tsMenuSeparator.Size = New System.Drawing.Size(165, 6)
        '
        'tsMenu400
        '
        Me.tsMenu400.CheckOnClick = True
        Me.tsMenu400.Name = "tsMenu400"
        Me.tsMenu400.Size = New System.Drawing.Size(168, 22)
        Me.tsMenu400.Text = "400%"
        '
        'tsMenu200
        '
        Me.tsMenu200.CheckOnClick = True
        Me.tsMenu200.Name = "tsMenu200"
        Me.tsMenu200.Size = New System.Drawing.Size(168, 22)
        Me.tsMenu200.Text = "200%"
        '
        'tsMenu150
        '
        Me.tsMenu150.CheckOnClick = True
        Me.tsMenu150.Name = "tsMenu150"
        Me.tsMenu150.Size = New System.Drawing.Size(168, 22)
        Me.tsMenu150.Text = "150%"
        '
        'tsMenu100
        '
        Me.tsMenu100.Checked = True
        Me.tsMenu100.CheckOnClick = True
        Me.tsMenu100.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMenu100.Name = "tsMenu100"
        Me.tsMenu100.Size = New System.Drawing.Size(168, 22)
        Me.tsMenu100.Text = "100%"
        '
        'tsMenu50
        '
        Me.tsMenu50.CheckOnClick = True
        Me.tsMenu50.Name = "tsMenu50"
        Me.tsMenu50.Size = New System.Drawing.Size(168, 22)
        Me.tsMenu50.Text = "50%"
        '
        'tsbtnEncryptationState
        '
        Me.tsbtnEncryptationState.Image = CType(resources.GetObject("tsbtnEncryptationState.Image"), System.Drawing.Image)
        Me.tsbtnEncryptationState.Name = "tsbtnEncryptationState"
        Me.tsbtnEncryptationState.Size = New System.Drawing.Size(310, HTBOTTOMRIGHT)
        Me.tsbtnEncryptationState.Text = "                          Encryptation state                                      "
        '
        'tsbtnSecureWeb
        '
        Me.tsbtnSecureWeb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSecureWeb.Image = CType(resources.GetObject("tsbtnSecureWeb.Image"), System.Drawing.Image)
        Me.tsbtnSecureWeb.Name = "tsbtnSecureWeb"
        Me.tsbtnSecureWeb.Size = New System.Drawing.Size(16, HTBOTTOMRIGHT)
        Me.tsbtnSecureWeb.ToolTipText = "Security Information"
        '
        'tpnew
        '
        Me.tpnew.Location = New System.Drawing.Point(0, 0)
        Me.tpnew.Name = "tpnew"
        Me.tpnew.Size = New System.Drawing.Size(200, 100)
        Me.tpnew.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(200, 100)
        Me.TabPage3.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(200, 100)
        Me.TabPage1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 42)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(234, 75)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(0, 0)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(200, 100)
        Me.TabPage4.TabIndex = 0
        '
        'tsTopMenu
        '
        Me.tsTopMenu.BackColor = System.Drawing.Color.Transparent
        Me.tsTopMenu.ContextMenuStrip = Me.toolBarContextMenu
        Me.tsTopMenu.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.tsTopMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTopMenu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tsTopMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTopBellanex, Me.tsTopClose, Me.tsTopMaximize, Me.tsTopMinimaze, Me.tsBtnFeedback, Me.tsBtnDualMode, Me.tsTopCloseSession, Me.tsTopSignIn})
        Me.tsTopMenu.Location = New System.Drawing.Point(3, 3)
        Me.tsTopMenu.Name = "tsTopMenu"
        Me.tsTopMenu.Padding = New System.Windows.Forms.Padding(0)
        Me.tsTopMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsTopMenu.Size = New System.Drawing.Size(1142, 26)
        Me.tsTopMenu.Stretch = True
        Me.tsTopMenu.TabIndex = HTTOP
        Me.tsTopMenu.Visible = False
        '
        'tsTopBellanex
        '
        Me.tsTopBellanex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTopBellanex.Font = New System.Drawing.Font("Ravie", 9.75!, System.Drawing.FontStyle.Bold)
        Me.tsTopBellanex.ForeColor = System.Drawing.SystemColors.Highlight
        Me.tsTopBellanex.Image = CType(resources.GetObject("tsTopBellanex.Image"), System.Drawing.Image)
        Me.tsTopBellanex.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tsTopBellanex.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsTopBellanex.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTopBellanex.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.tsTopBellanex.Name = "tsTopBellanex"
        Me.tsTopBellanex.Size = New System.Drawing.Size(24, 24)
        Me.tsTopBellanex.Text = "Bellanex"
        Me.tsTopBellanex.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsTopBellanex.ToolTipText = "Open menu"
        '
        'tsTopClose
        '
        Me.tsTopClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTopClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTopClose.Image = CType(resources.GetObject("tsTopClose.Image"), System.Drawing.Image)
        Me.tsTopClose.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.tsTopClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsTopClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTopClose.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.tsTopClose.Name = "tsTopClose"
        Me.tsTopClose.Size = New System.Drawing.Size(49, 24)
        Me.tsTopClose.Text = "Cerrar"
        Me.tsTopClose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsTopClose.ToolTipText = "Close"
        '
        'tsTopMaximize
        '
        Me.tsTopMaximize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTopMaximize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTopMaximize.Image = CType(resources.GetObject("tsTopMaximize.Image"), System.Drawing.Image)
        Me.tsTopMaximize.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsTopMaximize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsTopMaximize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTopMaximize.Name = "tsTopMaximize"
        Me.tsTopMaximize.Size = New System.Drawing.Size(30, 23)
        Me.tsTopMaximize.Text = "Maximizar"
        Me.tsTopMaximize.ToolTipText = "Maximize"
        '
        'tsTopMinimaze
        '
        Me.tsTopMinimaze.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTopMinimaze.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTopMinimaze.Image = CType(resources.GetObject("tsTopMinimaze.Image"), System.Drawing.Image)
        Me.tsTopMinimaze.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsTopMinimaze.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsTopMinimaze.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTopMinimaze.Name = "tsTopMinimaze"
        Me.tsTopMinimaze.Size = New System.Drawing.Size(33, 23)
        Me.tsTopMinimaze.Text = "Minimizar"
        Me.tsTopMinimaze.ToolTipText = "Minimize"
        '
        'tsBtnFeedback
        '
        Me.tsBtnFeedback.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBtnFeedback.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBtnFeedback.Image = CType(resources.GetObject("tsBtnFeedback.Image"), System.Drawing.Image)
        Me.tsBtnFeedback.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnFeedback.Name = "tsBtnFeedback"
        Me.tsBtnFeedback.Size = New System.Drawing.Size(23, 23)
        Me.tsBtnFeedback.ToolTipText = "Feedback"
        '
        'tsBtnDualMode
        '
        Me.tsBtnDualMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBtnDualMode.Image = CType(resources.GetObject("tsBtnDualMode.Image"), System.Drawing.Image)
        Me.tsBtnDualMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnDualMode.Name = "tsBtnDualMode"
        Me.tsBtnDualMode.Size = New System.Drawing.Size(23, 23)
        Me.tsBtnDualMode.ToolTipText = "Dual mode"
        '
        'tsTopCloseSession
        '
        Me.tsTopCloseSession.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTopCloseSession.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsTopCloseSession.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsTopCloseSession.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsTopCloseSession.Margin = New System.Windows.Forms.Padding(0, 1, HTBOTTOM, 2)
        Me.tsTopCloseSession.Name = "tsTopCloseSession"
        Me.tsTopCloseSession.Size = New System.Drawing.Size(52, 23)
        Me.tsTopCloseSession.Text = "Log out"
        Me.tsTopCloseSession.ToolTipText = "Log out"
        Me.tsTopCloseSession.Visible = False
        '
        'tsTopSignIn
        '
        Me.tsTopSignIn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTopSignIn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IniciarSesionToolStripMenuItem, Me.AgregarNuevoUsarioToolStripMenuItem, Me.ImportExportUsersToolStripMenuItem})
        Me.tsTopSignIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tsTopSignIn.Image = CType(resources.GetObject("tsTopSignIn.Image"), System.Drawing.Image)
        Me.tsTopSignIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTopSignIn.Margin = New System.Windows.Forms.Padding(0, 1, HTLEFT, 2)
        Me.tsTopSignIn.Name = "tsTopSignIn"
        Me.tsTopSignIn.Size = New System.Drawing.Size(32, 23)
        Me.tsTopSignIn.ToolTipText = "Sign up an user to log in"
        '
        'IniciarSesionToolStripMenuItem
        '
        Me.IniciarSesionToolStripMenuItem.Image = CType(resources.GetObject("IniciarSesionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IniciarSesionToolStripMenuItem.Name = "IniciarSesionToolStripMenuItem"
        Me.IniciarSesionToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.IniciarSesionToolStripMenuItem.Text = "Log in"
        '
        'AgregarNuevoUsarioToolStripMenuItem
        '
        Me.AgregarNuevoUsarioToolStripMenuItem.Image = CType(resources.GetObject("AgregarNuevoUsarioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AgregarNuevoUsarioToolStripMenuItem.Name = "AgregarNuevoUsarioToolStripMenuItem"
        Me.AgregarNuevoUsarioToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.AgregarNuevoUsarioToolStripMenuItem.Text = "Manage Users"
        '
        'ImportExportUsersToolStripMenuItem
        '
        Me.ImportExportUsersToolStripMenuItem.Image = CType(resources.GetObject("ImportExportUsersToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImportExportUsersToolStripMenuItem.Name = "ImportExportUsersToolStripMenuItem"
        Me.ImportExportUsersToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ImportExportUsersToolStripMenuItem.Text = "Import/Export Users"
        '
        'msBarMenu
        '
        Me.msBarMenu.AllowMerge = False
        Me.msBarMenu.BackColor = System.Drawing.Color.Transparent
        Me.msBarMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msBarMenu.ContextMenuStrip = Me.toolBarContextMenu
        Me.msBarMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.msBarMenu.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.msBarMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem31, Me.msSideFavoritesMenu, Me.msSideSeeMenu, Me.ToolStripMenuItem58, Me.ToolStripMenuItem63})
        Me.msBarMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.msBarMenu.Location = New System.Drawing.Point(3, 3)
        Me.msBarMenu.Name = "msBarMenu"
        Me.msBarMenu.Padding = New System.Windows.Forms.Padding(4)
        Me.msBarMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.msBarMenu.Size = New System.Drawing.Size(100, 605)
        Me.msBarMenu.TabIndex = HTTOPLEFT
        Me.msBarMenu.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideNewTab, Me.msSideDuplicateTab, Me.msSideNewWindow, Me.msSideCloseTab, Me.msSideOpen, Me.msSideSaveAs, Me.ToolStripSeparator17, Me.msSidePrint, Me.msSidePrintPreview, Me.ToolStripSeparator18, Me.msSideProperties})
        Me.ToolStripMenuItem3.Font = New System.Drawing.Font("Rockwell", 14.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(29, 30)
        Me.ToolStripMenuItem3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem3.ToolTipText = "Archivo"
        '
        'msSideNewTab
        '
        Me.msSideNewTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideNewTab.Name = "msSideNewTab"
        Me.msSideNewTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.msSideNewTab.Size = New System.Drawing.Size(191, 22)
        Me.msSideNewTab.Text = "New Tab"
        '
        'msSideDuplicateTab
        '
        Me.msSideDuplicateTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideDuplicateTab.Name = "msSideDuplicateTab"
        Me.msSideDuplicateTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.msSideDuplicateTab.Size = New System.Drawing.Size(191, 22)
        Me.msSideDuplicateTab.Text = "Duplicate Tab"
        '
        'msSideNewWindow
        '
        Me.msSideNewWindow.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideNewWindow.Name = "msSideNewWindow"
        Me.msSideNewWindow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.msSideNewWindow.Size = New System.Drawing.Size(191, 22)
        Me.msSideNewWindow.Text = "New Window"
        '
        'msSideCloseTab
        '
        Me.msSideCloseTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideCloseTab.Name = "msSideCloseTab"
        Me.msSideCloseTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.msSideCloseTab.Size = New System.Drawing.Size(191, 22)
        Me.msSideCloseTab.Text = "Close Tab"
        '
        'msSideOpen
        '
        Me.msSideOpen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideOpen.Name = "msSideOpen"
        Me.msSideOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.msSideOpen.Size = New System.Drawing.Size(191, 22)
        Me.msSideOpen.Text = "Open"
        '
        'msSideSaveAs
        '
        Me.msSideSaveAs.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideSaveAs.Name = "msSideSaveAs"
        Me.msSideSaveAs.Size = New System.Drawing.Size(191, 22)
        Me.msSideSaveAs.Text = "Save As..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(188, 6)
        '
        'msSidePrint
        '
        Me.msSidePrint.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSidePrint.Name = "msSidePrint"
        Me.msSidePrint.Size = New System.Drawing.Size(191, 22)
        Me.msSidePrint.Text = "Print"
        '
        'msSidePrintPreview
        '
        Me.msSidePrintPreview.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSidePrintPreview.Name = "msSidePrintPreview"
        Me.msSidePrintPreview.Size = New System.Drawing.Size(191, 22)
        Me.msSidePrintPreview.Text = "Print preview"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(188, 6)
        '
        'msSideProperties
        '
        Me.msSideProperties.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideProperties.Name = "msSideProperties"
        Me.msSideProperties.Size = New System.Drawing.Size(191, 22)
        Me.msSideProperties.Text = "Properties"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem31.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItem31.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideCut, Me.msSideCopy, Me.msSidePaste, Me.ToolStripSeparator19, Me.msSideSelectAll, Me.SearchWordToolStripMenuItem})
        Me.ToolStripMenuItem31.Font = New System.Drawing.Font("Rockwell", 14.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripMenuItem31.Image = CType(resources.GetObject("ToolStripMenuItem31.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem31.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem31.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(29, 30)
        Me.ToolStripMenuItem31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem31.ToolTipText = "Edición"
        '
        'msSideCut
        '
        Me.msSideCut.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideCut.Name = "msSideCut"
        Me.msSideCut.Size = New System.Drawing.Size(182, 22)
        Me.msSideCut.Text = "Cut"
        '
        'msSideCopy
        '
        Me.msSideCopy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideCopy.Name = "msSideCopy"
        Me.msSideCopy.Size = New System.Drawing.Size(182, 22)
        Me.msSideCopy.Text = "Copy"
        '
        'msSidePaste
        '
        Me.msSidePaste.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSidePaste.Name = "msSidePaste"
        Me.msSidePaste.Size = New System.Drawing.Size(182, 22)
        Me.msSidePaste.Text = "Paste"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(179, 6)
        '
        'msSideSelectAll
        '
        Me.msSideSelectAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideSelectAll.Name = "msSideSelectAll"
        Me.msSideSelectAll.Size = New System.Drawing.Size(182, 22)
        Me.msSideSelectAll.Text = "Select All"
        '
        'SearchWordToolStripMenuItem
        '
        Me.SearchWordToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchWordToolStripMenuItem.Name = "SearchWordToolStripMenuItem"
        Me.SearchWordToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.SearchWordToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SearchWordToolStripMenuItem.Text = "Search word"
        '
        'msSideFavoritesMenu
        '
        Me.msSideFavoritesMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.msSideFavoritesMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideAddToFav, Me.msSideAddToFavBar, Me.ToolStripSeparator20, Me.msSideOrganizeFav, Me.ToolStripSeparator21, Me.msSideLinks, Me.ToolStripSeparator22})
        Me.msSideFavoritesMenu.Font = New System.Drawing.Font("Rockwell", 14.25!, System.Drawing.FontStyle.Bold)
        Me.msSideFavoritesMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.msSideFavoritesMenu.Image = CType(resources.GetObject("msSideFavoritesMenu.Image"), System.Drawing.Image)
        Me.msSideFavoritesMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.msSideFavoritesMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.msSideFavoritesMenu.Name = "msSideFavoritesMenu"
        Me.msSideFavoritesMenu.Size = New System.Drawing.Size(29, 30)
        Me.msSideFavoritesMenu.Text = "Favoritos"
        Me.msSideFavoritesMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.msSideFavoritesMenu.ToolTipText = "Favoritos"
        '
        'msSideAddToFav
        '
        Me.msSideAddToFav.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideAddToFav.Name = "msSideAddToFav"
        Me.msSideAddToFav.Size = New System.Drawing.Size(186, 22)
        Me.msSideAddToFav.Text = "Add to Bookmarks"
        '
        'msSideAddToFavBar
        '
        Me.msSideAddToFavBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideAddToFavBar.Name = "msSideAddToFavBar"
        Me.msSideAddToFavBar.Size = New System.Drawing.Size(186, 22)
        Me.msSideAddToFavBar.Text = "Bookmarks bar"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(183, 6)
        '
        'msSideOrganizeFav
        '
        Me.msSideOrganizeFav.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideOrganizeFav.Name = "msSideOrganizeFav"
        Me.msSideOrganizeFav.Size = New System.Drawing.Size(186, 22)
        Me.msSideOrganizeFav.Text = "Organize Bookmarks"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(183, 6)
        '
        'msSideLinks
        '
        Me.msSideLinks.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideLinks.Name = "msSideLinks"
        Me.msSideLinks.Size = New System.Drawing.Size(186, 22)
        Me.msSideLinks.Text = "Links"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(183, 6)
        '
        'msSideSeeMenu
        '
        Me.msSideSeeMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.msSideSeeMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnToolBar, Me.tsBrowsingBar, Me.ToolStripSeparator23, Me.tsGoTo, Me.msSideStop, Me.msSideRefresh, Me.ToolStripSeparator26, Me.ToolStripMenuItem53, Me.msSideSourceCode, Me.msSizeFullScreen})
        Me.msSideSeeMenu.Font = New System.Drawing.Font("Rockwell", 14.25!, System.Drawing.FontStyle.Bold)
        Me.msSideSeeMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.msSideSeeMenu.Image = CType(resources.GetObject("msSideSeeMenu.Image"), System.Drawing.Image)
        Me.msSideSeeMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.msSideSeeMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.msSideSeeMenu.Name = "msSideSeeMenu"
        Me.msSideSeeMenu.Size = New System.Drawing.Size(29, 30)
        Me.msSideSeeMenu.Text = "Ver"
        Me.msSideSeeMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.msSideSeeMenu.ToolTipText = "Ver"
        '
        'tsBrowsingBar
        '
        Me.tsBrowsingBar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideSeeFav, Me.msSideSeeHistory})
        Me.tsBrowsingBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsBrowsingBar.Name = "tsBrowsingBar"
        Me.tsBrowsingBar.Size = New System.Drawing.Size(159, 22)
        Me.tsBrowsingBar.Text = "Navigation bar"
        '
        'msSideSeeFav
        '
        Me.msSideSeeFav.CheckOnClick = True
        Me.msSideSeeFav.Name = "msSideSeeFav"
        Me.msSideSeeFav.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.msSideSeeFav.Size = New System.Drawing.Size(196, 22)
        Me.msSideSeeFav.Text = "Bookmarks"
        '
        'msSideSeeHistory
        '
        Me.msSideSeeHistory.CheckOnClick = True
        Me.msSideSeeHistory.Name = "msSideSeeHistory"
        Me.msSideSeeHistory.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.msSideSeeHistory.Size = New System.Drawing.Size(196, 22)
        Me.msSideSeeHistory.Text = "History"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(156, 6)
        '
        'tsGoTo
        '
        Me.tsGoTo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideGoBack, Me.msSideGoFwd, Me.ToolStripSeparator24, Me.msSideGoHomePage, Me.ToolStripSeparator25, Me.msSideGoSearch})
        Me.tsGoTo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tsGoTo.Name = "tsGoTo"
        Me.tsGoTo.Size = New System.Drawing.Size(159, 22)
        Me.tsGoTo.Text = "Go To ..."
        '
        'msSideGoBack
        '
        Me.msSideGoBack.Name = "msSideGoBack"
        Me.msSideGoBack.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.msSideGoBack.Size = New System.Drawing.Size(175, 22)
        Me.msSideGoBack.Text = "Back"
        '
        'msSideGoFwd
        '
        Me.msSideGoFwd.Name = "msSideGoFwd"
        Me.msSideGoFwd.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.msSideGoFwd.Size = New System.Drawing.Size(175, 22)
        Me.msSideGoFwd.Text = "Forward"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(172, 6)
        '
        'msSideGoHomePage
        '
        Me.msSideGoHomePage.Name = "msSideGoHomePage"
        Me.msSideGoHomePage.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.msSideGoHomePage.Size = New System.Drawing.Size(175, 22)
        Me.msSideGoHomePage.Text = "Home page"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(172, 6)
        '
        'msSideGoSearch
        '
        Me.msSideGoSearch.Name = "msSideGoSearch"
        Me.msSideGoSearch.Size = New System.Drawing.Size(175, 22)
        Me.msSideGoSearch.Text = "Go To Search"
        '
        'msSideStop
        '
        Me.msSideStop.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideStop.Name = "msSideStop"
        Me.msSideStop.Size = New System.Drawing.Size(159, 22)
        Me.msSideStop.Text = "Stop"
        '
        'msSideRefresh
        '
        Me.msSideRefresh.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideRefresh.Name = "msSideRefresh"
        Me.msSideRefresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.msSideRefresh.Size = New System.Drawing.Size(159, 22)
        Me.msSideRefresh.Text = "Refresh"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(156, 6)
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideMoreZoom, Me.msSideLessZoom})
        Me.ToolStripMenuItem53.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.ToolStripMenuItem53.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem53.Text = "Zoom"
        '
        'msSideMoreZoom
        '
        Me.msSideMoreZoom.Name = "msSideMoreZoom"
        Me.msSideMoreZoom.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.msSideMoreZoom.Size = New System.Drawing.Size(168, 22)
        Me.msSideMoreZoom.Text = "Zoom Out"
        '
        'msSideLessZoom
        '
        Me.msSideLessZoom.Name = "msSideLessZoom"
        Me.msSideLessZoom.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.msSideLessZoom.Size = New System.Drawing.Size(168, 22)
        Me.msSideLessZoom.Text = "Zoom In"
        '
        'msSideSourceCode
        '
        Me.msSideSourceCode.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideSourceCode.Name = "msSideSourceCode"
        Me.msSideSourceCode.Size = New System.Drawing.Size(159, 22)
        Me.msSideSourceCode.Text = "Source"
        '
        'msSizeFullScreen
        '
        Me.msSizeFullScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSizeFullScreen.Name = "msSizeFullScreen"
        Me.msSizeFullScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.msSizeFullScreen.Size = New System.Drawing.Size(159, 22)
        Me.msSizeFullScreen.Text = "Full Screen"
        '
        'ToolStripMenuItem58
        '
        Me.ToolStripMenuItem58.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItem58.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideDeleteHistory, Me.msSideCookiesExplorer, Me.msSideWebInspector, Me.msSideSecurityInfo})
        Me.ToolStripMenuItem58.Font = New System.Drawing.Font("Rockwell", 14.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripMenuItem58.Image = CType(resources.GetObject("ToolStripMenuItem58.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem58.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem58.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        Me.ToolStripMenuItem58.Size = New System.Drawing.Size(29, 30)
        Me.ToolStripMenuItem58.Text = "Herramientas"
        Me.ToolStripMenuItem58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'msSideDeleteHistory
        '
        Me.msSideDeleteHistory.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideDeleteHistory.Name = "msSideDeleteHistory"
        Me.msSideDeleteHistory.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.msSideDeleteHistory.Size = New System.Drawing.Size(221, 22)
        Me.msSideDeleteHistory.Text = "Delete History"
        '
        'msSideCookiesExplorer
        '
        Me.msSideCookiesExplorer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideCookiesExplorer.Name = "msSideCookiesExplorer"
        Me.msSideCookiesExplorer.Size = New System.Drawing.Size(221, 22)
        Me.msSideCookiesExplorer.Text = "Cookies Explorer"
        '
        'msSideWebInspector
        '
        Me.msSideWebInspector.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideWebInspector.Image = CType(resources.GetObject("msSideWebInspector.Image"), System.Drawing.Image)
        Me.msSideWebInspector.Name = "msSideWebInspector"
        Me.msSideWebInspector.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.msSideWebInspector.Size = New System.Drawing.Size(221, 22)
        Me.msSideWebInspector.Text = "Web Inspector"
        '
        'msSideSecurityInfo
        '
        Me.msSideSecurityInfo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideSecurityInfo.Name = "msSideSecurityInfo"
        Me.msSideSecurityInfo.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.msSideSecurityInfo.Size = New System.Drawing.Size(221, 22)
        Me.msSideSecurityInfo.Text = "Security Information"
        '
        'ToolStripMenuItem63
        '
        Me.ToolStripMenuItem63.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItem63.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSideHelp, Me.msSideAcercaDe})
        Me.ToolStripMenuItem63.Font = New System.Drawing.Font("Rockwell", 14.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripMenuItem63.Image = CType(resources.GetObject("ToolStripMenuItem63.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem63.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem63.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem63.Name = "ToolStripMenuItem63"
        Me.ToolStripMenuItem63.Size = New System.Drawing.Size(29, 30)
        Me.ToolStripMenuItem63.Text = "Ayuda"
        Me.ToolStripMenuItem63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem63.ToolTipText = "Ayuda"
        '
        'msSideHelp
        '
        Me.msSideHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideHelp.Image = CType(resources.GetObject("msSideHelp.Image"), System.Drawing.Image)
        Me.msSideHelp.Name = "msSideHelp"
        Me.msSideHelp.Size = New System.Drawing.Size(110, 22)
        Me.msSideHelp.Text = "Help"
        '
        'msSideAcercaDe
        '
        Me.msSideAcercaDe.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.msSideAcercaDe.Name = "msSideAcercaDe"
        Me.msSideAcercaDe.Size = New System.Drawing.Size(110, 22)
        Me.msSideAcercaDe.Text = "About"
        '
        'msBarFav
        '
        Me.msBarFav.AllowMerge = False
        Me.msBarFav.AutoSize = False
        Me.msBarFav.BackColor = System.Drawing.Color.Transparent
        Me.msBarFav.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msBarFav.ContextMenuStrip = Me.toolBarContextMenu
        Me.msBarFav.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.msBarFav.ImeMode = System.Windows.Forms.ImeMode.On
        Me.msBarFav.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBarFavorites, Me.tsBarAddFav, Me.ToolStripSeparator4})
        Me.msBarFav.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.msBarFav.Location = New System.Drawing.Point(3, HTBOTTOMRIGHT)
        Me.msBarFav.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.msBarFav.Name = "msBarFav"
        Me.msBarFav.Padding = New System.Windows.Forms.Padding(0)
        Me.msBarFav.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.msBarFav.Size = New System.Drawing.Size(1142, 25)
        Me.msBarFav.TabIndex = HTBORDER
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
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        '
        'imgLoading
        '
        Me.imgLoading.ImageStream = CType(resources.GetObject("imgLoading.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLoading.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLoading.Images.SetKeyName(0, "Brown_download.png")
        Me.imgLoading.Images.SetKeyName(1, "Green_download.png")
        Me.imgLoading.Images.SetKeyName(2, "1430041057_download.png")
        '
        'scBellanexBrowser
        '
        Me.scBellanexBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBellanexBrowser.Location = New System.Drawing.Point(0, 0)
        Me.scBellanexBrowser.Name = "scBellanexBrowser"
        '
        'scBellanexBrowser.Panel1
        '
        Me.scBellanexBrowser.Panel1.Controls.Add(Me.tcShowGallery)
        Me.scBellanexBrowser.Panel1MinSize = 150
        '
        'scBellanexBrowser.Panel2
        '
        Me.scBellanexBrowser.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.scBellanexBrowser.Panel2.Controls.Add(Me.scAllBrowser)
        Me.scBellanexBrowser.Panel2MinSize = 150
        Me.scBellanexBrowser.Size = New System.Drawing.Size(1142, 566)
        Me.scBellanexBrowser.SplitterDistance = 278
        Me.scBellanexBrowser.TabIndex = 34
        '
        'tcShowGallery
        '
        Me.tcShowGallery.Controls.Add(Me.tpWb)
        Me.tcShowGallery.Controls.Add(Me.tpList)
        Me.tcShowGallery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcShowGallery.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tcShowGallery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcShowGallery.ImageList = Me.imgList
        Me.tcShowGallery.ItemSize = New System.Drawing.Size(80, 25)
        Me.tcShowGallery.Location = New System.Drawing.Point(0, 0)
        Me.tcShowGallery.Name = "tcShowGallery"
        Me.tcShowGallery.Padding = New System.Drawing.Point(6, 6)
        Me.tcShowGallery.SelectedIndex = 0
        Me.tcShowGallery.Size = New System.Drawing.Size(278, 566)
        Me.tcShowGallery.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcShowGallery.TabIndex = 0
        '
        'tpWb
        '
        Me.tpWb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpWb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpWb.Controls.Add(Me.pnWebSite)
        Me.tpWb.ImageIndex = 4
        Me.tpWb.Location = New System.Drawing.Point(4, 29)
        Me.tpWb.Name = "tpWb"
    End Sub

End Class
