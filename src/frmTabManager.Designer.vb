<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabManager))
        Me.pnl1 = New System.Windows.Forms.Panel()
        Me.lblSaved = New System.Windows.Forms.Label()
        Me.btnGroup2 = New System.Windows.Forms.Button()
        Me.btnGroup1 = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.imgListIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.menuListView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenNewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDeleteSide = New System.Windows.Forms.Button()
        Me.lv2 = New System.Windows.Forms.ListView()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.tt1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmShowHide = New System.Windows.Forms.Timer(Me.components)
        Me.pnl1.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.menuListView.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl1
        '
        Me.pnl1.BackColor = System.Drawing.Color.Transparent
        Me.pnl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl1.Controls.Add(Me.lblSaved)
        Me.pnl1.Controls.Add(Me.btnGroup2)
        Me.pnl1.Controls.Add(Me.btnGroup1)
        Me.pnl1.Controls.Add(Me.btnClose)
        Me.pnl1.Controls.Add(Me.sc1)
        Me.pnl1.Controls.Add(Me.btnUp)
        Me.pnl1.Controls.Add(Me.btnDown)
        Me.pnl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl1.Location = New System.Drawing.Point(0, 0)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(1075, 519)
        Me.pnl1.TabIndex = 0
        '
        'lblSaved
        '
        Me.lblSaved.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaved.AutoSize = True
        Me.lblSaved.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblSaved.Location = New System.Drawing.Point(858, 10)
        Me.lblSaved.Name = "lblSaved"
        Me.lblSaved.Size = New System.Drawing.Size(104, 13)
        Me.lblSaved.TabIndex = 17
        Me.lblSaved.Text = "Your gourp is saved!"
        '
        'btnGroup2
        '
        Me.btnGroup2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnGroup2.FlatAppearance.BorderSize = 0
        Me.btnGroup2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup2.Image = CType(resources.GetObject("btnGroup2.Image"), System.Drawing.Image)
        Me.btnGroup2.Location = New System.Drawing.Point(1013, 250)
        Me.btnGroup2.Name = "btnGroup2"
        Me.btnGroup2.Size = New System.Drawing.Size(38, 34)
        Me.btnGroup2.TabIndex = 16
        Me.btnGroup2.UseVisualStyleBackColor = True
        '
        'btnGroup1
        '
        Me.btnGroup1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGroup1.FlatAppearance.BorderSize = 0
        Me.btnGroup1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroup1.Image = CType(resources.GetObject("btnGroup1.Image"), System.Drawing.Image)
        Me.btnGroup1.Location = New System.Drawing.Point(1013, 34)
        Me.btnGroup1.Name = "btnGroup1"
        Me.btnGroup1.Size = New System.Drawing.Size(37, 33)
        Me.btnGroup1.TabIndex = 15
        Me.btnGroup1.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ImageIndex = 1
        Me.btnClose.ImageList = Me.imgListIcon
        Me.btnClose.Location = New System.Drawing.Point(1014, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(31, 23)
        Me.btnClose.TabIndex = 14
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'imgListIcon
        '
        Me.imgListIcon.ImageStream = CType(resources.GetObject("imgListIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListIcon.Images.SetKeyName(0, "1451165537_Erase.png")
        Me.imgListIcon.Images.SetKeyName(1, "1417634547_remove-01-16.png")
        Me.imgListIcon.Images.SetKeyName(2, "1398968128_gtk-close.png")
        '
        'sc1
        '
        Me.sc1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sc1.BackColor = System.Drawing.Color.Transparent
        Me.sc1.Location = New System.Drawing.Point(71, 31)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.sc1.Panel1.Controls.Add(Me.btnDelete)
        Me.sc1.Panel1.Controls.Add(Me.lv1)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.btnDeleteSide)
        Me.sc1.Panel2.Controls.Add(Me.lv2)
        Me.sc1.Size = New System.Drawing.Size(934, 447)
        Me.sc1.SplitterDistance = 215
        Me.sc1.TabIndex = 13
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.White
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ImageIndex = 2
        Me.btnDelete.ImageList = Me.imgListIcon
        Me.btnDelete.Location = New System.Drawing.Point(203, 88)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(15, 14)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'lv1
        '
        Me.lv1.BackColor = System.Drawing.Color.Gainsboro
        Me.lv1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lv1.ContextMenuStrip = Me.menuListView
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lv1.FullRowSelect = True
        Me.lv1.HideSelection = False
        Me.lv1.HoverSelection = True
        Me.lv1.LargeImageList = Me.imgList
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.MultiSelect = False
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(934, 215)
        Me.lv1.SmallImageList = Me.imgList
        Me.lv1.TabIndex = 0
        Me.lv1.UseCompatibleStateImageBehavior = False
        '
        'menuListView
        '
        Me.menuListView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenNewTabToolStripMenuItem, Me.ToolStripSeparator1, Me.AddToBookmarksToolStripMenuItem, Me.AddToGroupsToolStripMenuItem})
        Me.menuListView.Name = "cMenuLv"
        Me.menuListView.Size = New System.Drawing.Size(173, 76)
        '
        'OpenNewTabToolStripMenuItem
        '
        Me.OpenNewTabToolStripMenuItem.Name = "OpenNewTabToolStripMenuItem"
        Me.OpenNewTabToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.OpenNewTabToolStripMenuItem.Text = "Open new tab"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'AddToBookmarksToolStripMenuItem
        '
        Me.AddToBookmarksToolStripMenuItem.Image = CType(resources.GetObject("AddToBookmarksToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AddToBookmarksToolStripMenuItem.Name = "AddToBookmarksToolStripMenuItem"
        Me.AddToBookmarksToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AddToBookmarksToolStripMenuItem.Text = "Add to Bookmarks"
        '
        'AddToGroupsToolStripMenuItem
        '
        Me.AddToGroupsToolStripMenuItem.Name = "AddToGroupsToolStripMenuItem"
        Me.AddToGroupsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AddToGroupsToolStripMenuItem.Text = "Add to Groups"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "100027953-preview-ecosia-org-endlich-eine-google-alternative-ecosia-org-startet-suchmaschine-die-baeume-pflanzt-die-gruene-suchmaschine-will-innerha.jpg")
        '
        'btnDeleteSide
        '
        Me.btnDeleteSide.BackColor = System.Drawing.Color.White
        Me.btnDeleteSide.FlatAppearance.BorderSize = 0
        Me.btnDeleteSide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteSide.ImageIndex = 2
        Me.btnDeleteSide.ImageList = Me.imgListIcon
        Me.btnDeleteSide.Location = New System.Drawing.Point(218, 88)
        Me.btnDeleteSide.Name = "btnDeleteSide"
        Me.btnDeleteSide.Size = New System.Drawing.Size(15, 13)
        Me.btnDeleteSide.TabIndex = 7
        Me.btnDeleteSide.UseVisualStyleBackColor = False
        '
        'lv2
        '
        Me.lv2.BackColor = System.Drawing.Color.Gainsboro
        Me.lv2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lv2.ContextMenuStrip = Me.menuListView
        Me.lv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lv2.FullRowSelect = True
        Me.lv2.HideSelection = False
        Me.lv2.LargeImageList = Me.imgList
        Me.lv2.Location = New System.Drawing.Point(0, 0)
        Me.lv2.MultiSelect = False
        Me.lv2.Name = "lv2"
        Me.lv2.Size = New System.Drawing.Size(934, 228)
        Me.lv2.SmallImageList = Me.imgList
        Me.lv2.TabIndex = 1
        Me.lv2.UseCompatibleStateImageBehavior = False
        '
        'btnUp
        '
        Me.btnUp.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnUp.FlatAppearance.BorderSize = 0
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Image)
        Me.btnUp.Location = New System.Drawing.Point(1057, 0)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(16, 517)
        Me.btnUp.TabIndex = 12
        Me.btnUp.UseVisualStyleBackColor = True
        Me.btnUp.Visible = False
        '
        'btnDown
        '
        Me.btnDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDown.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDown.FlatAppearance.BorderSize = 0
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.Location = New System.Drawing.Point(0, 0)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(17, 517)
        Me.btnDown.TabIndex = 11
        Me.btnDown.UseVisualStyleBackColor = True
        Me.btnDown.Visible = False
        '
        'tt1
        '
        '
        'tmShowHide
        '
        '
        'frmTabManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1075, 519)
        Me.Controls.Add(Me.pnl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabManager"
        Me.Opacity = 0.95R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tabs Manager"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Red
        Me.pnl1.ResumeLayout(False)
        Me.pnl1.PerformLayout()
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.menuListView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents menuListView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenNewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddToBookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents tt1 As System.Windows.Forms.ToolTip
    Friend WithEvents imgListIcon As System.Windows.Forms.ImageList
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lv2 As System.Windows.Forms.ListView
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSide As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnGroup2 As System.Windows.Forms.Button
    Friend WithEvents btnGroup1 As System.Windows.Forms.Button
    Friend WithEvents lblSaved As System.Windows.Forms.Label
    Friend WithEvents tmShowHide As System.Windows.Forms.Timer
End Class
