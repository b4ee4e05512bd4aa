<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDLHistory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDLHistory))
        Me.imglist = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsDownloadMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IrALaPaginaWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirLinkDeDescargaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopiarLinkDeDescargaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarEsteHistoricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.ll1 = New System.Windows.Forms.LinkLabel()
        Me.btnClearList = New System.Windows.Forms.Button()
        Me.btnSearchListView = New System.Windows.Forms.Button()
        Me.txtSearchItem = New System.Windows.Forms.TextBox()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.rbType = New System.Windows.Forms.RadioButton()
        Me.rbDate = New System.Windows.Forms.RadioButton()
        Me.pn1 = New System.Windows.Forms.Panel()
        Me.pnMain = New System.Windows.Forms.Panel()
        Me.btnDockParent = New System.Windows.Forms.Button()
        Me.cmsDownloadMenu.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.pn1.SuspendLayout()
        Me.pnMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'imglist
        '
        Me.imglist.ImageStream = CType(resources.GetObject("imglist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist.Images.SetKeyName(0, "1419744442_checked-24.png")
        Me.imglist.Images.SetKeyName(1, "1408362172_internet.png")
        Me.imglist.Images.SetKeyName(2, "1427315072_file.png")
        '
        'cmsDownloadMenu
        '
        Me.cmsDownloadMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IrALaPaginaWebToolStripMenuItem, Me.AbrirLinkDeDescargaToolStripMenuItem, Me.OpenFolderToolStripMenuItem, Me.ToolStripSeparator2, Me.CopiarLinkDeDescargaToolStripMenuItem, Me.BorrarEsteHistoricoToolStripMenuItem})
        Me.cmsDownloadMenu.Name = "cmsUserMenu"
        Me.cmsDownloadMenu.Size = New System.Drawing.Size(203, 120)
        '
        'IrALaPaginaWebToolStripMenuItem
        '
        Me.IrALaPaginaWebToolStripMenuItem.Image = CType(resources.GetObject("IrALaPaginaWebToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IrALaPaginaWebToolStripMenuItem.Name = "IrALaPaginaWebToolStripMenuItem"
        Me.IrALaPaginaWebToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.IrALaPaginaWebToolStripMenuItem.Text = "Open web page"
        '
        'AbrirLinkDeDescargaToolStripMenuItem
        '
        Me.AbrirLinkDeDescargaToolStripMenuItem.Name = "AbrirLinkDeDescargaToolStripMenuItem"
        Me.AbrirLinkDeDescargaToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AbrirLinkDeDescargaToolStripMenuItem.Text = "Open download link"
        '
        'OpenFolderToolStripMenuItem
        '
        Me.OpenFolderToolStripMenuItem.Name = "OpenFolderToolStripMenuItem"
        Me.OpenFolderToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.OpenFolderToolStripMenuItem.Text = "Open folder"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'CopiarLinkDeDescargaToolStripMenuItem
        '
        Me.CopiarLinkDeDescargaToolStripMenuItem.Name = "CopiarLinkDeDescargaToolStripMenuItem"
        Me.CopiarLinkDeDescargaToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CopiarLinkDeDescargaToolStripMenuItem.Text = "Copy download link"
        '
        'BorrarEsteHistoricoToolStripMenuItem
        '
        Me.BorrarEsteHistoricoToolStripMenuItem.Image = CType(resources.GetObject("BorrarEsteHistoricoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BorrarEsteHistoricoToolStripMenuItem.Name = "BorrarEsteHistoricoToolStripMenuItem"
        Me.BorrarEsteHistoricoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BorrarEsteHistoricoToolStripMenuItem.Text = "Delete download history"
        '
        'lv1
        '
        Me.lv1.BackColor = System.Drawing.Color.White
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv1.ForeColor = System.Drawing.Color.Black
        Me.lv1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(484, 271)
        Me.lv1.TabIndex = 111
        Me.lv1.UseCompatibleStateImageBehavior = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Meiryo", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.Color.DimGray
        Me.lblDescription.Location = New System.Drawing.Point(22, 7)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(149, 23)
        Me.lblDescription.TabIndex = 116
        Me.lblDescription.Text = "List of downloads"
        '
        'll1
        '
        Me.ll1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ll1.AutoSize = True
        Me.ll1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ll1.Location = New System.Drawing.Point(21, 355)
        Me.ll1.Name = "ll1"
        Me.ll1.Size = New System.Drawing.Size(131, 13)
        Me.ll1.TabIndex = 113
        Me.ll1.TabStop = True
        Me.ll1.Text = "Change folder by default..."
        '
        'btnClearList
        '
        Me.btnClearList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearList.BackColor = System.Drawing.Color.Transparent
        Me.btnClearList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearList.Location = New System.Drawing.Point(379, 319)
        Me.btnClearList.Name = "btnClearList"
        Me.btnClearList.Size = New System.Drawing.Size(115, 26)
        Me.btnClearList.TabIndex = 114
        Me.btnClearList.Text = "Clear list"
        Me.btnClearList.UseVisualStyleBackColor = False
        '
        'btnSearchListView
        '
        Me.btnSearchListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchListView.BackColor = System.Drawing.Color.White
        Me.btnSearchListView.FlatAppearance.BorderSize = 0
        Me.btnSearchListView.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSearchListView.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSearchListView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearchListView.Image = CType(resources.GetObject("btnSearchListView.Image"), System.Drawing.Image)
        Me.btnSearchListView.Location = New System.Drawing.Point(473, 13)
        Me.btnSearchListView.Name = "btnSearchListView"
        Me.btnSearchListView.Size = New System.Drawing.Size(18, 14)
        Me.btnSearchListView.TabIndex = 117
        Me.btnSearchListView.UseVisualStyleBackColor = False
        '
        'txtSearchItem
        '
        Me.txtSearchItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchItem.Location = New System.Drawing.Point(333, 10)
        Me.txtSearchItem.Name = "txtSearchItem"
        Me.txtSearchItem.Size = New System.Drawing.Size(161, 20)
        Me.txtSearchItem.TabIndex = 112
        '
        'sc1
        '
        Me.sc1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sc1.IsSplitterFixed = True
        Me.sc1.Location = New System.Drawing.Point(12, 36)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.sc1.Panel1Collapsed = True
        Me.sc1.Panel1MinSize = 96
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.lv1)
        Me.sc1.Size = New System.Drawing.Size(484, 271)
        Me.sc1.SplitterDistance = 96
        Me.sc1.TabIndex = 118
        '
        'rbType
        '
        Me.rbType.AutoSize = True
        Me.rbType.Location = New System.Drawing.Point(12, 5)
        Me.rbType.Name = "rbType"
        Me.rbType.Size = New System.Drawing.Size(49, 17)
        Me.rbType.TabIndex = 119
        Me.rbType.TabStop = True
        Me.rbType.Text = "Type"
        Me.rbType.UseVisualStyleBackColor = True
        '
        'rbDate
        '
        Me.rbDate.AutoSize = True
        Me.rbDate.Location = New System.Drawing.Point(77, 5)
        Me.rbDate.Name = "rbDate"
        Me.rbDate.Size = New System.Drawing.Size(48, 17)
        Me.rbDate.TabIndex = 120
        Me.rbDate.TabStop = True
        Me.rbDate.Text = "Date"
        Me.rbDate.UseVisualStyleBackColor = True
        '
        'pn1
        '
        Me.pn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pn1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.pn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn1.Controls.Add(Me.rbDate)
        Me.pn1.Controls.Add(Me.rbType)
        Me.pn1.Location = New System.Drawing.Point(15, 313)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(144, 29)
        Me.pn1.TabIndex = 112
        '
        'pnMain
        '
        Me.pnMain.AutoScroll = True
        Me.pnMain.BackColor = System.Drawing.Color.White
        Me.pnMain.Controls.Add(Me.btnDockParent)
        Me.pnMain.Controls.Add(Me.sc1)
        Me.pnMain.Controls.Add(Me.txtSearchItem)
        Me.pnMain.Controls.Add(Me.lblDescription)
        Me.pnMain.Controls.Add(Me.pn1)
        Me.pnMain.Controls.Add(Me.btnClearList)
        Me.pnMain.Controls.Add(Me.ll1)
        Me.pnMain.Controls.Add(Me.btnSearchListView)
        Me.pnMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMain.Location = New System.Drawing.Point(0, 0)
        Me.pnMain.Name = "pnMain"
        Me.pnMain.Size = New System.Drawing.Size(508, 377)
        Me.pnMain.TabIndex = 119
        '
        'btnDockParent
        '
        Me.btnDockParent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDockParent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDockParent.Image = CType(resources.GetObject("btnDockParent.Image"), System.Drawing.Image)
        Me.btnDockParent.Location = New System.Drawing.Point(349, 319)
        Me.btnDockParent.Name = "btnDockParent"
        Me.btnDockParent.Size = New System.Drawing.Size(27, 26)
        Me.btnDockParent.TabIndex = 119
        Me.btnDockParent.UseVisualStyleBackColor = True
        '
        'frmDLHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 377)
        Me.Controls.Add(Me.pnMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(524, 416)
        Me.Name = "frmDLHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download History"
        Me.cmsDownloadMenu.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.pn1.ResumeLayout(False)
        Me.pn1.PerformLayout()
        Me.pnMain.ResumeLayout(False)
        Me.pnMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imglist As System.Windows.Forms.ImageList
    Friend WithEvents cmsDownloadMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IrALaPaginaWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirLinkDeDescargaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarLinkDeDescargaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarEsteHistoricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents ll1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClearList As System.Windows.Forms.Button
    Friend WithEvents btnSearchListView As System.Windows.Forms.Button
    Friend WithEvents txtSearchItem As System.Windows.Forms.TextBox
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents rbType As System.Windows.Forms.RadioButton
    Friend WithEvents rbDate As System.Windows.Forms.RadioButton
    Friend WithEvents pn1 As System.Windows.Forms.Panel
    Friend WithEvents pnMain As System.Windows.Forms.Panel
    Friend WithEvents btnDockParent As System.Windows.Forms.Button
End Class
