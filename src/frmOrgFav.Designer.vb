<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrgFav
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrgFav))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDeleteFolder = New System.Windows.Forms.Button()
        Me.organizeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.renameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnNewFolder = New System.Windows.Forms.Button()
        Me.tvFav = New System.Windows.Forms.TreeView()
        Me.tvOnlyFav = New System.Windows.Forms.TreeView()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnRenameFolder = New System.Windows.Forms.Button()
        Me.lblFolders = New System.Windows.Forms.Label()
        Me.lblCurrentFav = New System.Windows.Forms.Label()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnImportHTML = New System.Windows.Forms.Button()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.pnT = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.organizeContextMenu.SuspendLayout()
        Me.pnB.SuspendLayout()
        Me.pnT.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.IndianRed
        Me.btnCancel.Location = New System.Drawing.Point(394, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(152, 32)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnDeleteFolder
        '
        Me.btnDeleteFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnDeleteFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteFolder.Location = New System.Drawing.Point(415, 369)
        Me.btnDeleteFolder.Name = "btnDeleteFolder"
        Me.btnDeleteFolder.Size = New System.Drawing.Size(116, 23)
        Me.btnDeleteFolder.TabIndex = 6
        Me.btnDeleteFolder.Text = "Delete Folder"
        Me.btnDeleteFolder.UseVisualStyleBackColor = False
        '
        'organizeContextMenu
        '
        Me.organizeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.renameToolStripMenuItem, Me.deleteToolStripMenuItem})
        Me.organizeContextMenu.Name = "organizeContextMenu"
        Me.organizeContextMenu.Size = New System.Drawing.Size(118, 48)
        '
        'renameToolStripMenuItem
        '
        Me.renameToolStripMenuItem.Name = "renameToolStripMenuItem"
        Me.renameToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.renameToolStripMenuItem.Text = "Rename"
        '
        'deleteToolStripMenuItem
        '
        Me.deleteToolStripMenuItem.Name = "deleteToolStripMenuItem"
        Me.deleteToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.deleteToolStripMenuItem.Text = "Delete"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "1408359232_star.png")
        Me.imgList.Images.SetKeyName(1, "1408362172_internet.png")
        '
        'btnNewFolder
        '
        Me.btnNewFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewFolder.AutoSize = True
        Me.btnNewFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnNewFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnNewFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNewFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewFolder.Location = New System.Drawing.Point(414, 445)
        Me.btnNewFolder.Name = "btnNewFolder"
        Me.btnNewFolder.Size = New System.Drawing.Size(116, 27)
        Me.btnNewFolder.TabIndex = 11
        Me.btnNewFolder.Text = "New Folder"
        Me.btnNewFolder.UseVisualStyleBackColor = False
        '
        'tvFav
        '
        Me.tvFav.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvFav.ImageIndex = 0
        Me.tvFav.ImageList = Me.imgList
        Me.tvFav.LabelEdit = True
        Me.tvFav.Location = New System.Drawing.Point(13, 340)
        Me.tvFav.Name = "tvFav"
        Me.tvFav.SelectedImageIndex = 0
        Me.tvFav.ShowNodeToolTips = True
        Me.tvFav.ShowPlusMinus = False
        Me.tvFav.ShowRootLines = False
        Me.tvFav.Size = New System.Drawing.Size(395, 132)
        Me.tvFav.TabIndex = 12
        '
        'tvOnlyFav
        '
        Me.tvOnlyFav.AllowDrop = True
        Me.tvOnlyFav.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvOnlyFav.ImageIndex = 0
        Me.tvOnlyFav.ImageList = Me.imgList
        Me.tvOnlyFav.Location = New System.Drawing.Point(14, 48)
        Me.tvOnlyFav.Name = "tvOnlyFav"
        Me.tvOnlyFav.SelectedImageIndex = 0
        Me.tvOnlyFav.ShowNodeToolTips = True
        Me.tvOnlyFav.ShowPlusMinus = False
        Me.tvOnlyFav.ShowRootLines = False
        Me.tvOnlyFav.Size = New System.Drawing.Size(394, 247)
        Me.tvOnlyFav.TabIndex = 13
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(419, 77)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(116, 24)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnRenameFolder
        '
        Me.btnRenameFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRenameFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnRenameFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRenameFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnRenameFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRenameFolder.Location = New System.Drawing.Point(415, 340)
        Me.btnRenameFolder.Name = "btnRenameFolder"
        Me.btnRenameFolder.Size = New System.Drawing.Size(116, 23)
        Me.btnRenameFolder.TabIndex = 15
        Me.btnRenameFolder.Text = "Rename Folder"
        Me.btnRenameFolder.UseVisualStyleBackColor = False
        '
        'lblFolders
        '
        Me.lblFolders.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFolders.AutoSize = True
        Me.lblFolders.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolders.Location = New System.Drawing.Point(13, 317)
        Me.lblFolders.Name = "lblFolders"
        Me.lblFolders.Size = New System.Drawing.Size(51, 17)
        Me.lblFolders.TabIndex = 16
        Me.lblFolders.Text = "Folders"
        '
        'lblCurrentFav
        '
        Me.lblCurrentFav.AutoSize = True
        Me.lblCurrentFav.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentFav.Location = New System.Drawing.Point(13, 30)
        Me.lblCurrentFav.Name = "lblCurrentFav"
        Me.lblCurrentFav.Size = New System.Drawing.Size(72, 17)
        Me.lblCurrentFav.TabIndex = 17
        Me.lblCurrentFav.Text = "Bookmarks"
        '
        'btnRename
        '
        Me.btnRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRename.BackColor = System.Drawing.Color.Transparent
        Me.btnRename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRename.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnRename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRename.Location = New System.Drawing.Point(419, 48)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(116, 24)
        Me.btnRename.TabIndex = 18
        Me.btnRename.Text = "Rename"
        Me.btnRename.UseVisualStyleBackColor = False
        '
        'btnImportHTML
        '
        Me.btnImportHTML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportHTML.BackColor = System.Drawing.Color.Transparent
        Me.btnImportHTML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportHTML.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnImportHTML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImportHTML.Location = New System.Drawing.Point(415, 242)
        Me.btnImportHTML.Name = "btnImportHTML"
        Me.btnImportHTML.Size = New System.Drawing.Size(116, 24)
        Me.btnImportHTML.TabIndex = 20
        Me.btnImportHTML.Text = "Import HTML"
        Me.btnImportHTML.UseVisualStyleBackColor = False
        '
        'btnRestore
        '
        Me.btnRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestore.BackColor = System.Drawing.Color.Transparent
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRestore.Location = New System.Drawing.Point(415, 271)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(116, 24)
        Me.btnRestore.TabIndex = 21
        Me.btnRestore.Text = "Restore "
        Me.btnRestore.UseVisualStyleBackColor = False
        '
        'pb1
        '
        Me.pb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb1.Location = New System.Drawing.Point(14, 295)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(394, 14)
        Me.pb1.TabIndex = 22
        '
        'pnB
        '
        Me.pnB.Controls.Add(Me.btnCancel)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 489)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(546, 32)
        Me.pnB.TabIndex = 23
        '
        'pnT
        '
        Me.pnT.BackColor = System.Drawing.Color.Transparent
        Me.pnT.Controls.Add(Me.btnClose)
        Me.pnT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnT.Location = New System.Drawing.Point(0, 0)
        Me.pnT.Name = "pnT"
        Me.pnT.Size = New System.Drawing.Size(546, 28)
        Me.pnT.TabIndex = 24
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(512, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(34, 28)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmOrgFav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(530, 506)
        Me.Controls.Add(Me.pnT)
        Me.Controls.Add(Me.pnB)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.btnImportHTML)
        Me.Controls.Add(Me.btnRename)
        Me.Controls.Add(Me.lblCurrentFav)
        Me.Controls.Add(Me.lblFolders)
        Me.Controls.Add(Me.btnRenameFolder)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.tvOnlyFav)
        Me.Controls.Add(Me.tvFav)
        Me.Controls.Add(Me.btnNewFolder)
        Me.Controls.Add(Me.btnDeleteFolder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(546, 521)
        Me.Name = "frmOrgFav"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage Bookmarks"
        Me.organizeContextMenu.ResumeLayout(False)
        Me.pnB.ResumeLayout(False)
        Me.pnT.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnDeleteFolder As System.Windows.Forms.Button
    Private WithEvents organizeContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents renameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents deleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Private WithEvents btnNewFolder As System.Windows.Forms.Button
    Friend WithEvents tvFav As System.Windows.Forms.TreeView
    Friend WithEvents tvOnlyFav As System.Windows.Forms.TreeView
    Private WithEvents btnDelete As System.Windows.Forms.Button
    Private WithEvents btnRenameFolder As System.Windows.Forms.Button
    Friend WithEvents lblFolders As System.Windows.Forms.Label
    Friend WithEvents lblCurrentFav As System.Windows.Forms.Label
    Private WithEvents btnRename As System.Windows.Forms.Button
    Private WithEvents btnImportHTML As System.Windows.Forms.Button
    Private WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents pnT As System.Windows.Forms.Panel
    Private WithEvents btnClose As System.Windows.Forms.Button
End Class
