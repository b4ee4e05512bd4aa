<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImagesListView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImagesListView))
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.pnB = New System.Windows.Forms.Panel()
        Me.cbAll = New System.Windows.Forms.CheckBox()
        Me.pBar = New System.Windows.Forms.ProgressBar()
        Me.lblCountPic = New System.Windows.Forms.Label()
        Me.cmListBox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.scH = New System.Windows.Forms.SplitContainer()
        Me.lb1 = New System.Windows.Forms.ListBox()
        Me.pbWeb = New System.Windows.Forms.PictureBox()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.cmsLv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImgWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.lblM = New System.Windows.Forms.Label()
        Me.pnB.SuspendLayout()
        Me.cmListBox.SuspendLayout()
        Me.gb1.SuspendLayout()
        CType(Me.scH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scH.Panel1.SuspendLayout()
        Me.scH.Panel2.SuspendLayout()
        Me.scH.SuspendLayout()
        CType(Me.pbWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsLv.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgList.ImageSize = New System.Drawing.Size(128, 128)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPreview.FlatAppearance.BorderSize = 0
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPreview.Location = New System.Drawing.Point(333, 0)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(159, 49)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Show All"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnDownload
        '
        Me.btnDownload.BackColor = System.Drawing.Color.Transparent
        Me.btnDownload.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDownload.FlatAppearance.BorderSize = 0
        Me.btnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownload.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDownload.Location = New System.Drawing.Point(492, 0)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(185, 49)
        Me.btnDownload.TabIndex = 3
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = False
        '
        'pnB
        '
        Me.pnB.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.pnB.Controls.Add(Me.cbAll)
        Me.pnB.Controls.Add(Me.lblCountPic)
        Me.pnB.Controls.Add(Me.btnPreview)
        Me.pnB.Controls.Add(Me.btnDownload)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(0, 430)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(677, 49)
        Me.pnB.TabIndex = 10
        '
        'cbAll
        '
        Me.cbAll.AutoSize = True
        Me.cbAll.BackColor = System.Drawing.Color.Transparent
        Me.cbAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbAll.Location = New System.Drawing.Point(12, 25)
        Me.cbAll.Name = "cbAll"
        Me.cbAll.Size = New System.Drawing.Size(72, 19)
        Me.cbAll.TabIndex = 6
        Me.cbAll.Text = "Select all"
        Me.cbAll.UseVisualStyleBackColor = False
        '
        'pBar
        '
        Me.pBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pBar.Location = New System.Drawing.Point(0, 204)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(677, 10)
        Me.pBar.TabIndex = 5
        Me.pBar.Visible = False
        '
        'lblCountPic
        '
        Me.lblCountPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCountPic.AutoSize = True
        Me.lblCountPic.BackColor = System.Drawing.Color.Transparent
        Me.lblCountPic.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblCountPic.Location = New System.Drawing.Point(13, 5)
        Me.lblCountPic.Name = "lblCountPic"
        Me.lblCountPic.Size = New System.Drawing.Size(10, 15)
        Me.lblCountPic.TabIndex = 4
        Me.lblCountPic.Text = "."
        '
        'cmListBox
        '
        Me.cmListBox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyLinkToolStripMenuItem, Me.OpenImageToolStripMenuItem, Me.DownloadToolStripMenuItem})
        Me.cmListBox.Name = "cms1"
        Me.cmListBox.Size = New System.Drawing.Size(187, 70)
        '
        'CopyLinkToolStripMenuItem
        '
        Me.CopyLinkToolStripMenuItem.Name = "CopyLinkToolStripMenuItem"
        Me.CopyLinkToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CopyLinkToolStripMenuItem.Text = "Copy Link"
        '
        'OpenImageToolStripMenuItem
        '
        Me.OpenImageToolStripMenuItem.Name = "OpenImageToolStripMenuItem"
        Me.OpenImageToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.OpenImageToolStripMenuItem.Text = "Open Image Window"
        '
        'DownloadToolStripMenuItem
        '
        Me.DownloadToolStripMenuItem.Name = "DownloadToolStripMenuItem"
        Me.DownloadToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DownloadToolStripMenuItem.Text = "Download"
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.scH)
        Me.gb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gb1.Location = New System.Drawing.Point(0, 0)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(677, 212)
        Me.gb1.TabIndex = 14
        Me.gb1.TabStop = False
        Me.gb1.Text = "Links"
        '
        'scH
        '
        Me.scH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scH.Location = New System.Drawing.Point(3, 16)
        Me.scH.Name = "scH"
        '
        'scH.Panel1
        '
        Me.scH.Panel1.Controls.Add(Me.lb1)
        '
        'scH.Panel2
        '
        Me.scH.Panel2.Controls.Add(Me.pbWeb)
        Me.scH.Size = New System.Drawing.Size(671, 193)
        Me.scH.SplitterDistance = 446
        Me.scH.TabIndex = 21
        '
        'lb1
        '
        Me.lb1.BackColor = System.Drawing.SystemColors.Menu
        Me.lb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb1.ContextMenuStrip = Me.cmListBox
        Me.lb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb1.FormattingEnabled = True
        Me.lb1.HorizontalScrollbar = True
        Me.lb1.Location = New System.Drawing.Point(0, 0)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(446, 193)
        Me.lb1.TabIndex = 13
        '
        'pbWeb
        '
        Me.pbWeb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbWeb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbWeb.Location = New System.Drawing.Point(0, 0)
        Me.pbWeb.Name = "pbWeb"
        Me.pbWeb.Size = New System.Drawing.Size(221, 193)
        Me.pbWeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbWeb.TabIndex = 20
        Me.pbWeb.TabStop = False
        '
        'lv1
        '
        Me.lv1.BackColor = System.Drawing.SystemColors.Menu
        Me.lv1.CheckBoxes = True
        Me.lv1.ContextMenuStrip = Me.cmsLv
        Me.lv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv1.LargeImageList = Me.imgList
        Me.lv1.Location = New System.Drawing.Point(0, 0)
        Me.lv1.Name = "lv1"
        Me.lv1.ShowItemToolTips = True
        Me.lv1.Size = New System.Drawing.Size(677, 214)
        Me.lv1.SmallImageList = Me.imgList
        Me.lv1.TabIndex = 16
        Me.lv1.UseCompatibleStateImageBehavior = False
        '
        'cmsLv
        '
        Me.cmsLv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLink, Me.tsmImage, Me.tsmImgWindow})
        Me.cmsLv.Name = "cms1"
        Me.cmsLv.Size = New System.Drawing.Size(187, 70)
        '
        'tsmLink
        '
        Me.tsmLink.Name = "tsmLink"
        Me.tsmLink.Size = New System.Drawing.Size(186, 22)
        Me.tsmLink.Text = "Copy Link"
        '
        'tsmImage
        '
        Me.tsmImage.Name = "tsmImage"
        Me.tsmImage.Size = New System.Drawing.Size(186, 22)
        Me.tsmImage.Text = "Copy Image"
        '
        'tsmImgWindow
        '
        Me.tsmImgWindow.Name = "tsmImgWindow"
        Me.tsmImgWindow.Size = New System.Drawing.Size(186, 22)
        Me.tsmImgWindow.Text = "Open Image Window"
        '
        'sc1
        '
        Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc1.Location = New System.Drawing.Point(0, 0)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.Controls.Add(Me.lblM)
        Me.sc1.Panel1.Controls.Add(Me.pBar)
        Me.sc1.Panel1.Controls.Add(Me.lv1)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.gb1)
        Me.sc1.Size = New System.Drawing.Size(677, 430)
        Me.sc1.SplitterDistance = 214
        Me.sc1.TabIndex = 19
        '
        'lblM
        '
        Me.lblM.BackColor = System.Drawing.Color.Transparent
        Me.lblM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblM.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM.Location = New System.Drawing.Point(0, 0)
        Me.lblM.Name = "lblM"
        Me.lblM.Size = New System.Drawing.Size(677, 26)
        Me.lblM.TabIndex = 19
        Me.lblM.Text = "Show all images of the website"
        Me.lblM.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmImagesListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(677, 479)
        Me.Controls.Add(Me.sc1)
        Me.Controls.Add(Me.pnB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(642, 440)
        Me.Name = "frmImagesListView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preview images website from"
        Me.pnB.ResumeLayout(False)
        Me.pnB.PerformLayout()
        Me.cmListBox.ResumeLayout(False)
        Me.gb1.ResumeLayout(False)
        Me.scH.Panel1.ResumeLayout(False)
        Me.scH.Panel2.ResumeLayout(False)
        CType(Me.scH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scH.ResumeLayout(False)
        CType(Me.pbWeb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsLv.ResumeLayout(False)
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents lblCountPic As System.Windows.Forms.Label
    Friend WithEvents pBar As System.Windows.Forms.ProgressBar
    Friend WithEvents cbAll As System.Windows.Forms.CheckBox
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmListBox As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents cmsLv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmImgWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblM As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.ListBox
    Friend WithEvents pbWeb As System.Windows.Forms.PictureBox
    Friend WithEvents scH As System.Windows.Forms.SplitContainer
    Friend WithEvents DownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
