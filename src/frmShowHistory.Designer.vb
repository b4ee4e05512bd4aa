<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowHistory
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
        Me.pnMajor = New System.Windows.Forms.Panel()
        Me.tcFavHis = New System.Windows.Forms.TabControl()
        Me.favTabPage = New System.Windows.Forms.TabPage()
        Me.pnB = New System.Windows.Forms.Panel()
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
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnMajor.SuspendLayout()
        Me.tcFavHis.SuspendLayout()
        Me.favTabPage.SuspendLayout()
        Me.pnB.SuspendLayout()
        Me.historyTabPage.SuspendLayout()
        Me.pnTree.SuspendLayout()
        Me.pnSearch.SuspendLayout()
        Me.groupTabPage.SuspendLayout()
        Me.pnBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnMajor
        '
        Me.pnMajor.Controls.Add(Me.tcFavHis)
        Me.pnMajor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMajor.Location = New System.Drawing.Point(0, 0)
        Me.pnMajor.Name = "pnMajor"
        Me.pnMajor.Size = New System.Drawing.Size(607, 481)
        Me.pnMajor.TabIndex = 0
        '
        'tcFavHis
        '
        Me.tcFavHis.Controls.Add(Me.favTabPage)
        Me.tcFavHis.Controls.Add(Me.historyTabPage)
        Me.tcFavHis.Controls.Add(Me.groupTabPage)
        Me.tcFavHis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcFavHis.Location = New System.Drawing.Point(0, 0)
        Me.tcFavHis.Name = "tcFavHis"
        Me.tcFavHis.SelectedIndex = 0
        Me.tcFavHis.Size = New System.Drawing.Size(607, 481)
        Me.tcFavHis.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcFavHis.TabIndex = 2
        '
        'favTabPage
        '
        Me.favTabPage.AutoScroll = True
        Me.favTabPage.BackColor = System.Drawing.Color.Transparent
        Me.favTabPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.favTabPage.Controls.Add(Me.pnB)
        Me.favTabPage.Controls.Add(Me.btnCloseFavHistory)
        Me.favTabPage.ImageIndex = 0
        Me.favTabPage.Location = New System.Drawing.Point(4, 22)
        Me.favTabPage.Name = "favTabPage"
        Me.favTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.favTabPage.Size = New System.Drawing.Size(599, 455)
        Me.favTabPage.TabIndex = 0
        Me.favTabPage.Text = "Bookmarks"
        '
        'pnB
        '
        Me.pnB.BackColor = System.Drawing.Color.Transparent
        Me.pnB.Controls.Add(Me.llManageBookmark)
        Me.pnB.Controls.Add(Me.btnFavClose)
        Me.pnB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnB.Location = New System.Drawing.Point(3, 424)
        Me.pnB.Name = "pnB"
        Me.pnB.Size = New System.Drawing.Size(591, 26)
        Me.pnB.TabIndex = 9
        '
        'llManageBookmark
        '
        Me.llManageBookmark.AutoSize = True
        Me.llManageBookmark.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llManageBookmark.Location = New System.Drawing.Point(17, 7)
        Me.llManageBookmark.Name = "llManageBookmark"
        Me.llManageBookmark.Size = New System.Drawing.Size(102, 13)
        Me.llManageBookmark.TabIndex = 0
        Me.llManageBookmark.TabStop = True
        Me.llManageBookmark.Text = "Manage Bookmarks"
        Me.llManageBookmark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFavClose
        '
        Me.btnFavClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFavClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFavClose.FlatAppearance.BorderSize = 0
        Me.btnFavClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFavClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFavClose.Image = My.Resources.Resources.favDock
        Me.btnFavClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFavClose.Location = New System.Drawing.Point(562, 1)
        Me.btnFavClose.Name = "btnFavClose"
        Me.btnFavClose.Size = New System.Drawing.Size(25, 23)
        Me.btnFavClose.TabIndex = 7
        Me.btnFavClose.UseVisualStyleBackColor = True
        '
        'btnCloseFavHistory
        '
        Me.btnCloseFavHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseFavHistory.BackColor = System.Drawing.Color.White
        Me.btnCloseFavHistory.FlatAppearance.BorderSize = 0
        Me.btnCloseFavHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseFavHistory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseFavHistory.Location = New System.Drawing.Point(666, 6)
        Me.btnCloseFavHistory.Name = "btnCloseFavHistory"
        Me.btnCloseFavHistory.Size = New System.Drawing.Size(21, 20)
        Me.btnCloseFavHistory.TabIndex = 1
        Me.btnCloseFavHistory.UseVisualStyleBackColor = False
        '
        'historyTabPage
        '
        Me.historyTabPage.BackColor = System.Drawing.Color.Transparent
        Me.historyTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.historyTabPage.Controls.Add(Me.pnTree)
        Me.historyTabPage.Controls.Add(Me.pnSearch)
        Me.historyTabPage.ImageIndex = 1
        Me.historyTabPage.Location = New System.Drawing.Point(4, 22)
        Me.historyTabPage.Name = "historyTabPage"
        Me.historyTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.historyTabPage.Size = New System.Drawing.Size(599, 455)
        Me.historyTabPage.TabIndex = 2
        Me.historyTabPage.Text = "History"
        '
        'pnTree
        '
        Me.pnTree.Controls.Add(Me.historyTreeView)
        Me.pnTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTree.Location = New System.Drawing.Point(3, 60)
        Me.pnTree.Name = "pnTree"
        Me.pnTree.Size = New System.Drawing.Size(589, 388)
        Me.pnTree.TabIndex = 113
        '
        'historyTreeView
        '
        Me.historyTreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.historyTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.historyTreeView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.historyTreeView.Location = New System.Drawing.Point(0, 0)
        Me.historyTreeView.Name = "historyTreeView"
        Me.historyTreeView.ShowNodeToolTips = True
        Me.historyTreeView.ShowPlusMinus = False
        Me.historyTreeView.ShowRootLines = False
        Me.historyTreeView.Size = New System.Drawing.Size(589, 388)
        Me.historyTreeView.TabIndex = 0
        '
        'pnSearch
        '
        Me.pnSearch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnSearch.Controls.Add(Me.cboHistory)
        Me.pnSearch.Controls.Add(Me.txtSearchTree)
        Me.pnSearch.Controls.Add(Me.btnCloseHistory)
        Me.pnSearch.Controls.Add(Me.lblSearch)
        Me.pnSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnSearch.Location = New System.Drawing.Point(3, 3)
        Me.pnSearch.Name = "pnSearch"
        Me.pnSearch.Size = New System.Drawing.Size(589, 57)
        Me.pnSearch.TabIndex = 112
        '
        'cboHistory
        '
        Me.cboHistory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHistory.FormattingEnabled = True
        Me.cboHistory.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cboHistory.Items.AddRange(New Object() {"Order by Date", "Order by Visits", "Order by Site", "Order by Number of Visits"})
        Me.cboHistory.Location = New System.Drawing.Point(13, 4)
        Me.cboHistory.Name = "cboHistory"
        Me.cboHistory.Size = New System.Drawing.Size(228, 23)
        Me.cboHistory.TabIndex = 1
        '
        'txtSearchTree
        '
        Me.txtSearchTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchTree.ForeColor = System.Drawing.Color.Black
        Me.txtSearchTree.Location = New System.Drawing.Point(60, 30)
        Me.txtSearchTree.Name = "txtSearchTree"
        Me.txtSearchTree.Size = New System.Drawing.Size(181, 21)
        Me.txtSearchTree.TabIndex = 110
        '
        'btnCloseHistory
        '
        Me.btnCloseHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseHistory.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCloseHistory.FlatAppearance.BorderSize = 0
        Me.btnCloseHistory.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCloseHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseHistory.Image = My.Resources.Resources.favDock
        Me.btnCloseHistory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseHistory.Location = New System.Drawing.Point(560, 1)
        Me.btnCloseHistory.Name = "btnCloseHistory"
        Me.btnCloseHistory.Size = New System.Drawing.Size(25, 23)
        Me.btnCloseHistory.TabIndex = 2
        Me.btnCloseHistory.UseVisualStyleBackColor = True
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearch.Location = New System.Drawing.Point(10, 34)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(44, 13)
        Me.lblSearch.TabIndex = 111
        Me.lblSearch.Text = "Search:"
        '
        'groupTabPage
        '
        Me.groupTabPage.Controls.Add(Me.tvGroup)
        Me.groupTabPage.Controls.Add(Me.pnBottom)
        Me.groupTabPage.ImageIndex = 4
        Me.groupTabPage.Location = New System.Drawing.Point(4, 22)
        Me.groupTabPage.Name = "groupTabPage"
        Me.groupTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.groupTabPage.Size = New System.Drawing.Size(599, 455)
        Me.groupTabPage.TabIndex = 3
        Me.groupTabPage.Text = "Groups"
        Me.groupTabPage.UseVisualStyleBackColor = True
        '
        'tvGroup
        '
        Me.tvGroup.BackColor = System.Drawing.Color.White
        Me.tvGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvGroup.ItemHeight = 20
        Me.tvGroup.Location = New System.Drawing.Point(3, 3)
        Me.tvGroup.Name = "tvGroup"
        Me.tvGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tvGroup.ShowNodeToolTips = True
        Me.tvGroup.ShowPlusMinus = False
        Me.tvGroup.ShowRootLines = False
        Me.tvGroup.Size = New System.Drawing.Size(593, 423)
        Me.tvGroup.TabIndex = 9
        '
        'pnBottom
        '
        Me.pnBottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnBottom.Controls.Add(Me.btnCloseGroup)
        Me.pnBottom.Controls.Add(Me.llStartUp)
        Me.pnBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnBottom.Location = New System.Drawing.Point(3, 426)
        Me.pnBottom.Name = "pnBottom"
        Me.pnBottom.Size = New System.Drawing.Size(593, 26)
        Me.pnBottom.TabIndex = 8
        '
        'btnCloseGroup
        '
        Me.btnCloseGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseGroup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCloseGroup.FlatAppearance.BorderSize = 0
        Me.btnCloseGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCloseGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseGroup.Image = My.Resources.Resources.favDock
        Me.btnCloseGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseGroup.Location = New System.Drawing.Point(565, 1)
        Me.btnCloseGroup.Name = "btnCloseGroup"
        Me.btnCloseGroup.Size = New System.Drawing.Size(25, 23)
        Me.btnCloseGroup.TabIndex = 8
        Me.btnCloseGroup.UseVisualStyleBackColor = True
        '
        'llStartUp
        '
        Me.llStartUp.AutoSize = True
        Me.llStartUp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llStartUp.Location = New System.Drawing.Point(17, 7)
        Me.llStartUp.Name = "llStartUp"
        Me.llStartUp.Size = New System.Drawing.Size(129, 13)
        Me.llStartUp.TabIndex = 0
        Me.llStartUp.TabStop = True
        Me.llStartUp.Text = "Selected group at startup:"
        Me.llStartUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmShowHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 481)
        Me.Controls.Add(Me.pnMajor)
        Me.Name = "frmShowHistory"
        Me.Text = "frmShowHistory"
        Me.pnMajor.ResumeLayout(False)
        Me.tcFavHis.ResumeLayout(False)
        Me.favTabPage.ResumeLayout(False)
        Me.pnB.ResumeLayout(False)
        Me.pnB.PerformLayout()
        Me.historyTabPage.ResumeLayout(False)
        Me.pnTree.ResumeLayout(False)
        Me.pnSearch.ResumeLayout(False)
        Me.pnSearch.PerformLayout()
        Me.groupTabPage.ResumeLayout(False)
        Me.pnBottom.ResumeLayout(False)
        Me.pnBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnMajor As System.Windows.Forms.Panel
    Friend WithEvents tcFavHis As System.Windows.Forms.TabControl
    Friend WithEvents pnB As System.Windows.Forms.Panel
    Friend WithEvents llManageBookmark As System.Windows.Forms.LinkLabel
    Friend WithEvents btnFavClose As System.Windows.Forms.Button
    Friend WithEvents btnCloseFavHistory As System.Windows.Forms.Button
    Private WithEvents historyTabPage As System.Windows.Forms.TabPage
    Friend WithEvents pnTree As System.Windows.Forms.Panel
    Private WithEvents historyTreeView As System.Windows.Forms.TreeView
    Friend WithEvents pnSearch As System.Windows.Forms.Panel
    Private WithEvents cboHistory As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchTree As System.Windows.Forms.TextBox
    Friend WithEvents btnCloseHistory As System.Windows.Forms.Button
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents groupTabPage As System.Windows.Forms.TabPage
    Friend WithEvents tvGroup As System.Windows.Forms.TreeView
    Friend WithEvents pnBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCloseGroup As System.Windows.Forms.Button
    Friend WithEvents llStartUp As System.Windows.Forms.LinkLabel
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents favTabPage As System.Windows.Forms.TabPage
End Class
